' Clusters a numeric matrix and stores the results in database tables for a report. Rows are read
' into IA either from a fixed-width text file (RedValue = 1) or from a database query, then
' written out as a delimited text file. SortColumn picks the method: 1 runs hierarchical
' clustering, 2 runs k-means with TabIndex clusters, and 3 runs HDBSCAN and then switches
' SortColumn to 2. From that point on, cases 2 and 3 take the same path. Results pass through
' AppUtilities shared state (PageCount as column count, TabIndex and FileIndex as cluster counts)
' and end in GenerateReport.
Imports System.Threading

Partial Module ReportExporter2


    '*****************************************************************************
    '*                THE MAIN SUBROUTINES FOR CLUSTER ANALYSIS 
    '*****************************************************************************
    Public Sub RunClustering()

        ' IA is used 1-based: rows 1..n and columns 1..PageCount, with index 0 left unused in
        ' both. Its bounds cap the input at 10000 rows and 60 columns, and larger input throws
        ' IndexOutOfRangeException.
        Dim IA(10000, 60) As Double
        Dim dist1(1000) As Object

        Dim ierror As Boolean

        Dim i, d1, d2, n, D As Integer
        Dim Irig, Ncol As Integer

        Dim contained As String
        Dim cutter(,) As Integer
        Dim cut(,) As Double
        Dim distcombo() As Double
        Dim Cam As String

        Dim nUnit As Integer
        Dim recT As Long
        Dim ji, iJ As Integer
        Dim juz As Integer

        Dim Table As DataTable
        Dim no11 As String

        Dim gName As String

        ' RedValue = 1 reads the matrix from the text file named by FilterText; any other value
        ' loads it through a query.
        If AppUtilities.RedValue = 1 Then
            '....no graph

            FileClose(2)
            ' File number 2 is closed first, so a handle still open on that number cannot make
            ' FileOpen fail.
            FileOpen(2, AppUtilities.FilterText, OpenMode.Input)

            Dim crit1 As String
            crit1 = EnvironmentProbe.DecodeString(-353933164)
            ' Skips lines until one starts with the marker text. If the marker never appears,
            ' LineInput reaches end of file and throws.
            Do
                no11 = LineInput(2)
                ierror = Left(no11, Len(crit1)) = crit1
            Loop While ierror <> True

            ' The three lines after the marker are skipped. The last one stays in no11 for the
            ' delimiter scan below.
            no11 = LineInput(2)
            no11 = LineInput(2)
            no11 = LineInput(2)

            Dim period0 As Integer
            Dim period1 As Integer
            period0 = InStr(1, no11, EnvironmentProbe.DecodeString(-353933138))
            Do
                period1 = InStr(period0 + 1, no11, EnvironmentProbe.DecodeString(-353933138))
                period0 = period1
            Loop While period1 <> 0
            ' One more line is skipped before the data rows begin.
            no11 = LineInput(2)
            n = 0
            recT = 1
            Do
                no11 = LineInput(2)
                ' A line shorter than two characters ends the data block, so a blank line stops
                ' the read.
                If Len(no11) < 2 Then Exit Do
                For ji = 1 To AppUtilities.PageCount
                    ' Column ji is a 9-character field starting at character 7 + ji*9: column 1 is
                    ' chars 16–24 and column 2 is chars 25–33. Val returns 0 for a non-numeric
                    ' field.
                    IA(recT, ji) = Val(Mid(no11, 7 + ji * 9, 9))
                Next ji
                ' n counts the rows read, and recT stays one ahead as the next 1-based row slot.
                n = n + 1
                recT = recT + 1
            Loop
            FileClose(2)
        Else
            '....with graph
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353933135)
            Table = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' Every row of the query result becomes one IA row, so n is the table's row count.
            n = Table.Rows.Count
            ' The expanded layout skips table columns 0–2 and copies PageCount columns. With
            ' PageCount = 4, table columns 3–6 fill IA columns 1–4.
            If AppUtilities.IsExpanded Then
                For iJ = 0 To Table.Rows.Count - 1
                    For juz = 3 To AppUtilities.PageCount + 2
                        IA(iJ + 1, juz - 2) = Table.Rows(iJ)(juz)
                    Next juz
                Next iJ
            Else
                ' The plain layout skips table columns 0–1 and copies all the rest: table column 2
                ' goes to IA column 1, and so on.
                If AppUtilities.IsCollapsed = False Then
                    For iJ = 0 To Table.Rows.Count - 1
                        For juz = 2 To Table.Columns.Count - 1
                            IA(iJ + 1, juz - 1) = Table.Rows(iJ)(juz)
                        Next juz
                    Next iJ
                Else
                    ' The collapsed layout drops the first three and the last two table columns.
                    ' With 10 columns, table columns 3–7 fill IA columns 1–5.
                    For iJ = 0 To Table.Rows.Count - 1
                        For juz = 3 To Table.Columns.Count - 3
                            IA(iJ + 1, juz - 2) = Table.Rows(iJ)(juz)
                        Next juz
                    Next iJ
                End If
            End If
        End If

        gName = AppUtilities.NetworkTimeText & EnvironmentProbe.DecodeString(-354015604)
        AppUtilities.DeleteFileIfExists(gName)


        Try
            gName = AppUtilities.NetworkTimeText & EnvironmentProbe.DecodeString(-354015604)
            AppUtilities.DeleteFileIfExists(gName)
            ' The writer opens in append mode, but the file was deleted just before, so each run
            ' starts with an empty file.
            Using writer As New System.IO.StreamWriter(gName, True)
                'Rows column names
                Dim nno As Integer
                nno = AppUtilities.PageCount
                ' Collapsed data writes two fewer columns, matching the two extra columns dropped
                ' when loading that layout.
                If AppUtilities.IsCollapsed = True Then nno = AppUtilities.PageCount - 2
                ' The header line holds the row count and the column count, split by the same
                ' delimiter used between values.
                writer.WriteLine(n & EnvironmentProbe.DecodeString(-354032587) & nno)
                ' data
                For d1 = 1 To n
                    Dim value As String = String.Empty
                    Dim dato As String

                    For d2 = 1 To nno
                        ' Each value is formatted and has one substring replaced before it is
                        ' appended with a trailing delimiter, so every data line ends with the
                        ' delimiter.
                        dato = Replace(Format(IA(d1, d2), EnvironmentProbe.DecodeString(-354028890)), EnvironmentProbe.DecodeString(-354028885), EnvironmentProbe.DecodeString(-354028877))
                        value = value & dato & EnvironmentProbe.DecodeString(-354032587)
                    Next d2
                    writer.WriteLine(value)
                Next d1
                writer.Close()
            End Using
        Catch ex As Exception
            ' A write error is only shown. Clustering still goes ahead on the data already in IA.
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try


        Irig = n
        ' Ncol is PageCount even for the collapsed layout, where only PageCount - 2 columns were
        ' filled. The remaining columns hold zeros.
        Ncol = AppUtilities.PageCount


        Select Case AppUtilities.SortColumn
            Case 1
                ' After this call, the case-1 code below reads nUnit, cutter and distcombo.
                ClusterHelpers.HierarchicalCluster(Irig, Ncol, IA, nUnit, cutter, distcombo, 1)
                For i = 1 To Irig
                    ' Entries 1..Irig of distcombo are divided by 10; only entries 1..19 are
                    ' stored later.
                    distcombo(i) = distcombo(i) / 10
                Next i

            Case 2
                ' cut is sized for TabIndex clusters by PageCount columns before RunKMeans uses
                ' it.
                ReDim cut(AppUtilities.TabIndex, AppUtilities.PageCount)
                KMeansEngine.RunKMeans(AppUtilities.TabIndex, cut)

            Case 3

                ' Switching SortColumn to 2 makes every later test treat the HDBSCAN result like
                ' k-means, for example FileIndex = TabIndex and the fixed label column.
                AppUtilities.SortColumn = 2
                Cursor.Current = Cursors.WaitCursor

                ' Copies IA into zero-based arrays: IA(i + 1, D + 1) becomes element D of point i.
                Dim dsx1 As New List(Of Double())
                i = 0
                Do While i < Irig
                    Dim dsx11(Ncol - 1) As Double
                    D = 0
                    Do While D < Ncol
                        dsx11(D) = IA(i + 1, D + 1)
                        Interlocked.Increment(D)
                    Loop
                    dsx1.Add(dsx11)
                    Interlocked.Increment(i)
                Loop

                ' TabIndex sets both the minimum cluster size and the minimum points.
                Dim minClusterSize As Integer = AppUtilities.TabIndex
                Dim minPoints As Integer = AppUtilities.TabIndex

                ' Points are compared with the library's cosine similarity distance.
                Dim result As Object = HdbscanSharp.Runner.HdbscanRunner.Run(New HdbscanSharp.Runner.HdbscanParameters() _
                        With
                        {
                            .DataSet = dsx1.ToArray(),
                            .MinPoints = minPoints,
                            .MinClusterSize = minClusterSize,
                            .DistanceFunction = New HdbscanSharp.Distance.CosineSimilarity()
                        })

                Dim hdbscanresult As New HdbscanSharp.Runner.HdbscanResult
                hdbscanresult = result

                ' Counts points per label. Keys come from Str, so non-negative labels carry a
                ' leading space and negative ones a minus sign. The ordinal comparer matches them
                ' exactly.
                Dim clusterSizes As New Dictionary(Of String, Integer)(StringComparer.Ordinal)

                Dim ili As Long

                Try
                    ili = 0

                    ' If Labels holds fewer than Irig entries, the exception is shown and the
                    ' counts gathered so far are kept.
                    For ili = 0 To Irig - 1
                        Dim clu As String = Str(hdbscanresult.Labels(ili))
                        Dim count As Integer = 0
                        clusterSizes.TryGetValue(clu, count)
                        clusterSizes(clu) = count + 1
                    Next

                Catch ex As Exception

                    MessageBox.Show(ex.Message)
                End Try


                ' ili is reused here as the number of distinct labels.
                ili = clusterSizes.Count

                ' With fewer than 3 distinct labels, the wait form closes, a message quotes the
                ' count and minPoints, the lock is released, and the run stops.
                If ili < 3 Then

                    My.Forms.WaitForm.Close()
                    MsgBox(EnvironmentProbe.DecodeString(-353822330) & Str(ili) & EnvironmentProbe.DecodeString(-353822315) & Str(minPoints) &
                           EnvironmentProbe.DecodeString(-353822354))
                    AppUtilities.IsLocked = False
                    Return
                End If


                ' More than 50 labels stops the run. Counts from 21 to 50 instead ask the user
                ' (for example, 30 labels prompts), and answering No stops.
                If ili > 50 Then

                    My.Forms.WaitForm.Close()
                    MsgBox(EnvironmentProbe.DecodeString(-353822411) & Str(50) & EnvironmentProbe.DecodeString(-353822527) & Str(minPoints) &
                           EnvironmentProbe.DecodeString(-353822565))
                    AppUtilities.IsLocked = False
                    Return
                End If

                If ili > 20 Then
                    If MessageBox.Show(EnvironmentProbe.DecodeString(-354008036) & Str(ili) & EnvironmentProbe.DecodeString(-353822621), EnvironmentProbe.DecodeString(-353822685),
                                       MessageBoxButtons.YesNo) = DialogResult.No Then

                        My.Forms.WaitForm.Close()
                        Cursor.Current = Cursors.Default
                        AppUtilities.IsLocked = False
                        Return
                    End If
                End If

                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353821748))
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353821730)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                Dim outlierScores As New DataTable()
                outlierScores.Columns.Add(EnvironmentProbe.DecodeString(-354061972))
                outlierScores.Columns.Add(EnvironmentProbe.DecodeString(-353821799))

                For i = 0 To Irig - 1
                    Dim row As DataRow = outlierScores.NewRow()
                    ' Outlier Id is zero-based, so adding 1 lines it up with the 1-based row
                    ' numbers used elsewhere.
                    row(EnvironmentProbe.DecodeString(-354061972)) = hdbscanresult.OutliersScore(i).Id + 1
                    row(EnvironmentProbe.DecodeString(-353821799)) = hdbscanresult.OutliersScore(i).Score
                    outlierScores.Rows.Add(row)
                Next

                AppUtilities.BulkCopyValue(outlierScores, EnvironmentProbe.DecodeString(-353821748))

                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354153385))
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354297446)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)


                Dim clusterNumbers As New DataTable()
                clusterNumbers.Columns.Add(EnvironmentProbe.DecodeString(-354061972))
                clusterNumbers.Columns.Add(EnvironmentProbe.DecodeString(-354115373))
                i = 0

                ' Row i (1-based) is paired with the trimmed label of zero-based point i - 1.
                For i = 1 To Irig
                    Dim row As DataRow = clusterNumbers.NewRow()
                    row(EnvironmentProbe.DecodeString(-354061972)) = i
                    row(EnvironmentProbe.DecodeString(-354115373)) = Trim(Str(hdbscanresult.Labels(i - 1)))
                    clusterNumbers.Rows.Add(row)
                Next

                AppUtilities.BulkCopyValue(clusterNumbers, EnvironmentProbe.DecodeString(-354153385))

                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353821777)
                Dim shape1 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                ' The row count of this query becomes the cluster count used from here on.
                AppUtilities.TabIndex = shape1.Rows.Count

                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353821828))
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353821945)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                Dim shape2 As New DataTable()
                shape2.Columns.Add(EnvironmentProbe.DecodeString(-353822008))
                shape2.Columns.Add(EnvironmentProbe.DecodeString(-353821992))

                ' Each first-column value of shape1 gets a sequential number as text. With three
                ' rows, they are numbered "1", "2" and "3".
                For i = 0 To shape1.Rows.Count - 1
                    Dim row As DataRow = shape2.NewRow()
                    row(EnvironmentProbe.DecodeString(-353822008)) = shape1.Rows(i)(0)
                    row(EnvironmentProbe.DecodeString(-353821992)) = Trim(Str(i + 1))
                    shape2.Rows.Add(row)
                Next


                AppUtilities.BulkCopyValue(shape2, EnvironmentProbe.DecodeString(-353821828))
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353821970)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)


                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353821828))

                ' FileIndex takes the new TabIndex, as the SortColumn = 2 branch below also does.
                AppUtilities.FileIndex = AppUtilities.TabIndex
                Cursor.Current = Cursors.WaitCursor

        End Select

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353934953))
        If AppUtilities.SortColumn = 1 Then

            Dim selections As New DataTable

            ' The command text is built up with one fragment for each level from 2 to 19 and a
            ' closing fragment for 20. It runs once, after the loop.
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354007717)
            selections.Columns.Add(EnvironmentProbe.DecodeString(-354025758))
            For i = 2 To 19

                AppUtilities.CommandText = AppUtilities.CommandText & EnvironmentProbe.DecodeString(-354025688) & Trim(Str(i)) & EnvironmentProbe.DecodeString(-354007800)

                selections.Columns.Add(EnvironmentProbe.DecodeString(-354025688) & Trim(Str(i)) & EnvironmentProbe.DecodeString(-354117844))
            Next i
            AppUtilities.CommandText = AppUtilities.CommandText & EnvironmentProbe.DecodeString(-354025688) & Trim(Str(20)) & EnvironmentProbe.DecodeString(-354007770)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            selections.Columns.Add(EnvironmentProbe.DecodeString(-354025688) & Trim(Str(20)) & EnvironmentProbe.DecodeString(-354117844))
            cutter(2, 3) = cutter(2, 3)
            ' One row per input point, keyed by its 1-based number. cutter(i, juz) goes to the
            ' column with suffix juz + 1, so cutter(i, 1) fills the column for 2.
            For i = 1 To Irig
                Dim row As DataRow = selections.NewRow
                row(EnvironmentProbe.DecodeString(-354025758)) = i
                For juz = 1 To 19
                    row(EnvironmentProbe.DecodeString(-354025688) & Trim(Str(juz + 1)) _
                        & EnvironmentProbe.DecodeString(-354117844)) = cutter(i, juz)
                Next juz
                selections.Rows.Add(row)
            Next i

            AppUtilities.BulkCopyValue(selections, EnvironmentProbe.DecodeString(-353934953))

            ' Str puts a leading space before a non-negative nUnit. Cam is only set in this case-1
            ' branch.
            Cam = Str(nUnit)
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354033216))
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354007757)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            Dim dati2 As New DataTable()
            ' Stores distcombo(1..19) against levels 2..20. Only the row whose level equals nUnit
            ' gets the marker text; for example, nUnit = 5 marks the row with juz = 4.
            dati2.Columns.Add(EnvironmentProbe.DecodeString(-354033322), System.Type.GetType(EnvironmentProbe.DecodeString(-354075104)))
            dati2.Columns.Add(EnvironmentProbe.DecodeString(-354033318))
            dati2.Columns.Add(EnvironmentProbe.DecodeString(-354033304))
            For juz = 1 To 19
                Dim row As DataRow = dati2.NewRow

                row(EnvironmentProbe.DecodeString(-354033322)) = distcombo(juz)
                row(EnvironmentProbe.DecodeString(-354033318)) = juz + 1
                If juz + 1 = nUnit Then
                    row(EnvironmentProbe.DecodeString(-354033304)) = EnvironmentProbe.DecodeString(-354007934)
                Else
                    row(EnvironmentProbe.DecodeString(-354033304)) = String.Empty
                End If
                dati2.Rows.Add(row)
            Next juz
            AppUtilities.BulkCopyValue(dati2, EnvironmentProbe.DecodeString(-354033216))
        End If

        ' FileIndex is the cluster count: TabIndex for k-means and HDBSCAN, nUnit for
        ' hierarchical.
        If AppUtilities.SortColumn = 2 Then
            AppUtilities.FileIndex = AppUtilities.TabIndex
        Else
            AppUtilities.FileIndex = nUnit
        End If

        AppUtilities.ZoomLevel = AppUtilities.PageCount
        ' ReDim without Preserve clears cut and resizes it to FileIndex by PageCount. Any values
        ' RunKMeans left in it are gone.
        ReDim cut(AppUtilities.FileIndex, AppUtilities.ZoomLevel)

        If AppUtilities.SortColumn = 1 Then
            ' For hierarchical clustering the label column name ends in nUnit. Otherwise it is the
            ' fixed column that the HDBSCAN branch wrote labels into.
            contained = EnvironmentProbe.DecodeString(-354025749) & Trim(Str(nUnit))
        Else
            contained = EnvironmentProbe.DecodeString(-354115373)

        End If

        ' If the column name equals this fixed text, the run ends after the wait form, cursor and
        ' lock are reset.
        If contained = EnvironmentProbe.DecodeString(-353932290) Then
            My.Forms.WaitForm.Close()
            Cursor.Current = Cursors.Default
            AppUtilities.IsLocked = False
            Exit Sub
        End If

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353934941))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353934913))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353935017))

        If AppUtilities.SortColumn = 1 Then
            Dim selw0 As Short = 0
            If AppUtilities.TableExists(EnvironmentProbe.DecodeString(-353934953)) Then selw0 = 1
        End If

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353934941))

        ' For the file source, the command depends only on whether SortColumn is 1.
        If AppUtilities.RedValue = 1 Then
            If AppUtilities.SortColumn = 1 Then
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353932415) & contained & EnvironmentProbe.DecodeString(-353932450)
            Else
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353932584)
            End If
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Else

            If AppUtilities.SortColumn = 1 Then

                ' TopMargin values 1 to 4 build the same command text within each branch.
                If AppUtilities.TopMargin = 1 Or AppUtilities.TopMargin = 3 Then
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353932781) & contained & EnvironmentProbe.DecodeString(-353931806)
                End If
                If AppUtilities.TopMargin = 2 Then
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353932781) & contained & EnvironmentProbe.DecodeString(-353931806)
                End If
                If AppUtilities.TopMargin = 4 Then
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353932781) & contained & EnvironmentProbe.DecodeString(-353931806)
                End If
            Else

                If AppUtilities.TopMargin = 1 Or AppUtilities.TopMargin = 3 Then
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354297490)
                End If
                If AppUtilities.TopMargin = 2 Then
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354297490)
                End If
                If AppUtilities.TopMargin = 4 Then
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354297490)
                End If

            End If

            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If

        no11 = EnvironmentProbe.DecodeString(-353822095)

        AppUtilities.PixelCount = 0
        ' PixelCount is reset before the report. GenerateReport is skipped when LastErrorCode is
        ' 7312, and otherwise receives the fixed text, the label column name, Cam and IA.
        If AppUtilities.LastErrorCode <> 7312 Then GenerateReport(no11, contained, Cam, IA)

    End Sub


    '*****************************************************************************


End Module
