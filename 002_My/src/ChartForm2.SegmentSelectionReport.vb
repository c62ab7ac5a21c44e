' Builds a text report from a multi-step database pipeline and opens the saved file. Clicking the
' report button either hands off to OnSubmitClick while shared state is temporarily changed, or
' asks the user for a mode through OptionsForm. Mode selection and all query results pass between
' steps through shared AppUtilities fields: CommandText, LastErrorCode, FileSizeBytes and
' HeaderText. Working tables are filled by bulk copies and SQL commands, then read back and
' streamed line by line to the chosen file. A second handler opens one of two topics depending on
' the same dirty flag.
Imports System.IO

Partial Friend NotInheritable Class ChartForm2
    Inherits System.Windows.Forms.Form

#Region "Parameters and init"
    ''' <summary>
    ''' Handles the report button. The whole export runs synchronously on the UI thread. The only
    ''' outputs are side effects: database writes, the saved file and the launched process.
    ''' </summary>
    Private Sub ExportReport(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportButton.Click

        If AppUtilities.IsDirty Then

            ' These two shared slots are set only for the duration of the OnSubmitClick call and
            ' are reset right after it, so any code reading StateCounts(9) or StateNames(6) sees 3
            ' and the fetched string only during that call.
            AppUtilities.StateCounts(9) = 3
            AppUtilities.StateNames(6) = EnvironmentProbe.GetString(-354347460)
            OnSubmitClick(GetComboBox2(), New System.EventArgs)
            AppUtilities.StateNames(6) = String.Empty
            AppUtilities.StateCounts(9) = 0

        Else

            ' Closes any OptionsForm instance left from an earlier run before it is reconfigured
            ' below.
            My.Forms.OptionsForm.Close()

            ' ChiSQR is the mode chosen in the dialog: 1 or 2, or the default 0 if the dialog
            ' returns a code other than 1 to 4. Every later branch on it treats 0 the same as 2,
            ' except the header block, which runs only for 2.
            Dim ChiSQR As Short
            Dim wc As String
            Dim wv As String
            Dim ind As Integer
            Dim ind1 As Integer
            Dim ind2 As Integer
            Dim word As DataTable
            Dim k2 As Integer
            Dim k3 As Integer
            Dim TempWord As DataTable
            Dim word1 As DataTable
            Dim Word3 As DataTable
            Dim iii As String
            Dim word4 As DataTable
            Dim count1 As Integer
            Dim p1 As String
            Dim p31 As Integer
            Dim p32 As Integer

            If AppUtilities.FileIndex < 10 Then

                Dim j1 As String = String.Empty
                Dim sc1 As String = String.Empty
                Dim press As String = String.Empty
                Dim cod As String = String.Empty
                Dim pom1 As String = String.Empty
                Dim help As String = String.Empty

                ' Each file type code selects its own set of six captions for the dialog. The Else
                ' branch reuses exactly the strings of case 1.
                Select Case AppUtilities.FileTypeCode

                    Case 1
                        j1 = EnvironmentProbe.GetString(-354414243)
                        sc1 = EnvironmentProbe.GetString(-354414326)
                        press = UCase(EnvironmentProbe.GetString(-354414399))
                        cod = EnvironmentProbe.GetString(-354414338)
                        pom1 = EnvironmentProbe.GetString(-354414452)
                        help = EnvironmentProbe.GetString(-354414446)

                    Case 2
                        j1 = EnvironmentProbe.GetString(-354414420)
                        sc1 = EnvironmentProbe.GetString(-354414501)
                        press = EnvironmentProbe.GetString(-354414564)
                        cod = EnvironmentProbe.GetString(-354413612)
                        pom1 = EnvironmentProbe.GetString(-354413596)
                        help = EnvironmentProbe.GetString(-354413580)

                    Case 3
                        j1 = EnvironmentProbe.GetString(-354413696)
                        sc1 = EnvironmentProbe.GetString(-354413756)
                        press = UCase(EnvironmentProbe.GetString(-354413701))
                        cod = EnvironmentProbe.GetString(-354413771)
                        pom1 = EnvironmentProbe.GetString(-354413884)
                        help = EnvironmentProbe.GetString(-354413877)

                    Case 4
                        j1 = EnvironmentProbe.GetString(-354413852)
                        sc1 = EnvironmentProbe.GetString(-354413923)
                        press = UCase(EnvironmentProbe.GetString(-354413997))
                        cod = EnvironmentProbe.GetString(-354414070)
                        pom1 = EnvironmentProbe.GetString(-354414054)
                        help = EnvironmentProbe.GetString(-354414038)

                    Case Else
                        j1 = EnvironmentProbe.GetString(-354414243)
                        sc1 = EnvironmentProbe.GetString(-354414326)
                        press = UCase(EnvironmentProbe.GetString(-354414399))
                        cod = EnvironmentProbe.GetString(-354414338)
                        pom1 = EnvironmentProbe.GetString(-354414452)
                        help = EnvironmentProbe.GetString(-354414446)

                End Select

                ' Captions are assigned before ShowDialog so the modal form opens already
                ' labelled. Both choice panels are shown and the third choice button is hidden.
                My.Forms.OptionsForm.Text = AppUtilities.Messages(1067)
                My.Forms.OptionsForm.TitleLabel.Text = press
                My.Forms.OptionsForm.ChoiceButton1.Text = j1
                My.Forms.OptionsForm.ChoiceButton2.Text = sc1
                My.Forms.OptionsForm.HelpLabel.Text = help
                My.Forms.OptionsForm.ConfirmButton.Text = cod
                My.Forms.OptionsForm.QuitButton.Text = pom1

                My.Forms.OptionsForm.ChoiceButton2.Visible = True
                My.Forms.OptionsForm.TitleLabel.Visible = True
                My.Forms.OptionsForm.ChoiceButton1.Visible = True
                My.Forms.OptionsForm.HelpLabel.Visible = True
                My.Forms.OptionsForm.ConfirmButton.Visible = True
                My.Forms.OptionsForm.QuitButton.Visible = True

                My.Forms.OptionsForm.ChoicePanel1.Visible = True
                My.Forms.OptionsForm.ChoicePanel2.Visible = True
                My.Forms.OptionsForm.ChoiceButton3.Visible = False

                Cursor.Current = Cursors.Default
                ' The dialog result is read from AppUtilities.LastErrorCode, not from the
                ' DialogResult of ShowDialog, so OptionsForm must set that field before it closes.
                My.Forms.OptionsForm.ShowDialog()

                ' Code 4 cancels, and nothing is written to the database.
                If AppUtilities.LastErrorCode = 4 Then

                    My.Forms.OptionsForm.Close()
                    Exit Sub

                ElseIf AppUtilities.LastErrorCode = 1 Then

                    ' Code 1 sets the marker 1431, runs the parameterless ExportReport overload,
                    ' then resets the code to 0. The code is reset so that a later click does not
                    ' see a leftover value.
                    AppUtilities.LastErrorCode = 1431
                    ExportReport()
                    AppUtilities.LastErrorCode = 0
                    Exit Sub

                ElseIf AppUtilities.LastErrorCode = 2 Then

                    ChiSQR = 1

                ElseIf AppUtilities.LastErrorCode = 3 Then

                    ChiSQR = 2

                End If

            Else

                ' With FileIndex 10 or more, no dialog is shown and the parameterless overload is
                ' used directly, with the same 1431 set-and-reset pattern.
                AppUtilities.LastErrorCode = 1431
                ExportReport()
                AppUtilities.LastErrorCode = 0
                Exit Sub

            End If

            Cursor.Current = Cursors.WaitCursor

            Dim qu As Double()
            ' ReDim gives qu indices 0 to TabIndex. Index 0 is never written. Slots 1 to margin
            ' receive the percentage shares computed below.
            ReDim qu(AppUtilities.TabIndex)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354144532)

            ' The count is reset to 0 first, so a query that supplies no value leaves PerCento at
            ' 0, and every per-group quota below becomes 0.
            AppUtilities.FileSizeBytes = 0
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

            ' This is 25 percent of the count, truncated. For example, 1000 gives 250.
            Dim PerCento As Integer = Int(AppUtilities.FileSizeBytes * 25 / 100)
            ' This key is the same string later passed to BulkCopyValue as the destination for
            ' word1. It is run again before that copy and once more after the file is written.
            wc = EnvironmentProbe.GetString(-354413116)
            AppUtilities.RunConditionalUpdate(wc)

            ' margin, the number of groups processed, is FileIndex. It is below 10 whenever this
            ' point is reached.
            Dim margin As Short = AppUtilities.FileIndex

            AppUtilities.CommandText = EnvironmentProbe.GetString(-354413090) &
                 AppUtilities.HeaderText & EnvironmentProbe.GetString(-354413063) & AppUtilities.HeaderText & EnvironmentProbe.GetString(-354413174) & AppUtilities.HeaderText & EnvironmentProbe.GetString(-354329659) & AppUtilities.HeaderText & EnvironmentProbe.GetString(-354117844)
            TempWord = AppUtilities.FillDataTable(AppUtilities.CommandText)

            Dim summa As Integer = 0
            ' summa totals column 1 over every returned row, but only the first margin rows get a
            ' share. Example: column values 30, 50 and 20 give summa 100 and qu(1..3) = 30, 50 and
            ' 20.
            For _rowIndex = 0 To TempWord.Rows.Count - 1
                summa = summa + TempWord.Rows(_rowIndex).Item(1)
            Next
            For _rowIndex = 1 To margin
                qu(_rowIndex) = TempWord.Rows(_rowIndex - 1).Item(1) / summa * 100
            Next

            wc = EnvironmentProbe.GetString(-354413116)
            AppUtilities.RunConditionalUpdate(wc)

            AppUtilities.CommandText = EnvironmentProbe.GetString(-354413242)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' word1 collects key and value pairs. One pair is added for each cell that meets the
            ' threshold, not one per row.
            word1 = New DataTable
            word1.Columns.Add(EnvironmentProbe.GetString(-354079288))
            word1.Columns.Add(EnvironmentProbe.GetString(-353966340))

            AppUtilities.CommandText = EnvironmentProbe.GetString(-354413303)
            Word3 = AppUtilities.FillDataTable(AppUtilities.CommandText)

            p31 = Word3.Rows.Count
            For _rowIndex = 1 To p31
                For k2 = 1 To margin
                    ' Val turns non-numeric cells into 0, so those cells never pass. A row with
                    ' three passing columns out of 1 to margin contributes three pairs with the
                    ' same key.
                    If Val(Word3.Rows(_rowIndex - 1).Item(k2)) >= 3.84 Then
                        Dim newRow1 As DataRow
                        newRow1 = word1.NewRow
                        newRow1.Item(EnvironmentProbe.GetString(-354079288)) = Word3.Rows(_rowIndex - 1).Item(EnvironmentProbe.GetString(-354079288))
                        newRow1.Item(EnvironmentProbe.GetString(-353966340)) = Val(Word3.Rows(_rowIndex - 1).Item(k2))
                        word1.Rows.Add(newRow1)
                    End If
                Next k2
            Next

            ' The filtered pairs are written in one bulk copy. The next three conditional updates
            ' then run in a fixed order; the first key is the later destination for the word
            ' table.
            AppUtilities.BulkCopyValue(word1, EnvironmentProbe.GetString(-354413116))
            wc = EnvironmentProbe.GetString(-354413251)
            AppUtilities.RunConditionalUpdate(wc)
            wc = EnvironmentProbe.GetString(-354413360)
            AppUtilities.RunConditionalUpdate(wc)
            wc = EnvironmentProbe.GetString(-354413329)
            AppUtilities.RunConditionalUpdate(wc)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354413426) &
                AppUtilities.HeaderText & EnvironmentProbe.GetString(-354413493)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' word holds up to a quota of rows per group, taking the first three columns of each
            ' group query.
            word = New DataTable
            word.Columns.Add(EnvironmentProbe.GetString(-354413470))
            word.Columns.Add(EnvironmentProbe.GetString(-354413451))
            word.Columns.Add(EnvironmentProbe.GetString(-354413448))

            For _rowIndex = 1 To margin
                ' PerCento and the group number are placed directly into the SQL text, along with
                ' HeaderText three times.
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354098434) &
                        PerCento & EnvironmentProbe.GetString(-354413552) &
                        AppUtilities.HeaderText & EnvironmentProbe.GetString(-354412561) &
                        AppUtilities.HeaderText & EnvironmentProbe.GetString(-354412767) &
                        AppUtilities.HeaderText & EnvironmentProbe.GetString(-354412856) &
                        _rowIndex &
                        EnvironmentProbe.GetString(-354412846)
                TempWord = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' The quota is PerCento times the group's share, truncated and capped at the rows
                ' returned. Example: PerCento 250 and qu 40 give 100; if the query returns only 60
                ' rows, count1 is 60 and the loop stays in range.
                If Int(PerCento * qu(_rowIndex) / 100) > TempWord.Rows.Count Then
                    count1 = TempWord.Rows.Count
                Else
                    count1 = Int(PerCento * qu(_rowIndex) / 100)
                End If
                For k3 = 1 To count1
                    Dim newRow3 As DataRow
                    newRow3 = word.NewRow
                    newRow3.Item(EnvironmentProbe.GetString(-354413470)) = TempWord.Rows(k3 - 1).Item(0)
                    newRow3.Item(EnvironmentProbe.GetString(-354413451)) = TempWord.Rows(k3 - 1).Item(1)
                    newRow3.Item(EnvironmentProbe.GetString(-354413448)) = TempWord.Rows(k3 - 1).Item(2)
                    word.Rows.Add(newRow3)
                Next
            Next

            ' The sampled rows are bulk-copied to the table whose key was prepared by the update
            ' at the start of the preceding block.
            AppUtilities.BulkCopyValue(word, EnvironmentProbe.GetString(-354413251))

            ' Five commands run in this fixed order after the bulk copy. Each one reuses the
            ' shared CommandText field.
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354412914)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354413003)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354412108)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354412178)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354412245)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            Call My.Forms.OptionsForm.Close()
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354412463) &
                AppUtilities.HeaderText & EnvironmentProbe.GetString(-354412518)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' The value in Labels(1) chooses which of two queries feeds the report rows. Either
            ' query must return the four columns copied below.
            If AppUtilities.Labels(1) <> EnvironmentProbe.GetString(-354341835) Then
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354411628)
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354411710)
            End If

            Word3 = AppUtilities.FillDataTable(AppUtilities.CommandText)

            ' word is reused as a four-column table that the writing loop reads by position.
            ' Column 1 is the group key and order value, column 3 is the text line, and column 0
            ' selects the marker lines.
            word = New DataTable
            word.Columns.Add(EnvironmentProbe.GetString(-354411719))
            word.Columns.Add(EnvironmentProbe.GetString(-354110238))
            word.Columns.Add(EnvironmentProbe.GetString(-354149802))
            word.Columns.Add(EnvironmentProbe.GetString(-354110175))

            For _rowIndex = 0 To Word3.Rows.Count - 1
                Dim ratio As DataRow
                ratio = word.NewRow
                ratio.Item(EnvironmentProbe.GetString(-354411719)) = Word3.Rows(_rowIndex).Item(EnvironmentProbe.GetString(-354411719))
                ratio.Item(EnvironmentProbe.GetString(-354110238)) = Word3.Rows(_rowIndex).Item(EnvironmentProbe.GetString(-354110238))
                ratio.Item(EnvironmentProbe.GetString(-354149802)) = Word3.Rows(_rowIndex).Item(EnvironmentProbe.GetString(-354149802))
                ratio.Item(EnvironmentProbe.GetString(-354110175)) = Word3.Rows(_rowIndex).Item(EnvironmentProbe.GetString(-354110175))
                word.Rows.Add(ratio)
            Next

            ' path0 is the upper-cased domain name plus a fixed suffix. It serves as the default
            ' file name and is also written into the second header line.
            Dim path0 As String = UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-354411827)
            p32 = Word3.Rows.Count

            Dim xsave As New SaveFileDialog()
            xsave.FileName = path0
            xsave.Filter = EnvironmentProbe.GetString(-354109448)
            xsave.Title = EnvironmentProbe.GetString(-354109545)
            xsave.InitialDirectory = AppUtilities.DataFolderPath

            ' Cancelling, or clearing the name, returns here. That skips the four conditional
            ' updates that otherwise run after the write loop.
            If xsave.ShowDialog() <> DialogResult.OK Or xsave.FileName = String.Empty Then Exit Sub
            iii = xsave.FileName
            ' Any existing file is deleted first. Because the writer below opens in append mode,
            ' the output starts empty.
            AppUtilities.DeleteFileIfExists(iii)

            Using wn As StreamWriter = New StreamWriter(xsave.FileName, True)

                wn.WriteLine(EnvironmentProbe.GetString(-354110589))
                wn.WriteLine(EnvironmentProbe.GetString(-354411802) & path0 & EnvironmentProbe.GetString(-354109521))
                ' These trackers carry state between rows: ind is the previous order value, p1 the
                ' last group key that got a heading, and ind2 records that the previous line ended
                ' with the separator. p1 and wv start equal, so the first row gets a heading
                ' unless its key matches that starting string.
                ind2 = 0
                ind = 0
                p1 = EnvironmentProbe.GetString(-354053509)
                wv = EnvironmentProbe.GetString(-354053509)
                ind1 = 0
                If ChiSQR = 2 Then
                    If margin < 10 Then
                        ' ind1 comes from the last one or two characters of HeaderText, depending
                        ' on margin. Example: a HeaderText ending in 7 gives ind1 = 7, so indices
                        ' 1 to 7 are checked.
                        ind1 = CInt(Val(Strings.Right(AppUtilities.HeaderText, 1)))
                    Else
                        ind1 = CInt(Val(Strings.Right(AppUtilities.HeaderText, 2)))
                    End If
                    wn.WriteLine(EnvironmentProbe.GetString(-354411892))

                    ' Each index is compared with ten numeric strings, and each match writes one
                    ' legend line. Str adds a leading space to non-negative numbers. The last
                    ' comparison uses a different closing string from the other nine.
                    For _rowIndex = 1 To ind1

                        If _rowIndex = CDbl(EnvironmentProbe.GetString(-354041232)) Then
                            wn.WriteLine(EnvironmentProbe.GetString(-354411875) & Str(_rowIndex) & EnvironmentProbe.GetString(-354411936))
                        End If

                        If _rowIndex = CDbl(EnvironmentProbe.GetString(-354041224)) Then
                            wn.WriteLine(EnvironmentProbe.GetString(-354411907) & Str(_rowIndex) & EnvironmentProbe.GetString(-354411936))
                        End If

                        If _rowIndex = CDbl(EnvironmentProbe.GetString(-354041344)) Then
                            wn.WriteLine(EnvironmentProbe.GetString(-354411064) & Str(_rowIndex) & EnvironmentProbe.GetString(-354411936))
                        End If

                        If _rowIndex = CDbl(EnvironmentProbe.GetString(-354411117)) Then
                            wn.WriteLine(EnvironmentProbe.GetString(-354411109) & Str(_rowIndex) & EnvironmentProbe.GetString(-354411936))
                        End If

                        If _rowIndex = CDbl(EnvironmentProbe.GetString(-354411160)) Then
                            wn.WriteLine(EnvironmentProbe.GetString(-354411152) & Str(_rowIndex) & EnvironmentProbe.GetString(-354411936))
                        End If

                        If _rowIndex = CDbl(EnvironmentProbe.GetString(-354411201)) Then
                            wn.WriteLine(EnvironmentProbe.GetString(-354411321) & Str(_rowIndex) & EnvironmentProbe.GetString(-354411936))
                        End If

                        If _rowIndex = CDbl(EnvironmentProbe.GetString(-354411378)) Then
                            wn.WriteLine(EnvironmentProbe.GetString(-354411370) & Str(_rowIndex) & EnvironmentProbe.GetString(-354411936))
                        End If

                        If _rowIndex = CDbl(EnvironmentProbe.GetString(-354411419)) Then
                            wn.WriteLine(EnvironmentProbe.GetString(-354411411) & Str(_rowIndex) & EnvironmentProbe.GetString(-354411936))
                        End If

                        If _rowIndex = CDbl(EnvironmentProbe.GetString(-354411458)) Then
                            wn.WriteLine(EnvironmentProbe.GetString(-354410554) & Str(_rowIndex) & EnvironmentProbe.GetString(-354411936))
                        End If

                        If _rowIndex = CDbl(EnvironmentProbe.GetString(-353991321)) Then
                            wn.WriteLine(EnvironmentProbe.GetString(-354410613) & Str(_rowIndex) & EnvironmentProbe.GetString(-354410650))
                        End If

                    Next
                End If
                wn.WriteLine(EnvironmentProbe.GetString(-354111763))
                For _rowIndex = 1 To p32
                    ' Each row yields wc, the text, and wv, the key. ind1 is reused here as a flag
                    ' that is 1 when the key differs from the last heading's key.
                    wc = word.Rows(_rowIndex - 1).Item(3)
                    wv = word.Rows(_rowIndex - 1).Item(1)
                    If p1 <> wv Then
                        ind1 = 1
                    Else
                        ind1 = 0
                    End If

                    ' count1 is reused as a flag that is 1 when this row's numeric order is
                    ' greater than the previous row's. Val returns 0 for a non-numeric key, so
                    ' such rows never raise it.
                    Dim order As Integer = Val(word.Rows(_rowIndex - 1).Item(1))
                    count1 = 0
                    If order > ind Then
                        count1 = 1
                    End If
                    ind = order
                    ' InStr with Binary comparison is case-sensitive and returns the 1-based
                    ' position of the first separator, or 0 when there is none.
                    Dim point As Integer = InStr(1, wc, EnvironmentProbe.GetString(-354028877), CompareMethod.Binary)
                    If point > 0 And Len(LTrim(Mid(wc, point + 1))) > 0 Then
                        ' If the first non-space character after the separator has a code outside
                        ' A to Z, the text is rebuilt. The result is everything up to and
                        ' including the separator, a fixed inserted string, that character
                        ' upper-cased, and the rest. Leading spaces after the separator are
                        ' dropped. Lower-case letters, digits and punctuation all take this path.
                        Dim ItemPlus = AscW(Mid(LTrim(Mid(wc, point + 1)), 1, 1))
                        If ItemPlus < Asc("A") Or
                        ItemPlus > Asc("Z") Then
                            wc = Strings.Left(wc, point) & EnvironmentProbe.GetString(-354032587) & UCase(Mid(LTrim(Mid(wc, point + 1)), 1, 1)) &
                                 Mid(LTrim(Mid(wc, point + 1)), 2)
                        End If
                    End If
                    ' When the previous line ended with the separator, this line's first non-space
                    ' character is upper-cased and its leading spaces are dropped.
                    If ind2 = 1 Then wc = UCase(Strings.Left(LTrim(wc), 1)) & Mid(LTrim(wc), 2)

                    wn.WriteLine(String.Empty)
                    wn.WriteLine(String.Empty)

                    ' Two extra fixed lines mark a rise in order, except when the new order is 1
                    ' or below.
                    If order > 1 And count1 = 1 Then
                        wn.WriteLine(EnvironmentProbe.GetString(-354110956))
                        wn.WriteLine(EnvironmentProbe.GetString(-354110956))
                    End If

                    AppUtilities.CleanText(wc)

                    ' On a key change, every matching row is fetched and concatenated as prefix,
                    ' value and suffix. ris starts as Nothing and becomes a string on the first
                    ' append. With no rows it stays Nothing, and WriteLine writes just a line
                    ' break.
                    If ind1 = 1 Then

                        ' The group key wv is inserted directly into the SQL text.
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354410632) & wv & EnvironmentProbe.GetString(-354076082)
                        word4 = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        Dim z2 As Integer = word4.Rows.Count
                        Dim ris As String = Nothing

                        For k3 = 1 To z2
                            ris = ris + EnvironmentProbe.GetString(-353922969) + word4.Rows(k3 - 1).Item(EnvironmentProbe.GetString(-354079288)) & EnvironmentProbe.GetString(-354032587)
                        Next k3

                        wn.WriteLine(ris)
                        wn.WriteLine(EnvironmentProbe.GetString(-354110956))
                        wn.WriteLine(EnvironmentProbe.GetString(-354110956))
                        ' The heading is tied to this key, so rows that follow with the same key
                        ' do not repeat it.
                        p1 = wv
                    End If

                    ' This marker depends only on column 0 and is written in every mode.
                    If word.Rows.Item(_rowIndex - 1).Item(0) = EnvironmentProbe.GetString(-354410803) Then
                        wn.WriteLine(EnvironmentProbe.GetString(-354410797))
                    End If

                    ' In mode 1, one marker precedes every row except those with one excluded
                    ' column 0 value. In the other modes, each of ten column 0 values has its own
                    ' marker line, using the same ten strings that drive the legend loop.
                    If ChiSQR = 1 Then
                        If word.Rows.Item(_rowIndex - 1).Item(0) <> EnvironmentProbe.GetString(-354410857) Then
                            wn.WriteLine(EnvironmentProbe.GetString(-354410797))
                        End If
                    Else
                        If word.Rows.Item(_rowIndex - 1).Item(0) = EnvironmentProbe.GetString(-354041232) Then
                            wn.WriteLine(EnvironmentProbe.GetString(-354410797))
                        End If
                        If word.Rows.Item(_rowIndex - 1).Item(0) = EnvironmentProbe.GetString(-354041224) Then
                            wn.WriteLine(EnvironmentProbe.GetString(-354410843))
                        End If
                        If word.Rows.Item(_rowIndex - 1).Item(0) = EnvironmentProbe.GetString(-354041344) Then
                            wn.WriteLine(EnvironmentProbe.GetString(-354410911))
                        End If
                        If word.Rows.Item(_rowIndex - 1).Item(0) = EnvironmentProbe.GetString(-354411117) Then
                            wn.WriteLine(EnvironmentProbe.GetString(-354410971))
                        End If
                        If word.Rows.Item(_rowIndex - 1).Item(0) = EnvironmentProbe.GetString(-354411160) Then
                            wn.WriteLine(EnvironmentProbe.GetString(-354418213))
                        End If
                        If word.Rows.Item(_rowIndex - 1).Item(0) = EnvironmentProbe.GetString(-354411201) Then
                            wn.WriteLine(EnvironmentProbe.GetString(-354418285))
                        End If
                        If word.Rows.Item(_rowIndex - 1).Item(0) = EnvironmentProbe.GetString(-354411378) Then
                            wn.WriteLine(EnvironmentProbe.GetString(-354418357))
                        End If
                        If word.Rows.Item(_rowIndex - 1).Item(0) = EnvironmentProbe.GetString(-354411419) Then
                            wn.WriteLine(EnvironmentProbe.GetString(-354418421))
                        End If
                        If word.Rows.Item(_rowIndex - 1).Item(0) = EnvironmentProbe.GetString(-354411458) Then
                            wn.WriteLine(EnvironmentProbe.GetString(-354418475))
                        End If
                        If word.Rows.Item(_rowIndex - 1).Item(0) = EnvironmentProbe.GetString(-353991321) Then
                            wn.WriteLine(EnvironmentProbe.GetString(-354418549))
                        End If
                    End If

                    wn.WriteLine(wc)

                    ' A trailing fixed line follows each row except those with the same excluded
                    ' column 0 value used in mode 1.
                    If word.Rows.Item(_rowIndex - 1).Item(0) <> EnvironmentProbe.GetString(-354410857) Then
                        wn.WriteLine(EnvironmentProbe.GetString(-354418601))
                    End If

                    ' A line ending with the separator sets ind2 for the next row and gets an
                    ' extra line after it.
                    If Strings.Right(wc, 1) = EnvironmentProbe.GetString(-354028877) Then
                        ind2 = 1
                        wn.WriteLine(EnvironmentProbe.GetString(-354110956))
                    Else
                        ind2 = 0

                    End If

                Next

                ' These are the four keys used during setup, run again in a different order once
                ' the rows are written. They run inside the Using block, before the file is
                ' closed.
                wc = EnvironmentProbe.GetString(-354413116)
                AppUtilities.RunConditionalUpdate(wc)

                wc = EnvironmentProbe.GetString(-354413329)
                AppUtilities.RunConditionalUpdate(wc)

                wc = EnvironmentProbe.GetString(-354413360)
                AppUtilities.RunConditionalUpdate(wc)

                wc = EnvironmentProbe.GetString(-354413251)
                AppUtilities.RunConditionalUpdate(wc)

                Cursor.Current = Cursors.Default

                Call My.Forms.OptionsForm.Close()

                Cursor.Current = Cursors.Default

            End Using

            ' The path is passed to Process.Start only after the Using block has flushed and
            ' closed the writer, so the file is complete when it is opened.
            Process.Start(xsave.FileName)

        End If

    End Sub

    ''' <summary>
    ''' Handles the hue button. It chooses between two topic strings by the same IsDirty flag that
    ''' ExportReport checks, and shows the wait cursor only while OpenTopic runs.
    ''' </summary>
    Private Sub ToggleMode(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hue.Click
        Cursor.Current = Cursors.WaitCursor
        Statistics.OpenTopic(If(AppUtilities.IsDirty, EnvironmentProbe.GetString(-354418581), EnvironmentProbe.GetString(-354418587)))
        Cursor.Current = Cursors.Default
    End Sub

#End Region

End Class
