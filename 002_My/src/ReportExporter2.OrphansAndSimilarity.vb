Option Strict Off
Option Explicit On

Partial Module ReportExporter2
    Public Sub RunAnalysis()
        ' BlueValue is set to 1 here and set back to 0 only at the normal end of
        ' BuildSimilarityTable; the early returns in that method leave it as this line set it.
        AppUtilities.BlueValue = 1
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354068011))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354068929))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354068073))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354068052))
        '
        If AppUtilities.Labels(1) = EnvironmentProbe.DecodeString(-354064321) Then
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354068984))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354417543))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354068879))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354070405))
        End If
        '
        Dim LL As Integer
        ' A query result is inspected for its column count. With fewer than 6 columns two
        ' statements run against it. BuildSimilarityTable later makes the equivalent test of 5 or
        ' fewer columns.
        If AppUtilities.Labels(1) <> EnvironmentProbe.DecodeString(-354064321) Then
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354136641)
            Dim DT1 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            LL = DT1.Columns.Count
            If LL < 6 Then
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353796340)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353796409)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
        End If
        '
        '----------------------------------------CHECKS ORPHAN ROW/COLUMN
        '----------------------------------------
        Dim nRow As Int64
        Dim I, K As Int64
        Dim J As Integer
        Dim S As Double
        Dim Trovato As Boolean = False
        Dim PrmFile As String = AppUtilities.Labels(2)
        Dim FilFile As String = AppUtilities.Labels(3)
        Dim rc(,) As Int64
        Dim FILE As String = EnvironmentProbe.DecodeString(-354070435)
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354068033))
        ' ReadMatrixFile receives Labels(2) and Labels(3) as its file arguments. rc and nRow get
        ' values only through this call, and the scan below reads rc as a 1-based nRow by nRow
        ' array.
        Statistics.ReadMatrixFile(PrmFile, FilFile, FILE, rc, nRow, EnvironmentProbe.DecodeString(-353944736))
        '
        Trovato = False
        ' Each row of rc is summed over columns 1 to nRow. Trovato becomes True when any row
        ' totals zero and is never reset, so one empty row is enough. Example: with nRow=3 and row
        ' 2 holding 0,0,0, S ends at 0 and Trovato is True.
        For I = 1 To nRow
            S = 0
            For K = 1 To nRow
                S = S + rc(I, K)
            Next K
            If S = 0 Then
                Trovato = True
            End If
        Next I
        If Trovato = True Then
            ' ReportZeroRows makes its own row-and-column check on a database table rather than on
            ' rc, so rc only decides whether that check runs.
            ReportZeroRows()
        End If
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353796366))
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353796458)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        '
        Dim DT As New DataTable
        Dim row As DataRow
        '
        DT.Columns.Add(EnvironmentProbe.DecodeString(-354079288))
        DT.Columns.Add(EnvironmentProbe.DecodeString(-354029601))
        '
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354136641)
        Dim DT5 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        For J = 0 To DT5.Rows.Count - 1
            row = DT.NewRow
            row(EnvironmentProbe.DecodeString(-354079288)) = DT5.Rows(J)(0)
            ' Str puts a leading space before non-negative numbers, so Trim is needed. J=0 gives
            ' "1".
            row(EnvironmentProbe.DecodeString(-354029601)) = Trim(Str(J + 1))
            DT.Rows.Add(row)
        Next J
        '-----------
        AppUtilities.BulkCopyValue(DT, EnvironmentProbe.DecodeString(-354068073))
        '-----------
    End Sub
    '
    Public Sub ReportZeroRows()
        ' The table read here has item names in its first column and one count column per item, in
        ' the same order as its rows, so row CC pairs with column CC+1. An item is collected only
        ' when its row total and its column total are both zero. Each collected name is then
        ' passed to a command and finally listed through ShowNameList.
        Dim DT As DataTable
        Dim Tot As Int32 = 0
        '
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354106585)
        DT = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim Singleton = New List(Of String)
        For CC As Integer = 0 To DT.Rows.Count - 1
            Dim cc1 As String
            cc1 = DT.Rows(CC)(EnvironmentProbe.DecodeString(-354016492)).ToString
            Tot = 0
            ' Tot sums row CC from column 1 onward, skipping the name column at index 0, and is
            ' reset for each row.
            For K As Integer = 1 To DT.Columns.Count - 1
                Tot = Tot + Convert.ToInt32(DT.Rows(CC)(K))
            Next K
            Dim Tot1 As Integer = 0
            ' Tot1 sums column CC+1 down every row, so the table needs at least Rows.Count+1
            ' columns or DT.Columns(CC+1) throws. Example: with names A, B and C, where B's row is
            ' 0,0,0 and its column is 0,0,0, B is collected. If A's row holds 1 under B, B's
            ' column total is 1 and B is left out.
            For K As Integer = 0 To DT.Rows.Count - 1
                Tot1 = Tot1 + Convert.ToInt32(DT.Rows(K)(DT.Columns(CC + 1).ColumnName))
            Next K
            If Tot = 0 AndAlso Tot1 = 0 Then
                Singleton.Add(cc1)
            End If
        Next CC
        '
        For Each cc2 As String In Singleton
            ' The name is appended directly after the decoded prefix, and one command runs per
            ' collected item before the list is shown.
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353796506) & cc2
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Next

        ' ShowNameList is called even when Singleton is empty.
        ShowNameList(Singleton)

    End Sub

    ''' <summary>
    ''' Each name is wrapped in the same decoded string on both sides, and the results are joined
    ''' with a decoded separator. The joined text is placed between a decoded prefix and suffix and
    ''' run as one command. An empty list yields only prefix plus suffix, because String.Join
    ''' returns an empty string. Example: names X and Y, wrapper w and separator s give wXwswYw.
    ''' </summary>
    Public Sub ShowNameList(ByVal Singleton As List(Of String))
        Dim Message1 As String = EnvironmentProbe.DecodeString(-353796587)
        Dim Separator As String = EnvironmentProbe.DecodeString(-354028885)
        Dim cc2 As String = String.Join(Separator, Singleton.Select(Function(item) EnvironmentProbe.DecodeString(-354095969) & item & EnvironmentProbe.DecodeString(-354095969)))
        AppUtilities.CommandText = Message1 & cc2 & EnvironmentProbe.DecodeString(-354033111)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
    End Sub

    ''' <summary>
    ''' The method works in two phases. The first runs unless the table checked first already
    ''' exists: it scores every item pair in Matrix with the measure chosen by SortColumn, stores
    ''' the nonzero pairs, runs ComputeChiSquare, turns the scores into distances and clusters them.
    ''' The second phase always runs: it executes a fixed series of statements, counts word pairs
    ''' sharing a key and writes that count matrix. Matrix is ByRef and is replaced by ReDim, so the
    ''' caller receives the new counts.
    ''' </summary>
    Public Sub BuildSimilarityTable(ByRef Matrix(,) As Long)
        Dim C() As Int32
        Dim TIT() As String
        Dim iRow As Int64
        Dim T As Int64
        Dim Sim As Double
        Dim dtSQL As DataTable
        Dim DTAB As DataTable
        Dim riga As DataRow
        Dim Counter As Int64
        Dim StartCol As Int64
        Dim RowsCount As Int32
        Dim Answer As Short
        Dim Sims(,) As Double
        Dim Half As Single
        Dim Start, Pos As Single
        Dim Dist() As Double
        Dim nObj, nObj2 As Int64
        Dim nClusters As Int32
        Dim dtTab As DataTable
        Dim Found As Short
        Dim Words As DataTable
        Dim dtW As DataTable
        Dim nWords As Int32
        Dim Names() As String
        Dim dtCoc As DataTable
        Dim Span As Int32
        Dim LastRow As Int64
        Dim dtMat As DataTable
        Dim col As DataColumn
        Dim Exists As Short = 0
        '
        If AppUtilities.TableExists(EnvironmentProbe.DecodeString(-354068984)) Then
            Exists = 1
        End If
        ' When Exists is 1, scoring and clustering are skipped and only the second phase runs.
        If Exists = 0 Then
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353803828)
            dtSQL = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' C and TIT are 1-based: ReDim to Rows.Count gives Count+1 slots, and slot 0 is never
            ' filled. C holds each item's count from column 1 and TIT its label from column 0. T
            ' is the total of all counts and is used by the sixth measure.
            ReDim C(dtSQL.Rows.Count)
            ReDim TIT(dtSQL.Rows.Count)
            iRow = dtSQL.Rows.Count
            T = 0
            For I As Integer = 0 To dtSQL.Rows.Count - 1
                C(I + 1) = CInt(dtSQL.Rows(I)(1))
                TIT(I + 1) = CStr(dtSQL.Rows(I)(0))
                T = T + C(I + 1)
            Next
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353803872))
            ' An exception during scoring, the count check or ComputeChiSquare is shown in a
            ' message box, and execution then continues into the distance and clustering steps.
            Try
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353803843)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                DTAB = New DataTable
                DTAB.Columns.Add(EnvironmentProbe.DecodeString(-354075035))
                DTAB.Columns.Add(EnvironmentProbe.DecodeString(-354075126))
                DTAB.Columns.Add(EnvironmentProbe.DecodeString(-354075107))
                DTAB.Columns.Add(EnvironmentProbe.DecodeString(-354033322))
                DTAB.Columns.Add(EnvironmentProbe.DecodeString(-354061723))
                DTAB.Columns.Add(EnvironmentProbe.DecodeString(-354074949))
                DTAB.Columns.Add(EnvironmentProbe.DecodeString(-354075132))
                DTAB.Columns.Add(EnvironmentProbe.DecodeString(-354110357))
                Counter = 0
                StartCol = 2
                ' StartCol starts at 2 and rises by one per outer row, so jC runs from iR+1 to
                ' iRow and each unordered pair is visited once. Example: with iRow=3 the pairs are
                ' (1,2), (1,3) and (2,3).
                For iR As Int64 = 1 To iRow
                    For jC As Int64 = StartCol To iRow
                        ' With M = Matrix(iR,jC): 1 is M/√(Ci·Cj), the cosine; 2 reduces to
                        ' 2M/(Ci+Cj), Dice; 3 is M/(Ci+Cj−M), Jaccard; 4 and any unlisted value
                        ' give M²/(Ci·Cj); 5 divides M by Statistics.MinOf of the two counts; 6 is
                        ' normalized PMI, log2(p_ij/(p_i·p_j))/−log2(p_ij) with p = count/T, and
                        ' is 0 when M is 0 because log 0 is undefined. Example: M=3, Ci=6, Cj=9
                        ' gives 0.408, 0.4, 0.25 and 0.1667 for measures 1 to 4. Each score is
                        ' rounded through Format and parsed back with CDbl.
                        Select Case AppUtilities.SortColumn
                            Case 1
                                Sim = CDbl(Format(Matrix(iR, jC) / (Math.Sqrt(C(iR)) * Math.Sqrt(C(jC))), EnvironmentProbe.DecodeString(-354025613)))
                            Case 2
                                Sim = CDbl(Format(2 * Matrix(iR, jC) / (2 * Matrix(iR, jC) + (C(iR) - Matrix(iR, jC)) + (C(jC) - Matrix(iR, jC))), EnvironmentProbe.DecodeString(-354025613)))
                            Case 3
                                Sim = CDbl(Format(Matrix(iR, jC) / (C(iR) + (C(jC) - Matrix(iR, jC))), EnvironmentProbe.DecodeString(-354025613)))
                            Case 4
                                Sim = CDbl(Format(Matrix(iR, jC) ^ 2 / (C(iR) * C(jC)), EnvironmentProbe.DecodeString(-354025613)))
                            Case 5
                                Sim = CDbl(Format(Matrix(iR, jC) / Statistics.MinOf(C(iR), C(jC)), EnvironmentProbe.DecodeString(-354025613)))
                            Case 6
                                If Matrix(iR, jC) > 0 Then
                                    Sim = CDbl(Format(Math.Log(Matrix(iR, jC) / T / (C(iR) / T * C(jC) / T)) / Math.Log(2) / -(Math.Log(Matrix(iR, jC) / T) / Math.Log(2)), EnvironmentProbe.DecodeString(-354025613)))
                                Else
                                    Sim = 0
                                End If
                            Case Else
                                Sim = CDbl(Format(Matrix(iR, jC) ^ 2 / (C(iR) * C(jC)), EnvironmentProbe.DecodeString(-354025613)))
                        End Select
                        ' Zero scores are not stored. Each stored row holds the pair's shared
                        ' count, both item counts, the formatted score, a fixed 0, both labels and
                        ' a 1-based sequence number taken from Counter.
                        If iR <> jC And Sim <> 0 Then
                            riga = DTAB.NewRow
                            riga(EnvironmentProbe.DecodeString(-354075035)) = Matrix(iR, jC)
                            riga(EnvironmentProbe.DecodeString(-354075126)) = C(jC)
                            riga(EnvironmentProbe.DecodeString(-354075107)) = C(iR)
                            riga(EnvironmentProbe.DecodeString(-354033322)) = Trim(Format(Sim, EnvironmentProbe.DecodeString(-354025613)))
                            riga(EnvironmentProbe.DecodeString(-354061723)) = 0
                            riga(EnvironmentProbe.DecodeString(-354074949)) = TIT(iR)
                            riga(EnvironmentProbe.DecodeString(-354075132)) = TIT(jC)
                            riga(EnvironmentProbe.DecodeString(-354110357)) = Counter + 1
                            DTAB.Rows.Add(riga)
                            Counter = Counter + 1
                        End If
                    Next
                    StartCol = StartCol + 1
                Next
                ' All pairs go in through one bulk copy after the loops, and the stored row count
                ' is then read back from the database.
                AppUtilities.BulkCopyValue(DTAB, EnvironmentProbe.DecodeString(-353803872))
                RowsCount = 0
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353804080)
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, RowsCount)
                ' Above 2000000 stored pairs the user is asked whether to continue, with No as the
                ' default button. Any answer other than Yes runs RunConditionalUpdate on four
                ' names, sets LastErrorCode to 999 and leaves before clustering.
                If RowsCount > 2000000 Then
                    Answer = CShort(MsgBox(EnvironmentProbe.DecodeString(-353804038) & Str(RowsCount) & EnvironmentProbe.DecodeString(-353804117) & AppUtilities.Messages(920), MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, EnvironmentProbe.DecodeString(-354033533)))
                    If Answer <> MsgBoxResult.Yes Then
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067979))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354068033))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354070435))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353803872))
                        AppUtilities.LastErrorCode = 999
                        Return
                    End If
                End If
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354067920))
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353804176)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                ComputeChiSquare()
                ' LastErrorCode is tested after ComputeChiSquare against the same 999 used above,
                ' and a match ends the method before clustering.
                If AppUtilities.LastErrorCode = 999 Then
                    Return
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354069531))
            ' This second pass covers only pairs with iB below iA. Each score is stored one row up
            ' at Sims(iA−1, iB), so the first index runs from 1 to iRow−1 and is never less than
            ' the second.
            ReDim Sims(iRow, iRow)
            For iA As Int64 = 2 To iRow
                For iB As Int64 = 1 To iA - 1
                    Select Case AppUtilities.SortColumn
                        Case 1
                            Sim = CDbl(Format(Matrix(iA, iB) / (Math.Sqrt(C(iA)) * Math.Sqrt(C(iB))), EnvironmentProbe.DecodeString(-354025613)))
                        Case 2
                            Sim = CDbl(Format(2 * Matrix(iA, iB) / (2 * Matrix(iA, iB) + (C(iA) - Matrix(iA, iB)) + (C(iB) - Matrix(iA, iB))), EnvironmentProbe.DecodeString(-354025613)))
                        Case 3
                            Sim = CDbl(Format(Matrix(iA, iB) / (C(iA) + (C(iB) - Matrix(iA, iB))), EnvironmentProbe.DecodeString(-354025613)))
                        Case 4
                            Sim = CDbl(Format(Matrix(iA, iB) ^ 2 / (C(iA) * C(iB)), EnvironmentProbe.DecodeString(-354025613)))
                        Case 5
                            Sim = CDbl(Format(Matrix(iA, iB) / Statistics.MinOf(C(iA), C(iB)), EnvironmentProbe.DecodeString(-354025613)))
                        Case 6
                            If Matrix(iA, iB) > 0 Then
                                Sim = CDbl(Format(Math.Log(Matrix(iA, iB) / T / (C(iA) / T * C(iB) / T)) / Math.Log(2) / -(Math.Log(Matrix(iA, iB) / T) / Math.Log(2)), EnvironmentProbe.DecodeString(-354025613)))
                            Else
                                Sim = 0
                            End If
                        Case Else
                            Sim = CDbl(Format(Matrix(iA, iB) ^ 2 / (C(iA) * C(iB)), EnvironmentProbe.DecodeString(-354025613)))
                    End Select
                    If iA = iB Then
                        Sim = 0
                    End If
                    Sims(iA - 1, iB) = Sim
                Next
            Next
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353803389))
            ' Half is the number of pairs, n(n−1)/2, and Dist is 1-based with Half+1 slots. The
            ' loops walk Sims column by column: for column iW, iX runs from iW to iRow−1, and
            ' Sims(iX,iW) is the score of items iX+1 and iW, stored as 1 minus that score.
            ' Example: with iRow=4, Half is 6 and Dist(1..6) holds pairs (2,1), (3,1), (4,1),
            ' (3,2), (4,2), (4,3).
            Half = CSng(iRow * (iRow - 1) / 2)
            Start = 0
            Pos = 1
            ReDim Dist(CInt(Half))
            For iW As Int64 = 1 To iRow - 1
                Start = Start + 1
                For iX As Single = Start To iRow - 1
                    Dist(CInt(Pos)) = 1 - Sims(CInt(iX), iW)
                    Pos = Pos + 1
                    If iX = iRow Then
                        Exit For
                    End If
                Next
                If iW = iRow Then
                    Exit For
                End If
            Next
            nObj = iRow
            nObj2 = iRow
            ' The cluster count from StateCodes(1) is used only when it lies between 50 and
            ' MaxItems. Otherwise Statistics.DefaultClusterCount chooses one from the item count.
            ' Example: 30 falls back to the default, while 120 with MaxItems 500 is used as is.
            If AppUtilities.StateCodes(1) < 50 Or AppUtilities.StateCodes(1) > AppUtilities.MaxItems Then
                nClusters = Statistics.DefaultClusterCount(CInt(nObj))
            Else
                nClusters = AppUtilities.StateCodes(1)
            End If
            AppUtilities.IsExporting = False
            ' Labels(62) holds a decoded value only while HierarchicalClustering.Cluster runs and
            ' is emptied right after. IsExporting is cleared before the call.
            AppUtilities.Labels(62) = EnvironmentProbe.DecodeString(-353905293)
            HierarchicalClustering.Cluster(nObj, nObj2, nClusters, Dist)
            AppUtilities.Labels(62) = String.Empty
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354417543))
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353803375)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353803514)
            ' FileSizeBytes is zeroed before the scalar query, so a value left from earlier cannot
            ' pass the check. Below 3, two names are processed, a message is shown, LastErrorCode
            ' is set to 999 and the method ends.
            AppUtilities.FileSizeBytes = 0
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            If AppUtilities.FileSizeBytes < 3 Then
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354068879))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354417543))
                MsgBox(AppUtilities.Messages(262) & EnvironmentProbe.DecodeString(-353803485), MsgBoxStyle.Exclamation, EnvironmentProbe.DecodeString(-354033533))
                AppUtilities.LastErrorCode = 999
                Return
            End If
            If AppUtilities.Labels(1) <> EnvironmentProbe.DecodeString(-354064321) Then
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353803577)
            Else
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353803577)
            End If
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If
        '
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354136641)
        dtTab = AppUtilities.FillDataTable(AppUtilities.CommandText)
        iRow = dtTab.Rows.Count
        If dtTab.Columns.Count <= 5 Then
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353803669)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353803729)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354068011))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354068929))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353802789))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353802764))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353802875))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354068073))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354068011))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353802864))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353802848))
        If AppUtilities.Labels(1) <> EnvironmentProbe.DecodeString(-354064321) Then
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353802832)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Else
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353802832)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353803087)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353803216)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353802413)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353802864))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353802848))
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353802593)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353802689)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353801941)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        ' When Labels(1) differs from the decoded value, one statement is chosen. Otherwise
        ' Labels(2) selects between two others.
        If AppUtilities.Labels(1) <> EnvironmentProbe.DecodeString(-354064321) Then
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353802125)
        Else
            If AppUtilities.Labels(2) = EnvironmentProbe.DecodeString(-354029095) Then
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353801373)
            Else
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353801709)
            End If
        End If
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353802789))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353802764))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353802875))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353802789))
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353801017)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354068073))
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353801119)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353802789))
        Found = 0
        ' The column is added only when ColumnExists reports it missing, so a table that already
        ' has it skips the addition before the two following statements.
        If AppUtilities.TableExists(EnvironmentProbe.DecodeString(-354068959)) Then
            Found = 1
        End If
        If Found = 1 Then
            If Not AppUtilities.ColumnExists(EnvironmentProbe.DecodeString(-354068959), EnvironmentProbe.DecodeString(-353801177)) Then
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353801164)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353800315)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353800389)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353800581))
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353800689)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        '
        Words = New DataTable
        Words.Columns.Add(EnvironmentProbe.DecodeString(-354079288))
        Words.Columns.Add(EnvironmentProbe.DecodeString(-354029601))
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353807922)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353807990)
        dtW = AppUtilities.FillDataTable(AppUtilities.CommandText)
        nWords = dtW.Rows.Count
        ReDim Names(nWords)
        For M As Integer = 0 To dtW.Rows.Count - 1
            Names(M + 1) = CStr(dtW.Rows(M)(0))
            riga = Words.NewRow
            riga(EnvironmentProbe.DecodeString(-354079288)) = dtW.Rows(M)(0)
            riga(EnvironmentProbe.DecodeString(-354029601)) = dtW.Rows(M)(2)
            Words.Rows.Add(riga)
        Next
        AppUtilities.BulkCopyValue(Words, EnvironmentProbe.DecodeString(-353800581))
        '
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353808034)
        ' The counting assumes rows sharing a value in column 0 are adjacent and that column 1
        ' holds word indexes from 1 to nWords. For each row G it looks ahead up to Span=2000 rows,
        ' adding 1 to Matrix(index of G, index of G+P) while column 0 still matches, and stops at
        ' the first change. Rows more than 2000 ahead in the same group are not paired. Example: a
        ' group with indexes 3, 5 and 7 adds one each to (3,5), (3,7) and (5,7).
        dtCoc = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ReDim Matrix(nWords, nWords)
        Span = 2000
        LastRow = dtCoc.Rows.Count - 1
        For G As Int64 = 0 To LastRow
            For P As Integer = 1 To Span
                If G + P <= LastRow Then
                    ' Under Option Strict Off, the = between two Object cells is evaluated
                    ' late-bound at run time.
                    If dtCoc.Rows(G + P)(0) = dtCoc.Rows(G)(0) Then
                        Matrix(CInt(dtCoc.Rows(G)(1)), CInt(dtCoc.Rows(G + P)(1))) = Matrix(CInt(dtCoc.Rows(G)(1)), CInt(dtCoc.Rows(G + P)(1))) + 1
                    Else
                        Exit For
                    End If
                End If
            Next
        Next
        ' Every entry is copied to its mirror position. Rows are processed in increasing order, so
        ' the finished matrix is symmetric and takes its values from the entries above the
        ' diagonal.
        For iY As Integer = 1 To nWords
            For iZ As Integer = 1 To nWords
                Matrix(iZ, iY) = Matrix(iY, iZ)
            Next
        Next
        '
        Try
            ' The command text starts with a decoded opening. Each name then goes between two
            ' decoded strings, and the last name is closed by a different decoded string. The
            ' construction reads Names(nWords), so it relies on nWords being at least 1.
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353418796)
            For wn As Integer = 1 To nWords - 1
                AppUtilities.CommandText = AppUtilities.CommandText & EnvironmentProbe.DecodeString(-354077902) & Trim(Names(wn)) & EnvironmentProbe.DecodeString(-354077894)
            Next
            AppUtilities.CommandText = AppUtilities.CommandText & EnvironmentProbe.DecodeString(-354077902) & Trim(Names(nWords)) & EnvironmentProbe.DecodeString(-354025791)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' dtMat has a key column plus one column per name. DataTable column names must be
            ' unique, so a repeated name throws, lands in the Catch and skips the bulk copy.
            dtMat = New DataTable
            dtMat.Columns.Add(EnvironmentProbe.DecodeString(-354016492))
            For wc As Integer = 1 To nWords
                col = New DataColumn
                col.ColumnName = Names(wc)
                dtMat.Columns.Add(col)
            Next
            ' Each row stands for one word: its name, then its counts against every word in Names
            ' order.
            For wr As Integer = 1 To nWords
                riga = dtMat.NewRow
                riga(EnvironmentProbe.DecodeString(-354016492)) = Names(wr)
                For wv As Integer = 1 To nWords
                    riga(Names(wv)) = Matrix(wr, wv)
                Next
                dtMat.Rows.Add(riga)
            Next
            AppUtilities.BulkCopyValue(dtMat, EnvironmentProbe.DecodeString(-354068929))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353800581))
        ' BlueValue returns to 0 here, matching the 1 set at the start of RunAnalysis.
        AppUtilities.BlueValue = 0
    End Sub
End Module
