' Runs one step of a database-backed processing sequence when StepButton is clicked, with a
' separate path for each value of AppUtilities.IsDirty. Each path first decides whether a prior
' result table is usable, then either shows NetDrawForm modally for choices or asks with a message
' box, and records the outcome in AppUtilities.LastErrorCode. A Select Case on that code then
' builds tables (1), rebuilds through BuildDataTables and exits (2), or runs a list of
' RunConditionalUpdate calls (3). A long fixed sequence of RunConditionalUpdate calls follows.
' AppUtilities holds the shared state: command text, counts, indexes and messages.
Partial Friend NotInheritable Class ChartForm2
    Inherits Form

    Private Sub ProcessNextStep(ByVal sender As Object, ByVal e As EventArgs) Handles StepButton.Click

        ' BatchIndex is reset on every click, whichever branch runs afterwards.
        AppUtilities.BatchIndex = 0

        Dim tableName As String
        Dim answer As Int16
        Dim hasTable As Int16
        Dim rowCount As Integer
        Dim indexTable As DataTable
        Dim found As Int16
        Dim columnIndex As Integer
        Dim suffix As String
        Dim termsTable, suffixTable As DataTable
        Dim firstCaption As String

        ' This pre-check runs only when IsDirty is False. If the named table exists but lacks the
        ' named column, that table name is passed to RunConditionalUpdate before the main work
        ' starts.
        If Not AppUtilities.IsDirty Then

            tableName = EnvironmentProbe.GetString(-354131812)
            If AppUtilities.TableExists(tableName) Then
                ' Both arguments come from EnvironmentProbe.GetString. The first is the same table
                ' name just tested, so only a table that exists but lacks the column reaches
                ' RunConditionalUpdate.
                If Not AppUtilities.ColumnExists(EnvironmentProbe.GetString(-354131812), EnvironmentProbe.GetString(-354079288)) Then
                    tableName = EnvironmentProbe.GetString(-354131812)
                    AppUtilities.RunConditionalUpdate(tableName)
                End If
            End If
        End If

        ' IsDirty is tested again here because the block above does not change it. False takes
        ' this path, and True takes the Else path further down, which shows the dialog for a
        ' different message and uses different names.
        If Not AppUtilities.IsDirty Then

            ' hasTable ends as 1 only when the table named by _filePaths(1) exists and the row
            ' count below is at most 1. Any other case leaves 0, which sends logged-in users to
            ' the NetDrawForm dialog.
            hasTable = 0

            If AppUtilities.TableExists(_filePaths(1)) Then hasTable = 1

            If hasTable = 1 Then
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354388513)
                ' Only the first column's caption of the fetched table is used. It selects which
                ' of two count commands is run.
                With AppUtilities.FillDataTable(AppUtilities.CommandText)
                    firstCaption = .Columns(0).Caption
                    If firstCaption = EnvironmentProbe.GetString(-354028210) Then
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354418567)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354417702)
                    End If
                    ' FileSizeBytes is cleared and then passed to CountRows. The count is read
                    ' back from FileSizeBytes afterwards. For example, a count of 2 clears
                    ' hasTable to 0, while 0 or 1 keeps it at 1.
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    rowCount = CInt(AppUtilities.FileSizeBytes)
                    If rowCount > 1 Then hasTable = 0
                End With
            End If

            ' With FileIndex at 0 or 1 the step does no database work. It sets FileIndex to 0,
            ' calls LoadTexts and jumps to the end label, which skips the final Close and the 2222
            ' code. Every later use of FileIndex in this branch therefore sees at least 2.
            If AppUtilities.FileIndex <= 1 Then
                AppUtilities.FileIndex = 0
                LoadTexts()
                GoTo 0
            End If

            ' Users who are not logged in skip both the dialog and the question, and go straight
            ' to the build case (LastErrorCode 1).
            If AppUtilities.IsLoggedIn Then
                If hasTable = 0 Then
                    Dim newLabel As String = UCase(AppUtilities.Messages(1625))
                    ' The shared default NetDrawForm instance is closed before it is relabelled
                    ' and shown modally. The same instance is reused for the progress display
                    ' afterwards.
                    My.Forms.NetDrawForm.Close()
                    My.Forms.NetDrawForm.Text = AppUtilities.Messages(1053)
                    ' The primary button caption joins message 119, a fixed fragment, message 1625
                    ' upper-cased through UCase, and a closing fragment.
                    My.Forms.NetDrawForm.PrimaryButton.Text = AppUtilities.Messages(119) & EnvironmentProbe.GetString(-354044420) & newLabel & EnvironmentProbe.GetString(-354033111)
                    My.Forms.NetDrawForm.SecondaryButton.Text = AppUtilities.Messages(117)

                    ' The two arms set the same captions and visibility. They differ only in
                    ' whether DatabaseFiltersOption is enabled: it is disabled when EndIndex is
                    ' 1414 and enabled otherwise.
                    If AppUtilities.EndIndex = 1414 Then

                        My.Forms.NetDrawForm.RenameContextOption.Text = AppUtilities.Messages(112)
                        My.Forms.NetDrawForm.LexicalMaskOption.Text = AppUtilities.Messages(907)
                        My.Forms.NetDrawForm.DatabaseFiltersOption.Text = AppUtilities.Messages(878)
                        My.Forms.NetDrawForm.GoButton.Text = UCase(AppUtilities.Messages(439))

                        My.Forms.NetDrawForm.RenameContextOption.Visible = True
                        My.Forms.NetDrawForm.PrimaryButton.Visible = True
                        My.Forms.NetDrawForm.SecondaryButton.Visible = True
                        My.Forms.NetDrawForm.LexicalMaskOption.Visible = True
                        My.Forms.NetDrawForm.DatabaseFiltersOption.Visible = True
                        My.Forms.NetDrawForm.DatabaseFiltersOption.Enabled = False
                        My.Forms.NetDrawForm.GoButton.Visible = True
                    Else
                        My.Forms.NetDrawForm.RenameContextOption.Text = AppUtilities.Messages(112)
                        My.Forms.NetDrawForm.LexicalMaskOption.Text = AppUtilities.Messages(907)
                        My.Forms.NetDrawForm.DatabaseFiltersOption.Text = AppUtilities.Messages(878)
                        My.Forms.NetDrawForm.GoButton.Text = UCase(AppUtilities.Messages(439))

                        My.Forms.NetDrawForm.RenameContextOption.Visible = True
                        My.Forms.NetDrawForm.PrimaryButton.Visible = True
                        My.Forms.NetDrawForm.SecondaryButton.Visible = True
                        My.Forms.NetDrawForm.LexicalMaskOption.Visible = True
                        My.Forms.NetDrawForm.DatabaseFiltersOption.Visible = True
                        My.Forms.NetDrawForm.DatabaseFiltersOption.Enabled = True
                        My.Forms.NetDrawForm.GoButton.Visible = True

                    End If

                    ' Both save buttons stay hidden while the options dialog is modal.
                    ' SaveImageButton is made visible later, when the form is reshown as a
                    ' non-modal display.
                    My.Forms.NetDrawForm.SaveScmButton.Visible = False
                    My.Forms.NetDrawForm.SaveImageButton.Visible = False

                    ' ShowDialog blocks until the form closes. LastErrorCode is then checked
                    ' against 3 to choose between reloading, confirming an abort, or going on.
                    My.Forms.NetDrawForm.ShowDialog()
                    My.Forms.NetDrawForm.Close()

                    ' With code 3 and EndIndex 1414 the step only reloads the texts and exits
                    ' through the end label. No tables are touched.
                    If AppUtilities.LastErrorCode = 3 And AppUtilities.EndIndex = 1414 Then
                        LoadTexts()
                        GoTo 0
                    ElseIf AppUtilities.LastErrorCode = 3 Then

                        ' The style adds Question (32), YesNo (4) and DefaultButton2 (256), so No
                        ' is the preselected answer. Str(FileIndex) keeps its leading space; for
                        ' 12 it gives " 12". Answering No leaves without any change.
                        answer = MsgBox(AppUtilities.Messages(293) & EnvironmentProbe.GetString(-354033414) & AppUtilities.Messages(626) & Str(AppUtilities.FileIndex) & AppUtilities.Messages(127), MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2)
                        If answer = MsgBoxResult.No Then GoTo 0
                        ' After Yes, one named table is passed to RunConditionalUpdate, and
                        ' LastErrorCode is set to 3 before ResetAndClose runs. The step then exits
                        ' through the end label.
                        tableName = EnvironmentProbe.GetString(-354366199)
                        AppUtilities.RunConditionalUpdate(tableName)
                        AppUtilities.LastErrorCode = 3

                        ResetAndClose()
                        GoTo 0
                    End If

                    ' The wait cursor is set before the long database work that follows the
                    ' reshown form.
                    Cursor.Current = Cursors.WaitCursor

                    My.Forms.NetDrawForm.Text = AppUtilities.Messages(1053)
                    ' The form is reused as a non-modal display. The option controls and GoButton
                    ' are hidden, only the two buttons and SaveImageButton stay visible, and
                    ' Refresh forces a repaint before the blocking work below.
                    My.Forms.NetDrawForm.PrimaryButton.Text = AppUtilities.Messages(422)
                    My.Forms.NetDrawForm.SecondaryButton.Text = UCase(AppUtilities.Messages(219))

                    My.Forms.NetDrawForm.PrimaryButton.Visible = True
                    My.Forms.NetDrawForm.SecondaryButton.Visible = True

                    My.Forms.NetDrawForm.RenameContextOption.Visible = False
                    My.Forms.NetDrawForm.LexicalMaskOption.Visible = False
                    My.Forms.NetDrawForm.DatabaseFiltersOption.Visible = False
                    My.Forms.NetDrawForm.GoButton.Visible = False

                    My.Forms.NetDrawForm.SaveScmButton.Visible = False
                    My.Forms.NetDrawForm.SaveImageButton.Visible = True

                    My.Forms.NetDrawForm.Show()

                    My.Forms.NetDrawForm.Refresh()
                Else
                    ' This path runs for logged-in users when a usable table already exists
                    ' (hasTable = 1), so a question replaces the dialog.
                    If AppUtilities.EndIndex <> 1414 Then
                        ' OkCancel (1) plus AbortRetryIgnore (2) adds up to 3, the YesNoCancel
                        ' style, so this box offers Yes, No and Cancel. Cancel leaves without
                        ' change. When EndIndex is 1414, the plain YesNo box below is shown
                        ' instead and offers no Cancel.
                        answer = MsgBox(AppUtilities.Messages(1211) & Str(AppUtilities.FileIndex) & EnvironmentProbe.GetString(-354417851) & AppUtilities.Messages(207) & EnvironmentProbe.GetString(-354037057) & AppUtilities.Messages(572), MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore)
                        If answer = MsgBoxResult.Cancel Then GoTo 0
                    Else
                        answer = MsgBox(AppUtilities.Messages(1211) & Str(AppUtilities.FileIndex) & EnvironmentProbe.GetString(-354417851) & AppUtilities.Messages(207) & EnvironmentProbe.GetString(-354037057) & AppUtilities.Messages(572), MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                    End If
                    ' This RunConditionalUpdate call runs for both Yes and No. Only Cancel, which
                    ' has already jumped to the end label, avoids it.
                    tableName = EnvironmentProbe.GetString(-354366199)
                    AppUtilities.RunConditionalUpdate(tableName)
                    ' Yes selects the build case (1). No, and any other non-Cancel answer, selects
                    ' case 3.
                    If answer = MsgBoxResult.Yes Then
                        AppUtilities.LastErrorCode = 1
                    Else
                        AppUtilities.LastErrorCode = 3
                    End If
                End If
            Else
                AppUtilities.LastErrorCode = 1
            End If

            ' If the table named by _filePaths(1) is missing, it is created by a command and
            ' seeded with one row for each index from 1 to FileIndex.
            found = 0
            If AppUtilities.TableExists(_filePaths(1)) Then found = 1
            If found = 0 Then
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354417838)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                indexTable = New DataTable
                ' The two columns get names from EnvironmentProbe.GetString. The first name is the
                ' same one checked by ColumnExists in the pre-check, so this table carries that
                ' column.
                indexTable.Columns.Add(EnvironmentProbe.GetString(-354079288))
                indexTable.Columns.Add(EnvironmentProbe.GetString(-354025640))

                ' _rowIndex is a class field used as the loop variable, so its value persists
                ' after the loop and is reused by the later loops. FileIndex is at least 2 here
                ' because smaller values exited earlier.
                For _rowIndex = 1 To AppUtilities.FileIndex
                    suffix = Nothing
                    ' Str adds a leading space for non-negative numbers, and Trim removes it.
                    ' Indexes below 10 get a fixed prefix before the digits and the rest do not.
                    ' For FileIndex 12, rows 1 to 9 carry the prefix plus "1" to "9", and rows 10
                    ' to 12 carry "10" to "12".
                    If _rowIndex < 10 Then suffix = EnvironmentProbe.GetString(-354053509) & Format(Trim(Str(_rowIndex)), String.Empty)
                    If Not _rowIndex < 10 Then suffix = Format(Trim(Str(_rowIndex)), String.Empty)
                    Dim newRow As DataRow = indexTable.NewRow()
                    ' Both columns of a row receive the same text: a fixed leading fragment
                    ' followed by the suffix.
                    newRow(EnvironmentProbe.GetString(-354079288)) = EnvironmentProbe.GetString(-354121708) & suffix
                    newRow(EnvironmentProbe.GetString(-354025640)) = EnvironmentProbe.GetString(-354121708) & suffix
                    indexTable.Rows.Add(newRow)
                Next

                AppUtilities.SecondaryText = EnvironmentProbe.GetString(-354131812)
                ' The filled DataTable is handed to BulkCopyValue together with the target name
                ' stored in SecondaryText. That name is the same one tested in the pre-check.
                AppUtilities.BulkCopyValue(indexTable, AppUtilities.SecondaryText)

            End If

            Cursor.Current = Cursors.WaitCursor

            ' LastErrorCode now holds 1, 2 or 3 from the dialog or the question. Case 2 exits
            ' early, while case 1, case 3 and any other value continue into the shared cleanup
            ' list after End Select.
            Select Case AppUtilities.LastErrorCode
                Case 1
                    ' Case 1 closes the dialog form first. For logged-in users it then shows a
                    ' notice assembled from messages 415, 1438 and 166 before the build work
                    ' starts.
                    My.Forms.NetDrawForm.Close()
                    If AppUtilities.IsLoggedIn Then
                        Call MsgBox(AppUtilities.Messages(415) & EnvironmentProbe.GetString(-354417881) & AppUtilities.Messages(1438) & EnvironmentProbe.GetString(-354074392) & AppUtilities.Messages(166), MsgBoxStyle.OkOnly)
                    End If

                    AppUtilities.LastErrorCode = 44 + 1

                    ' LastErrorCode is zero while the build commands run. Code 2222 is only set at
                    ' the very end, after the cleanup.
                    AppUtilities.LastErrorCode = 0
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354417863)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    ' Element 13 of TimestampBuffer picks the build path. With 3, only the named
                    ' table is created when missing. Otherwise the FileIndex-based command and two
                    ' RunConditionalUpdate calls come first, and then the same create-if-missing
                    ' step follows.
                    If AppUtilities.TimestampBuffer(13) = 3 Then
                        found = 0

                        tableName = EnvironmentProbe.GetString(-354131755)
                        If AppUtilities.TableExists(tableName) Then found = 1
                        If found <> 1 Then
                            ' These two commands run in this order only when the table name tested
                            ' just above does not exist. They are the same pair used in the other
                            ' arm of this If.
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354388770)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354388801)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        End If
                    Else
                        ' FileIndex is inserted as trimmed text between two fixed fragments; for
                        ' 12 the inserted text is "12".
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354388868) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354388950)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                        tableName = EnvironmentProbe.GetString(-354025721)
                        AppUtilities.RunConditionalUpdate(tableName)

                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354387973)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                        tableName = EnvironmentProbe.GetString(-354388122)
                        AppUtilities.RunConditionalUpdate(tableName)

                        found = 0
                        tableName = EnvironmentProbe.GetString(-354131755)
                        If AppUtilities.TableExists(tableName) Then found = 1
                        If found = 0 Then
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354388770)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354388801)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        End If
                    End If

                    Cursor.Current = Cursors.Default

                    ' This name is passed to RunConditionalUpdate here, and again later after
                    ' further commands in this case.
                    tableName = EnvironmentProbe.GetString(-354389053)
                    AppUtilities.RunConditionalUpdate(tableName)

                    ' The trimmed FileIndex text appears twice in this command, between three
                    ' fixed fragments.
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354418017) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354418176) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354417189)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    Dim termsInfo As DataTable
                    ' The fetched table is read only for its first two column names. They are
                    ' compared against the name used when the index table was seeded.
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354388513)
                    termsInfo = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    Dim idColumn As String = termsInfo.Columns(0).ColumnName
                    Dim termColumn As String = termsInfo.Columns(1).ColumnName

                    ' When the first column name differs from the expected one, two commands are
                    ' built from fixed fragments around the actual name and the expected name:
                    ' first for the first column, then for the second. Later code reads these
                    ' columns by position, so it does not depend on their names.
                    If idColumn <> EnvironmentProbe.GetString(-354079288) Then
                        Dim termCaption As String = EnvironmentProbe.GetString(-354025640)
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354417321) & idColumn & EnvironmentProbe.GetString(-354125802) & EnvironmentProbe.GetString(-354079288) & EnvironmentProbe.GetString(-354417289)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354417321) & termColumn & EnvironmentProbe.GetString(-354125802) & termCaption & EnvironmentProbe.GetString(-354417289)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    End If

                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354417407)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    tableName = EnvironmentProbe.GetString(-354131740)
                    AppUtilities.RunConditionalUpdate(tableName)

                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354389492)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    tableName = EnvironmentProbe.GetString(-354389053)
                    AppUtilities.RunConditionalUpdate(tableName)

                    ' The table is fetched again after the commands above, and its row count
                    ' drives both the column renaming and the command assembly below.
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354388513)
                    termsTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    rowCount = termsTable.Rows.Count

                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354417487)

                    suffixTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    ' Every column except the first takes its name from the second field of
                    ' termsTable, one row per column. With four columns, columns 1 to 3 get rows 0
                    ' to 2. termsTable must therefore hold at least Columns.Count - 1 rows.
                    For columnIndex = 1 To suffixTable.Columns.Count - 1
                        suffixTable.Columns(columnIndex).ColumnName = CType(termsTable.Rows(columnIndex - 1)(1), String)
                    Next

                    tableName = EnvironmentProbe.GetString(-354131716)
                    AppUtilities.RunConditionalUpdate(tableName)

                    ' The command starts from a fixed head, and each term is appended between
                    ' fixed fragments. Rows 0 to rowCount - 2 get a separator ending, and the last
                    ' row gets a closing ending. For three rows, rows 0 and 1 use the separator
                    ' and row 2 uses the closing fragment. At least one row is required, because
                    ' the last-row step indexes rowCount - 1.
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354388610)
                    For _rowIndex = 0 To rowCount - 2
                        AppUtilities.CommandText = AppUtilities.CommandText & EnvironmentProbe.GetString(-354077902) & termsTable.Rows(CInt(_rowIndex))(1) & EnvironmentProbe.GetString(-354388677)
                    Next
                    _rowIndex = rowCount - 1
                    AppUtilities.CommandText = AppUtilities.CommandText & EnvironmentProbe.GetString(-354077902) & termsTable.Rows(CInt(_rowIndex))(1) & EnvironmentProbe.GetString(-354388791)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    ' The renamed suffixTable is bulk-copied under the same name just passed to
                    ' RunConditionalUpdate, after the command built above has been run.
                    AppUtilities.BulkCopyValue(suffixTable, EnvironmentProbe.GetString(-354131716))
                ' Case 2 restores the default cursor, closes the form and calls BuildDataTables.
                ' It then clears LastErrorCode and leaves through the end label, which skips the
                ' cleanup list and the final Close.
                Case 2
                    Cursor.Current = Cursors.Default
                    My.Forms.NetDrawForm.Close()
                    BuildDataTables()
                    AppUtilities.LastErrorCode = 0
                    GoTo 0

                ' Case 3 passes seven names to RunConditionalUpdate in a fixed order, including
                ' _filePaths(1). No tables are built; the cleanup list still runs afterwards.
                Case 3
                    tableName = EnvironmentProbe.GetString(-354131755)
                    AppUtilities.RunConditionalUpdate(tableName)
                    tableName = EnvironmentProbe.GetString(-354131740)
                    AppUtilities.RunConditionalUpdate(tableName)
                    tableName = EnvironmentProbe.GetString(-354037537)
                    AppUtilities.RunConditionalUpdate(tableName)
                    tableName = EnvironmentProbe.GetString(-354131716)
                    AppUtilities.RunConditionalUpdate(tableName)
                    AppUtilities.RunConditionalUpdate(_filePaths(1))
                    tableName = EnvironmentProbe.GetString(-354124227)
                    AppUtilities.RunConditionalUpdate(tableName)
                    tableName = EnvironmentProbe.GetString(-354070391)
                    AppUtilities.RunConditionalUpdate(tableName)

            End Select

            ' From here to the end of this branch, the fixed list of names runs for cases 1 and 3
            ' and for any unmatched code. Only case 2 and the earlier exits skip it.
            My.Forms.NetDrawForm.Close()

            tableName = EnvironmentProbe.GetString(-354041672)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354417543)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354366233)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354025721)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354040357)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354364930)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354364424)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354365378)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354364449)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354366075)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354040336)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354417655)
            AppUtilities.RunConditionalUpdate(tableName)

            ' The column count of this fetch is the test here. The two follow-up commands run only
            ' when it returns exactly 7 columns.
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354417626)
            With AppUtilities.FillDataTable(AppUtilities.CommandText)
                If .Columns.Count = 7 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354416678)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354416740)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
            End With

            tableName = EnvironmentProbe.GetString(-354028110)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354041315)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354041298)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-353978272)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-353957599)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354033216)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354041154)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354041272)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354041244)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354416809)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354416787)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354025732)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354070374)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354070421)
            AppUtilities.RunConditionalUpdate(tableName)

            ' The cursor is reset here and again after the If, so both branches finish with the
            ' default cursor.
            Cursor.Current = Cursors.Default
        Else
            ' The IsDirty = True path repeats the same pattern with a different table name,
            ' different count commands and different messages.
            hasTable = 0

            tableName = EnvironmentProbe.GetString(-354347481)
            ' As in the other branch, hasTable is 1 only if this named table exists and the count
            ' read back from FileSizeBytes is at most 1.
            If AppUtilities.TableExists(tableName) Then hasTable = 1

            If hasTable = 1 Then
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354390717)
                With AppUtilities.FillDataTable(AppUtilities.CommandText)
                    firstCaption = .Columns(0).Caption
                    If firstCaption = EnvironmentProbe.GetString(-354028210) Then
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354416769)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354416922)
                    End If
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    rowCount = CInt(AppUtilities.FileSizeBytes)
                    If rowCount > 1 Then hasTable = 0
                End With
            End If

            ' Logged-in users with no usable table see the NetDrawForm dialog, and those with one
            ' get the question. Everyone else is sent straight to case 1.
            If AppUtilities.IsLoggedIn Then
                If hasTable = 0 Then
                    ' Here the dialog title comes from message 1059, and the primary button shows
                    ' message 119 alone.
                    My.Forms.NetDrawForm.Text = AppUtilities.Messages(1059)
                    My.Forms.NetDrawForm.PrimaryButton.Text = AppUtilities.Messages(119)
                    My.Forms.NetDrawForm.SecondaryButton.Text = AppUtilities.Messages(117)

                    ' In this branch the filter option is disabled when EndIndex is 1444 rather
                    ' than 1414. Otherwise the two arms set identical captions and visibility.
                    If AppUtilities.EndIndex = 1444 Then

                        My.Forms.NetDrawForm.RenameContextOption.Text = AppUtilities.Messages(112)
                        My.Forms.NetDrawForm.LexicalMaskOption.Text = AppUtilities.Messages(907)
                        My.Forms.NetDrawForm.DatabaseFiltersOption.Text = AppUtilities.Messages(878)
                        My.Forms.NetDrawForm.GoButton.Text = UCase(AppUtilities.Messages(439))

                        My.Forms.NetDrawForm.RenameContextOption.Visible = True
                        My.Forms.NetDrawForm.PrimaryButton.Visible = True
                        My.Forms.NetDrawForm.SecondaryButton.Visible = True
                        My.Forms.NetDrawForm.LexicalMaskOption.Visible = True
                        My.Forms.NetDrawForm.DatabaseFiltersOption.Visible = True
                        My.Forms.NetDrawForm.DatabaseFiltersOption.Enabled = False
                        My.Forms.NetDrawForm.GoButton.Visible = True
                    Else
                        My.Forms.NetDrawForm.RenameContextOption.Text = AppUtilities.Messages(112)
                        My.Forms.NetDrawForm.LexicalMaskOption.Text = AppUtilities.Messages(907)
                        My.Forms.NetDrawForm.DatabaseFiltersOption.Text = AppUtilities.Messages(878)
                        My.Forms.NetDrawForm.GoButton.Text = UCase(AppUtilities.Messages(439))

                        My.Forms.NetDrawForm.RenameContextOption.Visible = True
                        My.Forms.NetDrawForm.PrimaryButton.Visible = True
                        My.Forms.NetDrawForm.SecondaryButton.Visible = True
                        My.Forms.NetDrawForm.LexicalMaskOption.Visible = True
                        My.Forms.NetDrawForm.DatabaseFiltersOption.Visible = True
                        My.Forms.NetDrawForm.DatabaseFiltersOption.Enabled = True
                        My.Forms.NetDrawForm.GoButton.Visible = True

                    End If

                    My.Forms.NetDrawForm.SaveScmButton.Visible = False
                    My.Forms.NetDrawForm.SaveImageButton.Visible = False

                    ' The form is shown modally, then closed, and LastErrorCode is read to decide
                    ' the next move.
                    My.Forms.NetDrawForm.ShowDialog()
                    My.Forms.NetDrawForm.Close()

                    ' With code 3 and EndIndex 1444, this long list of names is passed to
                    ' RunConditionalUpdate. The 7-column check then runs, and the step exits
                    ' through the end label, skipping the final Close.
                    If AppUtilities.LastErrorCode = 3 And AppUtilities.EndIndex = 1444 Then
                        tableName = EnvironmentProbe.GetString(-354041298)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.GetString(-354028110)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.GetString(-354041315)
                        AppUtilities.RunConditionalUpdate(tableName)

                        tableName = EnvironmentProbe.GetString(-354366075)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.GetString(-354366233)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.GetString(-354040357)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.GetString(-354041154)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.GetString(-354041272)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.GetString(-354041244)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.GetString(-354041672)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.GetString(-354347481)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.GetString(-354033216)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.GetString(-354355074)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.GetString(-354025721)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.GetString(-354345688)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.GetString(-354040336)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.GetString(-354417655)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.GetString(-353978272)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.GetString(-353957599)
                        AppUtilities.RunConditionalUpdate(tableName)

                        tableName = EnvironmentProbe.GetString(-354345792)
                        AppUtilities.RunConditionalUpdate(tableName)

                        tableName = EnvironmentProbe.GetString(-354365378)
                        AppUtilities.RunConditionalUpdate(tableName)

                        tableName = EnvironmentProbe.GetString(-354364449)
                        AppUtilities.RunConditionalUpdate(tableName)

                        tableName = EnvironmentProbe.GetString(-354345766)
                        AppUtilities.RunConditionalUpdate(tableName)

                        tableName = EnvironmentProbe.GetString(-354364930)
                        AppUtilities.RunConditionalUpdate(tableName)

                        tableName = EnvironmentProbe.GetString(-354417543)
                        AppUtilities.RunConditionalUpdate(tableName)

                        tableName = EnvironmentProbe.GetString(-354364424)
                        AppUtilities.RunConditionalUpdate(tableName)

                        ' This repeats the 7-column check from the other branch. The two commands
                        ' run only on an exact match of 7.
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354417626)
                        With AppUtilities.FillDataTable(AppUtilities.CommandText)
                            If .Columns.Count = 7 Then
                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354416678)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354416740)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            End If
                        End With

                        ' The exit through the end label leaves LastErrorCode at 3 and the form
                        ' open.
                        GoTo 0
                    ElseIf AppUtilities.LastErrorCode = 3 Then
                        ' This uses the same No-default question as the other branch. No exits
                        ' without change. Yes sets LastErrorCode to 3 and calls ResetAndClose, and
                        ' execution then continues into the display setup below.
                        answer = MsgBox(AppUtilities.Messages(293) & EnvironmentProbe.GetString(-354033414) & AppUtilities.Messages(626) & Str(AppUtilities.FileIndex) & AppUtilities.Messages(127), MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2)
                        If answer = MsgBoxResult.No Then GoTo 0
                        AppUtilities.LastErrorCode = 3

                        ResetAndClose()

                    End If

                    ' The reshown form carries the 1059 title. It hides the option controls and
                    ' exposes SaveImageButton, as in the other branch.
                    Cursor.Current = Cursors.WaitCursor

                    My.Forms.NetDrawForm.Text = AppUtilities.Messages(1059)
                    My.Forms.NetDrawForm.PrimaryButton.Text = AppUtilities.Messages(422)
                    My.Forms.NetDrawForm.SecondaryButton.Text = UCase(AppUtilities.Messages(219))

                    My.Forms.NetDrawForm.PrimaryButton.Visible = True
                    My.Forms.NetDrawForm.SecondaryButton.Visible = True

                    My.Forms.NetDrawForm.RenameContextOption.Visible = False
                    My.Forms.NetDrawForm.LexicalMaskOption.Visible = False
                    My.Forms.NetDrawForm.DatabaseFiltersOption.Visible = False
                    My.Forms.NetDrawForm.GoButton.Visible = False

                    My.Forms.NetDrawForm.SaveScmButton.Visible = False
                    My.Forms.NetDrawForm.SaveImageButton.Visible = True

                    My.Forms.NetDrawForm.Show()

                    My.Forms.NetDrawForm.Refresh()
                Else
                    ' This test compares EndIndex with 1414 while the dialog above compared it
                    ' with 1444. Only when EndIndex is 1414 does the plain YesNo box appear.
                    If AppUtilities.EndIndex <> 1414 Then
                        ' The style sum gives YesNoCancel plus Question. Cancel exits, Yes selects
                        ' case 1, and No selects case 3. Unlike the other branch, no
                        ' RunConditionalUpdate runs before the choice is stored.
                        answer = MsgBox(AppUtilities.Messages(1184) & Str(AppUtilities.FileIndex) & EnvironmentProbe.GetString(-354417851) & AppUtilities.Messages(273) & EnvironmentProbe.GetString(-354037057) & AppUtilities.Messages(11), MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Question)
                        If answer = MsgBoxResult.Cancel Then GoTo 0
                    Else
                        answer = MsgBox(AppUtilities.Messages(1184) & Str(AppUtilities.FileIndex) & EnvironmentProbe.GetString(-354417851) & AppUtilities.Messages(273) & EnvironmentProbe.GetString(-354037057) & AppUtilities.Messages(11), MsgBoxStyle.Question + MsgBoxStyle.YesNo)

                    End If

                    If answer = MsgBoxResult.Yes Then
                        AppUtilities.LastErrorCode = 1
                    Else
                        AppUtilities.LastErrorCode = 3
                    End If
                End If
            Else
                AppUtilities.LastErrorCode = 1
            End If

            Select Case AppUtilities.LastErrorCode
                Case 1
                    ' proceed starts at 1. It drops to 0 only when the named column exists and the
                    ' user answers No, which skips the whole build but still runs the cleanup
                    ' after End Select.
                    Dim proceed, hasColumn As Integer

                    proceed = 1
                    hasColumn = 0
                    If AppUtilities.ColumnExists(EnvironmentProbe.GetString(-354128875), EnvironmentProbe.GetString(-354029256)) Then hasColumn = 1
                    If hasColumn = 1 Then
                        ' Yes runs three fixed commands in order before the build continues. The
                        ' question is asked only when ColumnExists finds the column.
                        answer = MsgBox(AppUtilities.Messages(1133) & EnvironmentProbe.GetString(-354026867) & AppUtilities.Messages(1209), MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                        If answer = MsgBoxResult.Yes Then
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354417073)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354417128)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354129111)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        Else
                            proceed = 0
                        End If
                    End If
                    If proceed = 1 Then
                        ' The same name is passed to RunConditionalUpdate here and again at the
                        ' end of this build, around the commands in between.
                        tableName = EnvironmentProbe.GetString(-354129176)
                        AppUtilities.RunConditionalUpdate(tableName)
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354129159)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354129231)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354129311)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354129390)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                        Dim clusterInfo As DataTable
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354416154)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354401240)
                        ' Only the second column's name of this fetch is kept. maxColumn is typed
                        ' Object, so the + operator below joins it into the command text at run
                        ' time.
                        clusterInfo = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        Dim maxColumn As Object = clusterInfo.Columns(1).ColumnName

                        Dim filteredExists As Int16
                        filteredExists = 0
                        tableName = EnvironmentProbe.GetString(-354347481)
                        If AppUtilities.TableExists(tableName) Then filteredExists = 1

                        ' If the named table is missing, one command is built around maxColumn. If
                        ' it exists, a different command around maxColumn is followed by a fixed
                        ' command.
                        If filteredExists = 0 Then
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354416225) + maxColumn + EnvironmentProbe.GetString(-354416279)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        Else
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354416432) + maxColumn + EnvironmentProbe.GetString(-354406433)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354416604)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        End If

                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354415806)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                        tableName = EnvironmentProbe.GetString(-354128875)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.GetString(-354128859)
                        AppUtilities.RunConditionalUpdate(tableName)
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354128847)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354127894)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354128125)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        tableName = EnvironmentProbe.GetString(-354128186)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.GetString(-354129176)
                        AppUtilities.RunConditionalUpdate(tableName)

                        Dim clusterCount As Integer
                        ' The count is read back from FileSizeBytes after CountRows, the same way
                        ' as the earlier checks.
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354128181)
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        clusterCount = CInt(AppUtilities.FileSizeBytes)

                        Dim resultExists As Int16
                        resultExists = 0
                        tableName = EnvironmentProbe.GetString(-354066012)
                        If AppUtilities.TableExists(tableName) Then resultExists = 1
                        ' The named table is created by a fixed command only when TableExists
                        ' reports it missing. Existing data is kept.
                        If resultExists = 0 Then
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354128224)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        End If

                        ' clusterCount is joined as decimal text between fixed fragments; a count
                        ' of 42 inserts "42". The three commands after it run in a fixed order.
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354128278) & clusterCount & EnvironmentProbe.GetString(-354033111)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354128333)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354135569)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354135644)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    End If

                ' This is the same as case 2 in the other branch, except the cursor is not reset
                ' here. It closes the form, calls BuildDataTables, clears the code and exits.
                Case 2
                    My.Forms.NetDrawForm.Close()
                    BuildDataTables()
                    AppUtilities.LastErrorCode = 0
                    GoTo 0

                ' Case 3 here passes four names to RunConditionalUpdate. The last is the table
                ' whose existence set hasTable at the start of this branch.
                Case 3
                    tableName = EnvironmentProbe.GetString(-354345792)
                    AppUtilities.RunConditionalUpdate(tableName)
                    tableName = EnvironmentProbe.GetString(-354345688)
                    AppUtilities.RunConditionalUpdate(tableName)
                    tableName = EnvironmentProbe.GetString(-354345766)
                    AppUtilities.RunConditionalUpdate(tableName)
                    tableName = EnvironmentProbe.GetString(-354347481)
                    AppUtilities.RunConditionalUpdate(tableName)
            End Select

            ' This cleanup list runs after cases 1 and 3 and after unmatched codes. Its fixed
            ' order differs from the other branch's list in several names.
            My.Forms.NetDrawForm.Close()

            tableName = EnvironmentProbe.GetString(-354041672)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354417543)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354366233)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354025721)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354040357)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354364930)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354364424)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354365378)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354364449)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354366075)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354040336)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354417655)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354416809)
            AppUtilities.RunConditionalUpdate(tableName)

            ' This is the same 7-column check, run once more in this cleanup.
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354417626)
            With AppUtilities.FillDataTable(AppUtilities.CommandText)
                If .Columns.Count = 7 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354416678)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354416740)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
            End With

            tableName = EnvironmentProbe.GetString(-354028110)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354041315)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354041298)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-353978272)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-353957599)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354033216)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354345792)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354345688)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354345766)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354347481)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354355074)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354041154)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354041272)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354041244)
            AppUtilities.RunConditionalUpdate(tableName)

            tableName = EnvironmentProbe.GetString(-354416787)
            AppUtilities.RunConditionalUpdate(tableName)

        End If

        ' Only paths that reach this point restore the cursor, set LastErrorCode to 2222 and close
        ' this form. Every GoTo 0 lands on the end label below and skips all three.
        Cursor.Current = Cursors.Default
        AppUtilities.LastErrorCode = 2222
        Me.Close()
0:

    End Sub

End Class
