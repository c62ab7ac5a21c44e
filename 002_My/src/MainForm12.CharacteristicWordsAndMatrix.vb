Imports System.IO

Partial Friend NotInheritable Class MainForm12
    Inherits Form

#Region "  Temporary variables "
#Region "  Check ListView "

    ''' <summary>
    ''' Handles a check change in ListView1 in one of two modes, chosen by
    ''' AppUtilities.IsCompressed. The whole handler runs only while AppUtilities.IsTrialMode is
    ''' True. WinForms raises ItemCheck before the new state is applied, so checkedItem.Checked
    ''' still holds the old state throughout. True means the user is unchecking the item, and False
    ''' means the user is checking it.
    ''' </summary>
    Private Sub OnItemCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs) Handles ListView1.ItemCheck
        If AppUtilities.IsTrialMode = False Then Exit Sub
        Dim checkedItem As ListViewItem = GetListView1().Items(e.Index)

        If AppUtilities.IsCompressed = False Then
            ' In the non-compressed mode nothing happens unless RadioButton3 or RadioButton5 is
            ' selected.
            If (GetRadioButton3().Checked = True OrElse GetRadioButton5().Checked = True) = False Then
                Exit Sub ' << ===========
            End If
            Dim index As Integer = 0
            Dim count As Integer = 0
            ' count starts from the number in the item's second column and gains one for every
            ' item currently checked. For example, a value of 2 with one checked item gives 3.
            count = CInt(checkedItem.SubItems(1).Text)

            For Each listItem As ListViewItem In GetListView1().Items
                If GetListView1().Items(index).Checked = True Then count += 1
                index += 1
            Next
            ' A total below 5 runs step 5 and sets the item checked, with no database work. The
            ' example above, with 3, takes this path.
            If count < 5 Then
                RunStep(5)
                checkedItem.Checked = True
                Exit Sub
            End If

            ' The count query is built from the upper-cased ComboBox4 text and the upper-cased
            ' item text. FileSizeBytes is zeroed before CountRows fills it with this query's row
            ' count.
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353564248) & UCase(GetComboBox4().Text) & EnvironmentProbe.GetString(-353564364) & UCase(checkedItem.Text) & EnvironmentProbe.GetString(-354029258)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

            If checkedItem.Checked = False And AppUtilities.FileSizeBytes < 1 Then
                Dim occurrences As Integer = CInt(checkedItem.SubItems(1).Text)
                ' The item is being checked (old state False) and no matching rows exist. The word
                ' is written with a statement that also carries its occurrence count from the
                ' second column.
                AppUtilities.CommandText = EnvironmentProbe.GetString(-353564452) & GetComboBox4().Text & EnvironmentProbe.GetString(-353551072) & checkedItem.Text & EnvironmentProbe.GetString(-353990209) & CStr(occurrences) & EnvironmentProbe.GetString(-354033111)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If

            If checkedItem.Checked = True And AppUtilities.FileSizeBytes > 0 Then
                ' The item is being unchecked while matching rows exist, so the user is asked to
                ' confirm. All four FileTypeCode cases show the same prompt. For any other code no
                ' prompt appears, and _dialogResult keeps its previous value.
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        _dialogResult = MsgBox(EnvironmentProbe.GetString(-353564533) & UCase(checkedItem.Text) & EnvironmentProbe.GetString(-353564517) & UCase(GetComboBox4().Text) & EnvironmentProbe.GetString(-353564491), vbQuestion + vbYesNo)
                    Case 2
                        _dialogResult = MsgBox(EnvironmentProbe.GetString(-353564533) & UCase(checkedItem.Text) & EnvironmentProbe.GetString(-353564517) & UCase(GetComboBox4().Text) & EnvironmentProbe.GetString(-353564491), vbQuestion + vbYesNo)
                    Case 3
                        _dialogResult = MsgBox(EnvironmentProbe.GetString(-353564533) & UCase(checkedItem.Text) & EnvironmentProbe.GetString(-353564517) & UCase(GetComboBox4().Text) & EnvironmentProbe.GetString(-353564491), vbQuestion + vbYesNo)
                    Case 4
                        _dialogResult = MsgBox(EnvironmentProbe.GetString(-353564533) & UCase(checkedItem.Text) & EnvironmentProbe.GetString(-353564517) & UCase(GetComboBox4().Text) & EnvironmentProbe.GetString(-353564491), vbQuestion + vbYesNo)
                End Select
                ' No reloads the list through LoadListItems and stops.
                If _dialogResult = vbNo Then
                    LoadListItems()
                    Exit Sub
                Else
                    ' Yes runs a statement built like the count query, from the same upper-cased
                    ' texts. It then refreshes through LoadGridData, called as if Button25 had
                    ' been clicked.
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353564481) & UCase(GetComboBox4().Text) & EnvironmentProbe.GetString(-353564364) & UCase(checkedItem.Text) & EnvironmentProbe.GetString(-354029258)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    LoadGridData(GetButton25(), New EventArgs())
                End If
            Else
                ' Every other combination gets a different yes/no prompt: an item being checked
                ' whose rows already exist, or one being unchecked with none. Yes refreshes
                ' through LoadGridData, and No reloads the list.
                _dialogResult = MsgBox(EnvironmentProbe.GetString(-353564666) & UCase(checkedItem.Text) & EnvironmentProbe.GetString(-353564649) & UCase(GetComboBox4().Text) & EnvironmentProbe.GetString(-353564491), vbQuestion + vbYesNo)
                If _dialogResult = vbYes Then
                    LoadGridData(GetButton25(), New EventArgs())
                Else
                    LoadListItems()
                End If
            End If
            ' The non-compressed mode always ends here, so the analysis below runs only in
            ' compressed mode.
            Exit Sub
        Else
            ' In compressed mode the analysis runs only when ComboBox2 shows the upper-cased
            ' Messages(1380). Otherwise the user is told, and the item is unchecked again.
            If GetComboBox2().Text <> UCase(AppUtilities.Messages(1380)) Then
                MsgBox(UCase(AppUtilities.Messages(1508)) & EnvironmentProbe.GetString(-354064331) & UCase(AppUtilities.Messages(1292)) & EnvironmentProbe.GetString(-354037057) & AppUtilities.Messages(788), vbOKOnly)

                checkedItem.Checked = False
                Exit Sub
            End If
        End If

        Cursor.Current = Cursors.WaitCursor

        ' The result list and the document box are emptied before the run, so results from a
        ' previous word are not shown while it works.
        GetResultList().Items.Clear()
        GetResultList().Refresh()
        GetDocumentTextBox().Text = String.Empty

        Dim word As String = checkedItem.Text
        ' Labels(9) keeps the chosen word for the rest of the run. Later queries, messages and the
        ' first result-list entry read it from there.
        AppUtilities.Labels(9) = word
        GetResultList().Enabled = True
        GetResultList().Items.Clear()
        GetResultList().Refresh()
        '
        Dim position As Integer = 0
        ' Only one word may stay checked, so every other checked item is unchecked here. Each
        ' uncheck raises ItemCheck again. Holding IsTrialMode False makes those nested calls leave
        ' at the guard at the top instead of re-entering the analysis. The flag is set back to
        ' True right after the loop.
        AppUtilities.IsTrialMode = False
        For Each listItem As ListViewItem In GetListView1().Items

            If GetListView1().Items(position).Checked = True And GetListView1().Items(position).Text <> word Then
                GetListView1().Items(position).Checked = False
            End If
            position += 1
        Next
        AppUtilities.IsTrialMode = True

        GetSummaryBox().Visible = False

        ' Old state True means the word is being unchecked. Only the three RunConditionalUpdate
        ' calls run, and the analysis is skipped.
        If checkedItem.Checked = True Then
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067562))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353564633))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354196368))

        Else

            Cursor.Current = Cursors.WaitCursor

            ' The word is being checked, so the full analysis runs. The steps share
            ' AppUtilities.CommandText and FileSizeBytes, and each step overwrites them before
            ' reading. A step must therefore set both itself and cannot rely on an earlier step's
            ' values.
            Dim selectedWord As String = AppUtilities.Labels(9)
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067562))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353564633))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354196368))

            ' When Labels(1) equals the fixed text, the statements are built from Labels(2),
            ' Labels(3) and the word. Otherwise a fixed text plus the word is used. In both forms
            ' ColumnMode 1 selects one follow-up statement, and any other value selects the other.
            If AppUtilities.Labels(1) = EnvironmentProbe.GetString(-353564619) Then
                AppUtilities.CommandText = EnvironmentProbe.GetString(-353563707) & AppUtilities.Labels(2) & EnvironmentProbe.GetString(-353563759) & AppUtilities.Labels(2) & EnvironmentProbe.GetString(-353965080) & AppUtilities.Labels(3) & EnvironmentProbe.GetString(-353563921) & AppUtilities.Labels(2) & EnvironmentProbe.GetString(-353564095) & selectedWord & EnvironmentProbe.GetString(-354029258)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                If AppUtilities.ColumnMode = 1 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353564054) & AppUtilities.Labels(2) & EnvironmentProbe.GetString(-353963267) & AppUtilities.Labels(3) & EnvironmentProbe.GetString(-353563351)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353564054) & AppUtilities.Labels(2) & EnvironmentProbe.GetString(-353963267) & AppUtilities.Labels(3) & EnvironmentProbe.GetString(-353563477)
                End If
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetString(-353563595) & selectedWord & EnvironmentProbe.GetString(-354029258)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                If AppUtilities.ColumnMode = 1 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353562859)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353563113)
                End If
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If

            AppUtilities.CommandText = EnvironmentProbe.GetString(-353570542)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            Dim rowCount As Integer = 0
            ' If the row count for the word is 0, an extra statement carrying the word runs. When
            ' rows exist it is skipped.
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353570656) & selectedWord & EnvironmentProbe.GetString(-354029258)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            rowCount = CInt(AppUtilities.FileSizeBytes)
            If rowCount = 0 Then
                AppUtilities.CommandText = EnvironmentProbe.GetString(-353570720) & selectedWord & EnvironmentProbe.GetString(-354029258)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If

            AppUtilities.CommandText = EnvironmentProbe.GetString(-353569811)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            AppUtilities.CommandText = EnvironmentProbe.GetString(-353569885)
            AppUtilities.FileSizeBytes = 0
            ' TryExecuteScalarInt leaves a single number in FileSizeBytes. That number is appended
            ' as plain digits to the next statement: 12 gives the fixed text followed by "12".
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            rowCount = CInt(AppUtilities.FileSizeBytes)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353569970) & CStr(rowCount) & ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353569930))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353570039))

            ' The same Labels(1) test picks either a statement built from Labels(2) and Labels(3)
            ' or a fixed one.
            If AppUtilities.Labels(1) = EnvironmentProbe.GetString(-353564619) Then
                AppUtilities.CommandText = EnvironmentProbe.GetString(-353570004) & AppUtilities.Labels(2) & EnvironmentProbe.GetString(-353965080) & AppUtilities.Labels(3) & EnvironmentProbe.GetString(-353569322)
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetString(-353569379)
            End If
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            AppUtilities.CommandText = EnvironmentProbe.GetString(-353569611)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            '
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353568831)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353569930))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353570039))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353568921))
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353568905)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

            ' No rows from this count ends the run. The cursor is restored, a message names the
            ' upper-cased word, the result list is cleared and ResetView is called as if Button26
            ' had been clicked.
            If AppUtilities.FileSizeBytes < 1 Then
                Cursor.Current = Cursors.Default
                MsgBox(AppUtilities.Messages(739) & EnvironmentProbe.GetString(-354037057) & AppUtilities.Messages(282) & UCase(AppUtilities.Labels(9)) & EnvironmentProbe.GetString(-354086098) & AppUtilities.Messages(914), vbOKOnly)
                GetResultList().Items.Clear()
                ResetView(GetButton26(), New EventArgs())
                Exit Sub
            End If

            Dim valueCount As Integer
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354192692)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

            valueCount = CInt(AppUtilities.FileSizeBytes)
            ' VB array bounds are inclusive, so chiValues has valueCount + 1 elements: a count of
            ' 40 gives indices 0 to 40. ComputeChiSquare receives the array.
            Dim chiValues(valueCount) As Double
            ComputeChiSquare(chiValues)
            ' The upper-cased word is always the first result-list entry, ahead of the rows taken
            ' from wordTable.
            GetResultList().Items.Add(UCase(AppUtilities.Labels(9)))
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353569079)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            AppUtilities.CommandText = EnvironmentProbe.GetString(-353569165) & AppUtilities.Labels(9) & EnvironmentProbe.GetString(-353568315)
            Dim wordTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            '
            If wordTable.Rows.Count < 1 Then
                ' An empty wordTable is handled exactly like the empty count above: message,
                ' cleared list, ResetView, exit.
                Cursor.Current = Cursors.Default
                MsgBox(AppUtilities.Messages(739) & EnvironmentProbe.GetString(-354037057) & AppUtilities.Messages(282) & UCase(AppUtilities.Labels(9)) & EnvironmentProbe.GetString(-354086098) & AppUtilities.Messages(914), vbOKOnly)
                GetResultList().Items.Clear()
                ResetView(GetButton26(), New EventArgs())
                Exit Sub
            End If


            Dim dr As DataRow
            ' Each wordTable row adds the value of one named column to the result list, in the
            ' order the table returns the rows.
            For index As Int32 = 0 To wordTable.Rows.Count - 1
                GetResultList().Items.Add(wordTable.Rows(index).Item(EnvironmentProbe.GetString(-354079288)))
            Next index

            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067562))

            AppUtilities.CommandText = EnvironmentProbe.GetString(-353568276)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353568921))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353564633))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354196368))

            AppUtilities.CommandText = EnvironmentProbe.GetString(-353568421)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353551609)

            Dim documentTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            Dim rowIndex As Integer
            ' Only the first row whose named column equals the word gets 1 in a second column,
            ' with UCase applied to both sides before comparing. Exit For stops there, so equal
            ' rows further down stay unmarked.
            For rowIndex = 0 To documentTable.Rows.Count - 1
                dr = documentTable.Rows(rowIndex)
                If UCase(dr(EnvironmentProbe.GetString(-354079288))) = UCase(selectedWord) Then
                    documentTable.Rows(rowIndex).Item(EnvironmentProbe.GetString(-353568509)) = 1
                    Exit For
                End If
            Next

            AppUtilities.CommandText = EnvironmentProbe.GetString(-354191926)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' The marked table is written by BulkCopyValue under the same name passed to the first
            ' RunConditionalUpdate of this run.
            AppUtilities.BulkCopyValue(documentTable, EnvironmentProbe.GetString(-354067562))

            ' Only a completed run shows the summary box with Messages(163) and enables Button26
            ' and Button8. The early exits above leave these controls as they were.
            GetSummaryBox().Visible = True
            Cursor.Current = Cursors.Default

            GetSummaryBox().Text = AppUtilities.Messages(163)
            GetButton26().Enabled = True
            GetButton8().Enabled = True

            AppUtilities.IsTrialMode = True
        End If
    End Sub

#End Region
#End Region

    ''' <summary>
    ''' Writes ListView1 as delimited text: one caption line, then one line per item. Nothing
    ''' happens unless the list is visible, enabled and has at least one item.
    ''' </summary>
    Private Sub SaveCharacteristicWords(ByVal sender As Object, ByVal e As EventArgs) Handles Button5.Click
        If GetListView1().Visible = False Then Exit Sub
        If GetListView1().Enabled = False Then Exit Sub
        If GetListView1().Items.Count < 1 Then Exit Sub

        Dim columnIndex As Integer
        Dim baseName As String

        Dim Separator As String = Nothing


        ' DelimiterKind 0, 1 and 2 each pick a separator. Any other value falls back to the
        ' separator used for 0.
        If AppUtilities.DelimiterKind = 0 Then
            Separator = EnvironmentProbe.GetString(-354084397)
        ElseIf AppUtilities.DelimiterKind = 1 Then
            Separator = EnvironmentProbe.GetString(-354028885)
        ElseIf AppUtilities.DelimiterKind = 2 Then
            Separator = EnvironmentProbe.GetString(-354029541)
        Else
            Separator = EnvironmentProbe.GetString(-354084397)
        End If

        ' When Label7 reads the two upper-cased messages joined by a fixed text, the trimmed
        ' ComboBox4 text is added to a fixed base name. Otherwise another fixed base is used. A
        ' fixed suffix follows in both cases.
        If GetLabel7().Text = UCase(AppUtilities.Messages(1520)) & EnvironmentProbe.GetString(-354029097) & UCase(AppUtilities.Messages(1427)) Then
            baseName = EnvironmentProbe.GetString(-353568496) & Trim(GetComboBox4().Text)
        Else
            baseName = EnvironmentProbe.GetString(-353568467)
        End If

        Dim DefaultName As String = baseName & EnvironmentProbe.GetString(-354084436)

        Dim SaveFileDialog1 As New SaveFileDialog
        SaveFileDialog1.FileName = DefaultName
        SaveFileDialog1.Filter = EnvironmentProbe.GetString(-354084530)
        SaveFileDialog1.Title = EnvironmentProbe.GetString(-354084517)


        ' Cancelling the dialog, or confirming with an empty name, writes nothing.
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK OrElse SaveFileDialog1.FileName = String.Empty Then Exit Sub

        ' The StreamWriter below opens in append mode, so the old file is deleted first. Without
        ' this, a new export would be appended after an earlier one.
        AppUtilities.DeleteFileIfExists(SaveFileDialog1.FileName)

        Using outputFile As New StreamWriter(SaveFileDialog1.FileName, True, System.Text.Encoding.UTF8)
            ' ........ column caption -------------------------------

            Dim line As String = Nothing
            ' Every caption, the last one included, is followed by the separator, so each line
            ' ends with one. Captions A and B with separator S give "ASBS".
            For columnIndex = 0 To GetListView1().Columns.Count - 1
                line = line & GetListView1().Columns(columnIndex).Text & Separator
            Next
            ' ........ write line ------------------------------------
            outputFile.WriteLine(line)
            '
            line = Nothing
            ' Cells are read by column position, so every item needs at least as many subitems as
            ' the list has columns. line is reset to Nothing after each write, so rows do not run
            ' together.
            For rowIndex As Integer = 0 To GetListView1().Items.Count - 1
                For columnIndex = 0 To GetListView1().Columns.Count - 1
                    line = line & GetListView1().Items(rowIndex).SubItems(columnIndex).Text & Separator
                Next
                outputFile.WriteLine(line)
                line = Nothing
            Next rowIndex
        End Using
    End Sub

    Private Sub OnCreateMatrixClick(ByVal sender As Object, ByVal e As EventArgs) Handles Button15.Click
        ' Button15 only forwards to CreateMatrix, where all the work is done.
        CreateMatrix()
    End Sub

    ''' <summary>
    ''' Builds a profile matrix from a query result, stores it through BulkCopyValue and exports a
    ''' three-column text file. It needs the table named in the first check to exist, and otherwise
    ''' stops with a message. At its normal end it runs RunConditionalUpdate with two texts used
    ''' earlier in the method.
    ''' </summary>
    Private Sub CreateMatrix()
        If AppUtilities.TableExists(EnvironmentProbe.GetString(-354067577)) = False Then
            MsgBox(EnvironmentProbe.GetString(-353568454))
            Exit Sub
        End If
        '
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068779))

        AppUtilities.CommandText = EnvironmentProbe.GetString(-353553223)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        '
        Dim columnValues As String = String.Empty
        ' The source table is filled from FooterText as LoadColumnValues leaves it, so the two
        ' calls keep this order. columnValues is not read afterwards.
        AppUtilities.LoadColumnValues(AppUtilities.FooterText, columnValues)
        Dim sourceTable As DataTable = AppUtilities.FillDataTable(AppUtilities.FooterText)
        ' Column 0 holds the row label. Every null cell in the other columns becomes 0, so the
        ' sums and conversions below never meet DBNull.
        For index As Int32 = 0 To sourceTable.Rows.Count - 1
            For j As Int32 = 1 To sourceTable.Columns.Count - 1
                If IsDBNull(sourceTable.Rows(index).Item(j)) = True Then
                    sourceTable.Rows(index).Item(j) = 0
                End If
            Next
        Next
        ' Sorting goes through a DataView, and ToTable copies the sorted rows into a new table
        ' that is used from here on.
        Dim sortedView As DataView = New DataView(sourceTable)
        sortedView.Sort = EnvironmentProbe.GetString(-354153106)
        Dim sortedTable As DataTable = sortedView.ToTable
        Dim rowCount As Long = sortedTable.Rows.Count
        Dim columnCount As Long = sortedTable.Columns.Count - 1

        ' More than 10000 rows stops the run with a warning, after the same RunConditionalUpdate
        ' call used at the start.
        If rowCount > 10000 Then
            MsgBox(EnvironmentProbe.GetString(-353568548), vbExclamation + vbOKOnly, EnvironmentProbe.GetString(-354033533))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068779))
            Cursor.Current = Cursors.Default
            Exit Sub

        End If
        '
        Dim totals(CInt(Math.Max(250, columnCount))) As Integer
        ' totals has max(250, columnCount) + 1 slots. myArray is used 1-based in both dimensions:
        ' value column j of sorted row index goes to myArray(j, index + 1), so row 0 and column 0
        ' are never filled. With 3 rows and 2 value columns, myArray is (2, 3), and the first
        ' row's first value lands in (1, 1).
        Dim myArray(columnCount, rowCount) As Single
        For index As Int32 = 0 To sortedTable.Rows.Count - 1
            For j As Int32 = 1 To sortedTable.Columns.Count - 1
                ' totals(j) sums column j over all rows. Values are narrowed to Single only when
                ' they are stored in myArray.
                totals(j) += sortedTable.Rows(index)(j)
                myArray(j, index + 1) = CSng(sortedTable.Rows(index)(j))
            Next
        Next
        '   
        Dim useProfiles As Boolean = True
        AppUtilities.LastErrorCode = 1911

        ' ComputeProfiles receives the column sums, the matrix and its row and column counts.
        ' profileTable is filled from myArray after this call, so whatever ComputeProfiles leaves
        ' in myArray is what gets stored.
        Statistics.ComputeProfiles(totals, myArray, rowCount, CInt(columnCount), useProfiles)

        ' ------------------------------------
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353957533))

        Dim profileTable As DataTable = New DataTable
        Dim labelCount As Integer
        AppUtilities.CommandText = EnvironmentProbe.GetString(-353568519)
        Dim labelTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        labelCount = labelTable.Rows.Count
        Dim labels(labelCount) As String
        ' labels is filled 1-based from labelTable, so index 1 holds row 0.
        For index As Int32 = 1 To labelCount
            labels(index) = CStr(labelTable.Rows(index - 1).Item(0))
        Next
        ' ...............
        '  Column Type
        AppUtilities.CommandText = EnvironmentProbe.GetString(-353965598)
        Dim resultCount As Integer

        profileTable.Columns.Add(EnvironmentProbe.GetString(-354121106))
        ' The statement text grows by one piece per label. Every label except the last gets one
        ' suffix, and the last gets another: with labels A, B and C, A and B take the first suffix
        ' and C the second. Each label also becomes a profileTable column, of the type named by
        ' the fixed string.
        For CurrentRow = 0 To labelTable.Rows.Count - 2
            ' Labels for Rows(values)
            AppUtilities.CommandText = AppUtilities.CommandText & EnvironmentProbe.GetString(-354077902) & labelTable.Rows(CurrentRow).Item(0) & EnvironmentProbe.GetString(-354121043)
            profileTable.Columns.Add(CStr(labelTable.Rows(CurrentRow).Item(0)), Type.GetType(EnvironmentProbe.GetString(-354075104)))
        Next CurrentRow
        ' Labels for Columns(docs)
        CurrentRow = labelTable.Rows.Count - 1
        AppUtilities.CommandText = AppUtilities.CommandText & EnvironmentProbe.GetString(-354077902) & labelTable.Rows(CurrentRow).Item(0) & EnvironmentProbe.GetString(-354121027)
        profileTable.Columns.Add(CStr(labelTable.Rows(CurrentRow).Item(0)), Type.GetType(EnvironmentProbe.GetString(-354075104)))
        ' ..................
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' Button11 and CorpusButton become usable once this statement has run.
        GetButton11().Enabled = True
        GetCorpusButton().Enabled = True

        Dim colIndex As Integer
        ' Each output row copies the label from column 0. It then fills every value column from
        ' myArray by the sorted table's column name, so profileTable must have a column with each
        ' of those names.
        For index As Int32 = 0 To sortedTable.Rows.Count - 1
            Dim Row1 As DataRow = profileTable.NewRow
            Row1(EnvironmentProbe.GetString(-354121106)) = sortedTable.Rows(index).Item(0)
            For col As Integer = 1 To sortedTable.Columns.Count - 1
                colIndex = col
                Row1(sortedTable.Columns(colIndex).ColumnName.ToString()) = myArray(colIndex, index + 1)
            Next
            profileTable.Rows.Add(Row1)
        Next

        ' profileTable is written under the name that was passed to RunConditionalUpdate before
        ' the labels were read.
        AppUtilities.BulkCopyValue(profileTable, EnvironmentProbe.GetString(-353957533))
        '
        ' .,,,, save as? txt .........
        Dim SaveFileDialog1 As New SaveFileDialog

        SaveFileDialog1.FileName = EnvironmentProbe.GetString(-353568584)
        SaveFileDialog1.Filter = EnvironmentProbe.GetString(-353568682)
        SaveFileDialog1.Title = EnvironmentProbe.GetString(-354135860)
        SaveFileDialog1.InitialDirectory = AppUtilities.DataFolderPath

        ' Cancelling returns here, before the two RunConditionalUpdate calls at the end of the
        ' method.
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK OrElse SaveFileDialog1.FileName = String.Empty Then Exit Sub

        Try
            ' The file is deleted first because the writer appends, as in SaveCharacteristicWords.
            AppUtilities.DeleteFileIfExists(SaveFileDialog1.FileName)

            Using outputFile As New StreamWriter(SaveFileDialog1.FileName, True, System.Text.Encoding.UTF8)
                AppUtilities.CommandText = EnvironmentProbe.GetString(-353568647)
                Dim resultTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                resultCount = resultTable.Rows.Count

                If resultCount > 0 Then

                    Dim line As String
                    For rowIndex As Int32 = 0 To resultCount - 1
                        line = Nothing
                        ' Each line holds the first two columns, trimmed and upper-cased, then the
                        ' third as text, all joined by one fixed separator. Str puts a leading
                        ' space before non-negative numbers and Trim removes it, so 5 becomes "5".
                        line = Trim(UCase(resultTable.Rows(rowIndex).Item(0))) & EnvironmentProbe.GetString(-354084397) & Trim(UCase(resultTable.Rows(rowIndex).Item(1))) & EnvironmentProbe.GetString(-354084397) & Trim(Str(resultTable.Rows(rowIndex).Item(2)))
                        outputFile.WriteLine(line)
                    Next
                End If

                ' << ================
                FileClose(1)
                '
            End Using
            MessageBox.Show(AppUtilities.Messages(1709))

        Catch ex As Exception
            ' An exception from deleting, querying or writing is shown as a message, and the
            ' method still goes on to the cleanup below.
            MessageBox.Show(ex.Message)
        End Try
        '
        ' ......................
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353957533))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068779))
        '
    End Sub

    Private Sub OnTotalWordClick(ByVal sender As Object, ByVal e As EventArgs) Handles CorpusButton.Click
        ' Runs ComputeTotalWords with LeftMargin set to 99, then sets LeftMargin to 0. It also
        ' restores the ColumnCount saved before the call, so a change that call makes to
        ' ColumnCount does not remain.
        AppUtilities.RetryCount = AppUtilities.RetryCount
        Dim savedColumnCount As Short = AppUtilities.ColumnCount
        AppUtilities.LeftMargin = 99
        Statistics.ComputeTotalWords()

        AppUtilities.LeftMargin = 0
        AppUtilities.ColumnCount = savedColumnCount
    End Sub
End Class
