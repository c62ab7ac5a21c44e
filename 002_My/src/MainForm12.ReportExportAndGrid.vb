Imports System.IO
Imports Microsoft.VisualBasic.CompilerServices

Partial Friend NotInheritable Class MainForm12
    Inherits Form

    ''' <summary>
    ''' Counts two values, loads the rows to export and, when any exist, writes a text report to a
    ''' file the user picks, then opens it. The output is line by line: fixed header lines, one line
    ''' with the counts, four lines plus a separator for each row, and fixed footer lines.
    ''' </summary>
    Private Sub ExportRowsToFile()
        Cursor.Current = Cursors.WaitCursor

        Dim barenomefile As String = EnvironmentProbe.GetString(-354127160)

        ' CountRows hands its count back in FileSizeBytes, so each count is copied into a local
        ' before the next call reuses the field. CShort throws OverflowException if this first
        ' count is above 32767.
        AppUtilities.CommandText = EnvironmentProbe.GetString(-353561763)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        Dim latte As Short
        latte = CShort(AppUtilities.FileSizeBytes)
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354321535)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        Dim concordanza As Integer
        concordanza = CInt(AppUtilities.FileSizeBytes)

        Dim i As Integer
        AppUtilities.CommandText = EnvironmentProbe.GetString(-353561845)
        ' Columns 0 to 3 of each row are read below; column 0 goes through Str, so it must hold a
        ' number.
        Dim tabrighe As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim numerorighetab As Integer = tabrighe.Rows.Count


        ' An empty result ends the export before the save dialog appears, so no file is created or
        ' deleted.
        If numerorighetab = 0 Then Exit Sub

        Dim nomedoc As String = barenomefile & EnvironmentProbe.GetString(-354110465)
        ' The dialog starts in DataFolderPath with barenomefile plus a fixed suffix as the
        ' suggested name.
        Dim querysave = New SaveFileDialog With {.FileName = nomedoc, .Filter = EnvironmentProbe.GetString(-354109448), .Title = EnvironmentProbe.GetString(-354109545), .InitialDirectory = AppUtilities.DataFolderPath}
        ' Cancel, or OK with an empty name, ends the export without touching any file.
        If querysave.ShowDialog() <> Windows.Forms.DialogResult.OK Or querysave.FileName = String.Empty Then Exit Sub
        ' The file must be removed first because the StreamWriter below opens in append mode.
        ' Without this, a new report would be added after the content of an older file with the
        ' same name.
        AppUtilities.DeleteFileIfExists((querysave.FileName))

        ' Using disposes the writer even if a write throws part way through the report.
        Using filetesto As New StreamWriter(querysave.FileName, True)


            filetesto.WriteLine(EnvironmentProbe.GetString(-354110589))
            filetesto.WriteLine(EnvironmentProbe.GetString(-353562012))
            filetesto.WriteLine(EnvironmentProbe.GetString(-354110956))
            filetesto.WriteLine(EnvironmentProbe.GetString(-353982668) & AppUtilities.DomainName & EnvironmentProbe.GetString(-353562062))
            filetesto.WriteLine(EnvironmentProbe.GetString(-354110956))
            filetesto.WriteLine(EnvironmentProbe.GetString(-354111763))
            ' Today and TimeOfDay are turned into text by string concatenation, so their format
            ' follows the current culture.
            filetesto.WriteLine(EnvironmentProbe.GetString(-354110874) & Today() & EnvironmentProbe.GetString(-354052025) & TimeOfDay)
            filetesto.WriteLine(EnvironmentProbe.GetString(-353982730))
            filetesto.WriteLine(EnvironmentProbe.GetString(-354111763))
            ' The counts appear in the order concordanza, row count, latte, which is not the order
            ' they were counted in.
            filetesto.WriteLine(EnvironmentProbe.GetString(-353561103) & Str(concordanza) & EnvironmentProbe.GetString(-353561162) & Str(numerorighetab) & EnvironmentProbe.GetString(-353561261) & Str(latte) & EnvironmentProbe.GetString(-353561229))
            filetesto.WriteLine(EnvironmentProbe.GetString(-354110956))
            filetesto.WriteLine(EnvironmentProbe.GetString(-354110956))
            filetesto.WriteLine(EnvironmentProbe.GetString(-354114162))
            filetesto.WriteLine(EnvironmentProbe.GetString(-353561329))
            filetesto.WriteLine(EnvironmentProbe.GetString(-354117011))

            ' Rows are written in the order the query returned them. Each one becomes a number
            ' line, a text line from column 1, a line with column 2 formatted by a fixed pattern,
            ' the trimmed column 3 text, and a separator.
            For i = 0 To tabrighe.Rows.Count - 1
                filetesto.WriteLine(EnvironmentProbe.GetString(-354393742) & Str(tabrighe.Rows(i).Item(0)) & EnvironmentProbe.GetString(-354114389))
                filetesto.WriteLine(EnvironmentProbe.GetString(-354116584) + tabrighe.Rows(i).Item(1) + EnvironmentProbe.GetString(-354114389))
                filetesto.WriteLine(EnvironmentProbe.GetString(-354393742) & Format(tabrighe.Rows(i).Item(2), EnvironmentProbe.GetString(-354025613)) & EnvironmentProbe.GetString(-354114389))
                ' Texts over 80 characters are cut where a fixed fragment first appears at or
                ' after position 40. If the fragment first occurs at 57 in a 120 character text, h
                ' is 57 and Left keeps characters 1 to 57. With no occurrence, or with 80
                ' characters or fewer, h is the full length and nothing is cut.
                Dim stringalunga = Len(tabrighe.Rows(i).Item(3)) > 80
                Dim h As Short
                If stringalunga Then
                    h = CShort(InStr(40, tabrighe.Rows(i).Item(3), EnvironmentProbe.GetString(-354032587)))
                    If h = 0 Then h = CShort(Len(tabrighe.Rows(i).Item(3)))
                Else
                    h = CShort(Len(tabrighe.Rows(i).Item(3)))
                End If
                filetesto.WriteLine(EnvironmentProbe.GetString(-353561517) & Strings.Left(tabrighe.Rows(i).Item(3), h) & EnvironmentProbe.GetString(-353561480))
                filetesto.WriteLine(EnvironmentProbe.GetString(-354115639))
            Next
            filetesto.WriteLine(EnvironmentProbe.GetString(-354157775))
            filetesto.WriteLine(EnvironmentProbe.GetString(-354113641))
            filetesto.WriteLine(EnvironmentProbe.GetString(-354111763))
            filetesto.WriteLine(EnvironmentProbe.GetString(-354111763))
            filetesto.WriteLine(EnvironmentProbe.GetString(-354111763))
            filetesto.WriteLine(EnvironmentProbe.GetString(-354119672))
            ' Close flushes the content before Process.Start passes the path to another program,
            ' so that program sees the complete report. The Dispose at End Using then has nothing
            ' left to do.
            filetesto.Close()
            Process.Start(querysave.FileName)
        End Using
        Cursor.Current = Cursors.Default
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes a grouped report. A status form is shown, four counts are gathered and the user picks
    ''' a path. For each group number from 1 to RetryCount, the method rebuilds work tables with
    ''' SQL, lists each word row with its related entries, and writes the row's text with every
    ''' matching occurrence wrapped in marker fragments. The status form is closed on cancel and at
    ''' the end.
    ''' </summary>
    Private Sub ExportFormattedReport()

        Cursor.Current = Cursors.WaitCursor

        ' My.Forms returns the default instance, so the form set up here is the same one that is
        ' closed on cancel and at the end.
        My.Forms.StatusForm.Text = Trim(UCase(AppUtilities.Messages(1528)))
        My.Forms.StatusForm.GetTitleLabel().Text = AppUtilities.Messages(404)
        My.Forms.StatusForm.GetMessageLabel().Text = UCase(AppUtilities.Messages(219))


        My.Forms.StatusForm.GetTitleLabel().Visible = True
        My.Forms.StatusForm.GetMessageLabel().Visible = True
        ' Only the title label, the message label and control 8 stay visible while the report is
        ' built.
        My.Forms.StatusForm.GetControl3().Visible = False
        My.Forms.StatusForm.GetControl4().Visible = False
        My.Forms.StatusForm.GetControl5().Visible = False
        My.Forms.StatusForm.GetControl6().Visible = False
        My.Forms.StatusForm.GetControl7().Visible = False
        My.Forms.StatusForm.GetControl8().Visible = True
        My.Forms.StatusForm.Show()
        My.Forms.StatusForm.Refresh()

        AppUtilities.CommandText = EnvironmentProbe.GetString(-353561577)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

        Dim rimtot As Integer = AppUtilities.FileSizeBytes

        AppUtilities.CommandText = EnvironmentProbe.GetString(-353561763)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        ' RetryCount receives the group count and sets how many times the outer loop below runs.
        ' It is a shared field, so the value is still there after the export.
        AppUtilities.RetryCount = AppUtilities.FileSizeBytes

        Dim barenomefile As String = AppUtilities.DomainName
        ' The suggested file name is DomainName, a fixed fragment, Labels(10) and a fixed suffix.
        Dim nomedoc As String = barenomefile & EnvironmentProbe.GetString(-354029368) & AppUtilities.Labels(10)
        Dim nome As String = nomedoc & EnvironmentProbe.GetString(-353560579)
        Dim pippo As String = nome

        AppUtilities.CommandText = EnvironmentProbe.GetString(-353556044)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        Dim latte As Integer
        latte = AppUtilities.FileSizeBytes

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354061395)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        Dim concordanza As Integer
        concordanza = AppUtilities.FileSizeBytes

        Dim querysave = New SaveFileDialog With {.FileName = pippo, .Filter = EnvironmentProbe.GetString(-354109448), .Title = EnvironmentProbe.GetString(-354109545), .InitialDirectory = AppUtilities.DataFolderPath}
        ' Cancel also has to close the status form shown above, otherwise it would stay on screen.
        If querysave.ShowDialog() <> Windows.Forms.DialogResult.OK Or querysave.FileName = String.Empty Then
            My.Forms.StatusForm.Close()
            Exit Sub
        End If
        ' Deleting first matters for the same reason as in ExportRowsToFile: the writer below
        ' appends to an existing file.
        AppUtilities.DeleteFileIfExists((querysave.FileName))
        Cursor.Current = Cursors.WaitCursor

        Using filetesto As New StreamWriter(querysave.FileName, True)
            filetesto.WriteLine(EnvironmentProbe.GetString(-354110589))
            filetesto.WriteLine(EnvironmentProbe.GetString(-353560689))
            filetesto.WriteLine(EnvironmentProbe.GetString(-353982668) & barenomefile & EnvironmentProbe.GetString(-353562062))
            filetesto.WriteLine(EnvironmentProbe.GetString(-354110956))
            filetesto.WriteLine(EnvironmentProbe.GetString(-354111763))
            filetesto.WriteLine(EnvironmentProbe.GetString(-354110874) & Today() & EnvironmentProbe.GetString(-354052025) & TimeOfDay)
            filetesto.WriteLine(EnvironmentProbe.GetString(-353982730))
            filetesto.WriteLine(EnvironmentProbe.GetString(-354111763))
            ' The counts are written in the order concordanza, latte, RetryCount.
            filetesto.WriteLine(EnvironmentProbe.GetString(-353560743) & Str(concordanza) & EnvironmentProbe.GetString(-353560803) & Str(latte) & EnvironmentProbe.GetString(-353561261) & Str(AppUtilities.RetryCount) & EnvironmentProbe.GetString(-353561229))
            filetesto.WriteLine(EnvironmentProbe.GetString(-354110956))
            filetesto.WriteLine(EnvironmentProbe.GetString(-354110956))
            filetesto.WriteLine(EnvironmentProbe.GetString(-353560775))
            filetesto.WriteLine(EnvironmentProbe.GetString(-354110956))
            filetesto.WriteLine(EnvironmentProbe.GetString(-353560952))
            filetesto.WriteLine(EnvironmentProbe.GetString(-354110956))
            filetesto.WriteLine(EnvironmentProbe.GetString(-353560995))
            filetesto.WriteLine(EnvironmentProbe.GetString(-354110956))
            filetesto.WriteLine(EnvironmentProbe.GetString(-354110956))
            ' The flag is 1 only when the named table exists. It is read only when PendingFiles
            ' has at most one entry.
            Dim soloperLFrequenze As Short = 0
            Dim nometabella As String = EnvironmentProbe.GetString(-354110357)
            If AppUtilities.TableExists(nometabella) Then soloperLFrequenze = 1

            Dim stringasingola As String
            Dim lunghezzastringa As Integer
            Dim iboolK As Integer
            Dim i As Integer
            ' With a RetryCount of 0 the loop body never runs, and only the header and footer are
            ' written.
            For i = 1 To AppUtilities.RetryCount
                AppUtilities.CommandText = EnvironmentProbe.GetString(-353560116) & i & EnvironmentProbe.GetString(-354076082)
                Dim vettchunks As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' The label of group i is column 0 of the last row returned. If the query returns
                ' no rows the index is -1 and Rows(-1) throws, so each group number up to
                ' RetryCount must have at least one row.
                lunghezzastringa = vettchunks.Rows.Count - 1
                stringasingola = vettchunks.Rows(lunghezzastringa).Item(0)
                filetesto.WriteLine(EnvironmentProbe.GetString(-353560135) & UCase(stringasingola) & EnvironmentProbe.GetString(-353560306))
                filetesto.WriteLine(EnvironmentProbe.GetString(-354110956))
                filetesto.WriteLine(EnvironmentProbe.GetString(-354110956))
                ' Rebuild order for group i: prepare one table, run a statement built from i and
                ' the group label, prepare another table, run a statement built from i, read the
                ' word rows, then run the preparation call again.
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067557))
                AppUtilities.CommandText = EnvironmentProbe.GetString(-353560294) & i & EnvironmentProbe.GetString(-353559589) & stringasingola & EnvironmentProbe.GetString(-353559678)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353559729))
                AppUtilities.CommandText = EnvironmentProbe.GetString(-353559716) & i & EnvironmentProbe.GetString(-353559846)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.GetString(-353559821)
                Dim TABPAROLESING As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' This call comes after the fill, so the rows already copied into TABPAROLESING
                ' are kept.
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353559729))
                Dim cilk As Integer
                ' In each word row, column 1 is the key, column 2 selects the occurrences, column
                ' 3 is the text to mark up and column 0 is a value shown under the list line.
                For cilk = 0 To TABPAROLESING.Rows.Count - 1
                    Dim primev As Object = TABPAROLESING.Rows(cilk).Item(1)
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353560020) & primev & String.Empty
                    Dim tabfrasisubtot As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    iboolK = tabfrasisubtot.Rows.Count
                    Dim listabis As String
                    ' With more than one pending file, the key is used as a 1-based position: a
                    ' key of 3 reads PendingFiles(2). Otherwise the key itself is shown when the
                    ' flag table exists, and an empty prefix is used when it does not.
                    If AppUtilities.PendingFiles.Count > 1 Then
                        Dim posizione As Integer
                        posizione = primev - 1
                        listabis = EnvironmentProbe.GetString(-354119284) & Trim(AppUtilities.PendingFiles(posizione).ToString)
                    Else
                        Dim confrequenze As Boolean
                        confrequenze = soloperLFrequenze = 1
                        If confrequenze Then
                            listabis = EnvironmentProbe.GetString(-354119278) & Trim(primev)
                        Else
                            listabis = String.Empty
                        End If
                    End If
                    ' Each related row adds a separator fragment and one named column to the list,
                    ' so 0 related rows leave only the prefix.
                    For K = 0 To iboolK - 1
                        listabis = listabis & EnvironmentProbe.GetString(-353982386) + tabfrasisubtot.Rows(K).Item(EnvironmentProbe.GetString(-354079288))
                    Next
                    Dim verifica As Object = TABPAROLESING.Rows(cilk).Item(2)
                    Dim espandi As String = TABPAROLESING.Rows(cilk).Item(3)
                    filetesto.WriteLine(EnvironmentProbe.GetString(-354119252) + listabis + EnvironmentProbe.GetString(-354119346))
                    filetesto.WriteLine(EnvironmentProbe.GetString(-354110956))
                    ' Column 0 is formatted with a fixed pattern, and then one fragment in the
                    ' result is replaced by another before it is written.
                    filetesto.WriteLine(EnvironmentProbe.GetString(-354119331) & Replace(Format(TABPAROLESING.Rows(cilk).Item(0), EnvironmentProbe.GetString(-354093154)), EnvironmentProbe.GetString(-354028885), EnvironmentProbe.GetString(-354028877)) & EnvironmentProbe.GetString(-354079796))
                    filetesto.WriteLine(EnvironmentProbe.GetString(-354110956))
                    filetesto.WriteLine(EnvironmentProbe.GetString(-354110956))
                    ' When verifica has no occurrences, the marked text block for this word row is
                    ' skipped.
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353559076) & verifica & EnvironmentProbe.GetString(-353981622)
                    Dim TABOCCORVERI As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    Dim NROCCO As Integer = TABOCCORVERI.Rows.Count
                    If NROCCO > 0 Then
                        Dim filepresenti As Boolean
                        Dim eztrova As Integer
                        ' For each occurrence the Do loop searches rito, which is the uppercased
                        ' espandi padded with the delimiter at both ends. It looks for the
                        ' occurrence with a delimiter on each side, so only whole delimited
                        ' matches are wrapped. rito is rebuilt on every pass so it takes in the
                        ' markers already inserted. After a match the next search starts one
                        ' position further on, and the loop ends when InStr returns 0.
                        For eztrova = 0 To TABOCCORVERI.Rows.Count - 1
                            Dim iz0 As Integer = 0
                            Dim mdcheck As Boolean

                            Do
                                iz0 = 1 + iz0
                                Dim rito As String = EnvironmentProbe.GetString(-354032587) + UCase(espandi) + EnvironmentProbe.GetString(-354032587)
                                Dim nichts As String = EnvironmentProbe.GetString(-354032587)
                                ' castorina is the result of calling a Strings function, named by
                                ' a fragment, on the occurrence value through late binding. Its
                                ' result is what the search compares.
                                Dim castorina As Object = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetString(-354037125), New Object() {TABOCCORVERI.Rows(eztrova).Item(0)}, Nothing, Nothing, Nothing)
                                iz0 = InStr(iz0, rito, nichts & castorina & EnvironmentProbe.GetString(-354032587))
                                filepresenti = iz0 > 0
                                If filepresenti Then
                                    ' For a 4 character occurrence found at position 5, espandi
                                    ' becomes characters 1 to 4, the opening marker, characters 5
                                    ' to 8, the closing marker and then the rest of the text.
                                    espandi = Strings.Left(espandi, iz0 - 1) + EnvironmentProbe.GetString(-354110160) + Mid(espandi, iz0, Len(TABOCCORVERI.Rows(eztrova).Item(0))) + EnvironmentProbe.GetString(-354110256) & Mid(espandi, iz0 + Len(TABOCCORVERI.Rows(eztrova).Item(0)))
                                End If
                                mdcheck = iz0 = 0
                            Loop While Not (mdcheck)
                        Next
                        AppUtilities.CleanText(espandi)
                        filetesto.WriteLine(EnvironmentProbe.GetString(-354119576))
                        filetesto.WriteLine(espandi)
                        filetesto.WriteLine(EnvironmentProbe.GetString(-354110256))
                        filetesto.WriteLine(EnvironmentProbe.GetString(-354110956))
                        filetesto.WriteLine(EnvironmentProbe.GetString(-354110956))
                    End If
                Next
            Next
            filetesto.WriteLine(EnvironmentProbe.GetString(-354111763))
            filetesto.WriteLine(EnvironmentProbe.GetString(-354119672))
            ' The cursor is reset before the file is opened, and the status form stays open until
            ' the Using block ends.
            Cursor.Current = Cursors.Default
            filetesto.Close()
            Process.Start(querysave.FileName)
        End Using
        My.Forms.StatusForm.Close()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' ColumnCount 1 selects the formatted report and every other value selects the row export.
    ''' This is the same choice offered at the end of a run.
    ''' </summary>
    Private Sub OnExportClick(ByVal sender As Object, ByVal e As EventArgs) Handles ReportButton.Click
        If AppUtilities.ColumnCount = 1 Then
            ExportFormattedReport()
        Else
            ExportRowsToFile()
        End If
    End Sub

    ''' <summary>
    ''' Prepares the item tables, shows RecordForm modally and then, unless LastErrorCode comes back
    ''' as 35, runs two statements and reloads ComboBox4 from the database.
    ''' </summary>
    Private Sub OnEditItemsClick(sender As Object, e As EventArgs) Handles Button13.Click
        Cursor.Current = Cursors.WaitCursor

        AppUtilities.CommandText = EnvironmentProbe.GetString(-353559276)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        Dim rimaste As Integer = AppUtilities.FileSizeBytes
        ' A count from 0 to 3 runs one extra statement first. A count of 4 or more skips it.
        If rimaste < 4 Then
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353559246)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If

        Dim i As Integer = 0


        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068275))
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354403918)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068243))
        AppUtilities.CommandText = EnvironmentProbe.GetString(-353559314)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' LastErrorCode 31 and Labels(35) are set just before RecordForm opens. When it closes,
        ' LastErrorCode 35 selects the branch that skips the reload.
        AppUtilities.LastErrorCode = 31
        AppUtilities.CommandText = EnvironmentProbe.GetString(-353559458)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.Labels(35) = EnvironmentProbe.GetString(-354327168)
        Dim car As New RecordForm
        car.ShowDialog()
        ' On both paths Labels(35) is cleared and LastErrorCode ends at 0.
        If AppUtilities.LastErrorCode = 35 Then
            AppUtilities.LastErrorCode = 0
            AppUtilities.Labels(35) = String.Empty
        Else
            AppUtilities.Labels(35) = String.Empty
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353558541)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353558692)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' The list is cleared first so the reload does not duplicate items. Each item is
            ' column 0 passed through the same late-bound Strings call used in
            ' ExportFormattedReport.
            GetComboBox4().Items.Clear()
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353558798)
            Dim vett1 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            Dim sigax As Integer = vett1.Rows.Count - 1
            i = 0
            Do While i <= sigax
                GetComboBox4().Items.Add(NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetString(-354037125), New Object() {vett1.Rows(i).Item(0)}, Nothing, Nothing, Nothing))
                i = 1 + i
            Loop
            AppUtilities.LastErrorCode = 0
            AppUtilities.Labels(35) = String.Empty
        End If

    End Sub
    ''' <summary>
    ''' Clicks are ignored while Button22 is enabled, which is the multi-select state set by
    ''' OnMultiSelectChanged. Header clicks give RowIndex -1 and are ignored too.
    ''' </summary>
    Private Sub OnCellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If GetButton22().Enabled Then Exit Sub

        Dim rigaclick As Integer = e.RowIndex
        If rigaclick < 0 Then Exit Sub
        Dim colclick As Integer = e.ColumnIndex
        ' Column 0 of the clicked row is converted implicitly to String and passed on in
        ' Labels(7).
        Dim contenuto As String = GetDataGridView1().Rows(e.RowIndex).Cells(0).Value
        AppUtilities.Labels(7) = contenuto
        AppUtilities.Labels(12) = EnvironmentProbe.GetString(-354034566)
        AppUtilities.ConnectFailureCode = 0

        ' ReDim gives both arrays an upper bound of ColumnCount, and only indexes 1 to ColumnCount
        ' - 1 are filled. With 5 grid columns the bounds are 0 to 5, entries 1 to 4 are set and
        ' ConnectFailureCode ends at 4.
        ReDim AppUtilities.SearchTerms(GetDataGridView1().ColumnCount)
        ReDim AppUtilities.ColumnNames(GetDataGridView1().ColumnCount)

        Dim i As Integer

        For i = 1 To GetDataGridView1().ColumnCount - 1
            AppUtilities.ColumnNames(i) = GetDataGridView1().Columns(i).Name
            ' ConnectFailureCode counts the copied columns. After ChartForm closes, the same
            ' number of entries is cleared.
            AppUtilities.ConnectFailureCode += 1S
        Next
        For _itemIndex = 1 To GetDataGridView1().ColumnCount - 1
            AppUtilities.SearchTerms(_itemIndex) = Me.GetDataGridView1().Rows(e.RowIndex).Cells(_itemIndex).Value
        Next
        Dim carxxx As New ChartForm
        carxxx.ShowDialog()
        Dim terminatutto As Integer = AppUtilities.ConnectFailureCode
        For i = 1 To terminatutto
            AppUtilities.ColumnNames(i) = String.Empty
            AppUtilities.SearchTerms(i) = String.Empty
        Next
        AppUtilities.ConnectFailureCode = 0
    End Sub

    ''' <summary>
    ''' Both radio buttons feed this handler, and it does nothing unless IsTrialMode is True.
    ''' RunButtonClick holds IsTrialMode at False while it sets the model combo text.
    ''' ConnectFailureCode 21 is a one-shot flag: after switching to multi-select, the next call
    ''' only clears the flag and returns. This stops RunStep(24) from running twice for the pair of
    ''' events that one switch raises.
    ''' </summary>
    Private Sub OnMultiSelectChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged
        If Not AppUtilities.IsTrialMode Then Exit Sub
        If AppUtilities.ConnectFailureCode = 21 Then
            AppUtilities.ConnectFailureCode = 0
            Exit Sub
        End If

        ' With RadioButton2 checked, single-row mode turns Button22 off, so OnCellClick acts on
        ' clicks. Multi-select turns Button22 on, which makes OnCellClick ignore them.
        If GetRadioButton2().Checked Then
            GetDataGridView1().MultiSelect = False
            GetButton22().Enabled = False
            AppUtilities.IsLocked = False
        Else
            GetDataGridView1().MultiSelect = True
            GetButton22().Enabled = True
            AppUtilities.IsLocked = True
            RunStep(24S)
            AppUtilities.ConnectFailureCode = 21
        End If
    End Sub

    ''' <summary>
    ''' Needs RadioButton1 to be enabled and checked. Fewer than 3 selected rows does nothing, and
    ''' more than 21 shows a message. For example, 3 to 21 selected rows go on to the chart.
    ''' </summary>
    Private Sub OnSelectedRowsClick(ByVal sender As Object, ByVal e As EventArgs) Handles Button22.Click

        If Not GetRadioButton1().Enabled Then Exit Sub

        If Not GetRadioButton1().Checked Then Exit Sub

        Dim tuttelerighe As Integer = GetDataGridView1().SelectedRows.Count - 1
        If tuttelerighe < 2 Then Exit Sub
        If tuttelerighe > 20 Then
            MsgBox(EnvironmentProbe.GetString(-353559030))
        Else
            Dim tr As Integer
            For tr = 0 To GetDataGridView1().Rows.Count - 1
                If GetDataGridView1().Rows(tr).Selected Then
                    tr = tr + 1
                    Exit For
                End If
            Next

            ' This preparation call uses the same table fragment as the bulk copy destination, and
            ' it is repeated after the chart closes.
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353934913))

            AppUtilities.CommandText = EnvironmentProbe.GetString(-353558977)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' Each selected grid row is unpivoted into one row for every value column, holding the
            ' row label, the column header and the cell value. For example, 3 rows with 4 value
            ' columns give 12 rows.
            Dim vett1 = New DataTable
            vett1.Columns.Add(EnvironmentProbe.GetString(-354114589))
            vett1.Columns.Add(EnvironmentProbe.GetString(-354150267))
            vett1.Columns.Add(EnvironmentProbe.GetString(-354084187))
            Dim i As Integer
            ' Rows are visited in grid order, not selection order, so they are stored in the order
            ' they are displayed.
            For i = 0 To GetDataGridView1().Rows.Count - 1
                If GetDataGridView1().Rows(i).Selected Then
                    Dim j As Integer
                    For j = 1 To GetDataGridView1().Columns.Count - 1
                        Dim r20 As DataRow = vett1.NewRow()
                        r20(EnvironmentProbe.GetString(-354114589)) = GetDataGridView1().Rows(i).Cells(0).Value
                        r20(EnvironmentProbe.GetString(-354150267)) = GetDataGridView1().Columns(j).HeaderCell.Value
                        r20(EnvironmentProbe.GetString(-354084187)) = GetDataGridView1().Rows(i).Cells(j).Value
                        vett1.Rows.Add(r20)
                    Next
                End If
            Next

            AppUtilities.BulkCopyValue(vett1, EnvironmentProbe.GetString(-353934913))
            ' The column 0 header is compared with Messages(1160) minus its last character, a
            ' fragment and the uppercased Messages(1520). If Messages(1160) were empty, Left would
            ' get a length of -1 and throw.
            If GetDataGridView1().Columns(0).Name = Strings.Left(AppUtilities.Messages(1160), Len(AppUtilities.Messages(1160)) - 1) & EnvironmentProbe.GetString(-354052025) & UCase(AppUtilities.Messages(1520)) Then

                AppUtilities.IsLocked = False
                AppUtilities.LastErrorCode = 577
            Else
                AppUtilities.IsLocked = True
            End If

            AppUtilities.Labels(12) = EnvironmentProbe.GetString(-354287210)
            AppUtilities.Labels(4) = EnvironmentProbe.GetString(-354114589)

            ' Labels(12) and Labels(4) are set before ChartForm opens. ConnectFailureCode is
            ' zeroed afterwards so the multi-select flag does not carry over.
            Dim car As New ChartForm
            car.ShowDialog()
            AppUtilities.ConnectFailureCode = 0
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353934913))

        End If
    End Sub

End Class
