' Drives one analysis run from the form and then shows its results in ResultsGrid. RunButtonClick
' locks the controls, shows RunSettingsDialog, runs Statistics.Compute and a series of commands
' through AppUtilities, offers an export, refills ModelComboBox and reports counts, calling
' RefreshGrid to rebind the grid. When ColumnCount is 10 after the dialog, RunButtonClick instead
' hands off to PopulateItems, which runs its own commands, refills the combo and also ends in
' RefreshGrid. The methods share state through AppUtilities fields: CommandText carries each
' command, FileSizeBytes is zeroed before and read after each CountRows call, and ColumnCount,
' FileTypeCode and RetryCount choose the branches, the messages and which buttons are enabled.
' RadioButton1 and RadioButton2 are disabled at the start of a run and are re-enabled only at the
' end of RefreshGrid.
Partial Friend NotInheritable Class MainForm12
    Inherits Form

    ''' <summary>
    ''' A RetryCount of exactly 99999 acts as a one-shot skip: it is reset to 0 and the click does
    ''' nothing else. Otherwise the run ends in one of four ways: cancel from the settings dialog,
    ''' the ColumnCount 10 shortcut, ColumnCount 99 after Statistics.Compute, or the full result
    ''' path to the end.
    ''' </summary>
    Private Sub RunButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles RunButton.Click
        ReportExporter2.ShowCountWarning()

        If AppUtilities.RetryCount = 99999 Then
            AppUtilities.RetryCount = 0
        Else
            Dim counter As Integer, unitCount As Integer, elementCount As Integer, variableCount As Integer, tableName As String, modelsTable As DataTable, tableFound As Short, modelsFound As Short
            Dim settingsDialog As RunSettingsDialog, rowCount As Integer, firstModel As Object

            ' RetryCount is later reassigned from a row count, so the value it held before the run
            ' plays no part.
            AppUtilities.RetryCount = 0

            ' RadioButton2 is forced on and both options are locked for the run; only RefreshGrid
            ' turns them back on, so any exit that skips RefreshGrid leaves them disabled.
            RadioButton2.Checked = True
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
            Button16.Enabled = False
            Button20.Enabled = False
            Button22.Enabled = False

            ' Radio buttons 3, 4 and 5 map to stages 1, 2 and 3; if none is checked, _currentStage
            ' keeps whatever it held before.
            If RadioButton3.Checked Then _currentStage = 1
            If RadioButton4.Checked Then _currentStage = 2
            If RadioButton5.Checked Then _currentStage = 3
            If _currentStage = 3 Then AppUtilities.LeftMargin = 75

            ' The current ColumnCount is kept in counter and then zeroed, so a value left from a
            ' previous run is not what the later tests for 10, 99, 1 and 2 see.
            counter = AppUtilities.ColumnCount
            AppUtilities.ColumnCount = 0
            AppUtilities.IsTrialMode = False

            settingsDialog = New RunSettingsDialog()
            settingsDialog.ShowDialog()

            ' LastErrorCode 3 after the dialog takes the cancel path: the saved ColumnCount is
            ' restored, the code is cleared for the next click, and only Button20, Button16,
            ' Button11 and OptionsButton are re-enabled.
            If AppUtilities.LastErrorCode = 3 Then
                AppUtilities.ColumnCount = counter
                counter = 0
                AppUtilities.LastErrorCode = 0
                Button20.Enabled = True
                Button16.Enabled = True
                Button11.Enabled = True
                OptionsButton.Enabled = True
                Exit Sub
            Else
                counter = 0
                ' Most controls are locked while the run executes, and ListView1 and ComboBox4 are
                ' emptied so no entries from a previous run remain.
                InputControl.Enabled = False
                ListView1.Enabled = False
                Button5.Enabled = False
                Button17.Enabled = False
                Button19.Enabled = False
                Button18.Enabled = True
                ComboBox4.Text = String.Empty
                ComboBox4.Enabled = False
                ListView1.Items.Clear()
                ListView1.Refresh()
                ListView1.Columns.Clear()
                ListView1.Enabled = False
                ComboBox4.Items.Clear()

                AppUtilities.LastErrorCode = 315
                Button15.Enabled = False
                Button13.Enabled = False
                Button12.Enabled = False
                Button25.Enabled = False
                RefreshButton.Enabled = False
                Button23.Enabled = False
                Button22.Enabled = False
                Button21.Enabled = False
                ModelComboBox.Enabled = False
                Button16.Enabled = False
                Button20.Enabled = False
                Button10.Enabled = False

                ' The row count for this fixed query becomes RetryCount; the same count is taken
                ' again after the run's commands.
                Cursor.Current = Cursors.WaitCursor
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353553032)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                AppUtilities.RetryCount = AppUtilities.FileSizeBytes

                ' ColumnCount 10 skips Statistics.Compute and the command sequence below.
                ' PopulateItems rebuilds the data and the combo, the labels and a
                ' FileTypeCode-specific notice are shown, the grid is refreshed and the method
                ' returns. A FileTypeCode outside 1 to 4 shows no notice.
                If AppUtilities.ColumnCount = 10 Then
                    PopulateItems()
                    Label4.Text = UCase(AppUtilities.Messages(801)) + EnvironmentProbe.GetText(-354044420) + UCase(AppUtilities.Messages(785)) + EnvironmentProbe.GetText(-354033111)
                    Label5.Visible = True : Label4.Visible = True
                    Button21.Enabled = True

                    tableFound = 0 : tableName = EnvironmentProbe.GetText(-354066012) ' ******** Controlla se la TEMP Table esiste ********

                    ' Button23 is disabled when the table is missing; when the table exists it
                    ' keeps the state PopulateItems left, which is enabled.
                    If AppUtilities.TableExists(tableName) Then tableFound = 1
                    If tableFound <> 1 Then Button23.Enabled = False
                    Select Case AppUtilities.FileTypeCode
                        Case 1
                            MsgBox(EnvironmentProbe.GetText(-353557590), MsgBoxStyle.OkOnly)
                        Case 2
                            MsgBox(EnvironmentProbe.GetText(-353557658), MsgBoxStyle.OkOnly)
                        Case 3
                            MsgBox(EnvironmentProbe.GetText(-353557737), MsgBoxStyle.OkOnly)
                        Case 4
                            MsgBox(EnvironmentProbe.GetText(-353557820), MsgBoxStyle.OkOnly)
                    End Select

                    InfoPanel.Visible = False : RefreshGrid(RefreshButton, New System.EventArgs())
                    Exit Sub
                End If

                ' Every optional control on the WaitForm is hidden, so only the two labels and the
                ' indicator show. The same setup is repeated later, before the second command
                ' block.
                My.Forms.WaitForm.BackColor = ColorTranslator.FromOle(&HC0FFFF) : My.Forms.WaitForm.MessageLabel.BackColor = ColorTranslator.FromOle(&HC0FFFF) : My.Forms.WaitForm.TitleLabel.BackColor = ColorTranslator.FromOle(&HC0FFFF)
                My.Forms.WaitForm.Text = Trim(UCase(AppUtilities.Messages(1528))) : My.Forms.WaitForm.MessageLabel.Text = AppUtilities.Messages(407) : My.Forms.WaitForm.TitleLabel.Text = UCase(AppUtilities.Messages(219))
                My.Forms.WaitForm.MessageLabel.Visible = True : My.Forms.WaitForm.TitleLabel.Visible = True : My.Forms.WaitForm.OptionalControl1.Visible = False : My.Forms.WaitForm.OptionalControl2.Visible = False : My.Forms.WaitForm.OptionalControl3.Visible = False : My.Forms.WaitForm.OptionalControl4.Visible = False : My.Forms.WaitForm.OptionalControl5.Visible = False : My.Forms.WaitForm.WaitIndicator.Visible = True : My.Forms.WaitForm.Show() : My.Forms.WaitForm.Refresh()
                ' In stage 3, LeftMargin is 75 while Statistics.Compute runs and is reset to 0
                ' right after; IsUpdateAvailable is likewise True only during Compute.
                If _currentStage = 3 Then AppUtilities.LeftMargin = 75
                AppUtilities.IsUpdateAvailable = True : Statistics.Compute() : AppUtilities.IsUpdateAvailable = False

                ' ColumnCount 99 after Compute ends the run here: the cursor is restored and
                ' ColumnCount zeroed, with no export, no grid refresh and no re-enabling of the
                ' locked controls.
                If AppUtilities.ColumnCount = 99 Then
                    Cursor.Current = Cursors.Default

                    AppUtilities.ColumnCount = 0
                    Exit Sub
                End If

                AppUtilities.LeftMargin = 0
                tableName = EnvironmentProbe.GetText(-354067529) : AppUtilities.RunConditionalUpdate(tableName)
                ' From here on, ColumnCount 1 and every other value take separate commands,
                ' exports, messages and labels.
                If AppUtilities.ColumnCount = 1 Then AppUtilities.CommandText = EnvironmentProbe.GetText(-354150340) Else AppUtilities.CommandText = EnvironmentProbe.GetText(-354381729)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                My.Forms.WaitForm.Close()

                _dialogResult = MsgBox(AppUtilities.Messages(1204), MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                ' Export happens only on Yes; ColumnCount 1 uses ExportFormattedReport and any
                ' other value uses ExportRowsToFile.
                If _dialogResult = MsgBoxResult.Yes Then If (AppUtilities.ColumnCount = 1) Then ExportFormattedReport() Else ExportRowsToFile()

                Button3.Enabled = True
                ' The count query from before the run is repeated, so RetryCount reflects the data
                ' after the commands and the export; the button checks and messages below use this
                ' new value.
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353553032)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                AppUtilities.RetryCount = AppUtilities.FileSizeBytes

                Button12.Enabled = True
                Button13.Enabled = True : Button21.Enabled = True

                ' Button16 and Button20 need a RetryCount from 3 to 50: 2 disables them, 3 and 50
                ' enable them, and 51 disables them again. RefreshGrid later sets these two
                ' buttons again from its own counts.
                If (AppUtilities.RetryCount > 2) And (AppUtilities.RetryCount <= 50) Then Button16.Enabled = True : Button20.Enabled = True Else Button16.Enabled = False : Button20.Enabled = False

                ' Both branches give Button10 the range 2 to 50, so a count of 2 enables Button10
                ' while Button16 and Button20 stay off.
                If AppUtilities.ColumnCount = 1 Then
                    If (AppUtilities.RetryCount > 1) And (AppUtilities.RetryCount <= 50) Then Button10.Enabled = True Else Button10.Enabled = False
                Else
                    If (AppUtilities.RetryCount > 1) And (AppUtilities.RetryCount <= 50) Then Button10.Enabled = True Else Button10.Enabled = False
                End If

                ' The loop's upper bound is fixed when the loop starts, so with 3 items
                ' RemoveAt(0) runs three times and empties the combo.
                For counter = 1 To ModelComboBox.Items.Count
                    ModelComboBox.Items.RemoveAt(0)
                Next counter

                modelsFound = 0 : tableName = EnvironmentProbe.GetText(-354066012) ' ******** Controlla se la TEMP Table esiste ********

                If AppUtilities.TableExists(tableName) Then modelsFound = 1
                If modelsFound = 1 Then
                    '● Popola il Combo con l'elenco dei "Models" ●
                    ModelComboBox.Items.Clear()
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353927991)
                    modelsTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                    ' The first row's value becomes the combo's initial text, and the loop adds
                    ' the first column of every row in order.
                    rowCount = modelsTable.Rows.Count : firstModel = modelsTable.Rows(0).Item(0)
                    For counter = 0 To rowCount - 1
                        ModelComboBox.Items.Add(modelsTable.Rows(counter).Item(0))
                    Next counter

                    ' Assigning Text can raise the combo's change events. IsTrialMode is False
                    ' during that assignment and True afterwards; it was also set False before the
                    ' dialog.
                    AppUtilities.IsTrialMode = False : ModelComboBox.Text = CType(firstModel, String) : ModelComboBox.Enabled = True : AppUtilities.IsTrialMode = True
                    Button23.Enabled = True
                Else
                    ModelComboBox.Enabled = False
                End If

                My.Forms.WaitForm.Close()

                ' The WaitForm was closed just above and is shown again, with the same texts,
                ' around the next command block.
                tableName = EnvironmentProbe.GetText(-354067636) : AppUtilities.RunConditionalUpdate(tableName)
                My.Forms.WaitForm.Text = Trim(UCase(AppUtilities.Messages(1528))) : My.Forms.WaitForm.MessageLabel.Text = AppUtilities.Messages(407) : My.Forms.WaitForm.TitleLabel.Text = UCase(AppUtilities.Messages(219))
                My.Forms.WaitForm.MessageLabel.Visible = True : My.Forms.WaitForm.TitleLabel.Visible = True : My.Forms.WaitForm.OptionalControl1.Visible = False : My.Forms.WaitForm.OptionalControl2.Visible = False : My.Forms.WaitForm.OptionalControl3.Visible = False : My.Forms.WaitForm.OptionalControl4.Visible = False : My.Forms.WaitForm.OptionalControl5.Visible = False : My.Forms.WaitForm.WaitIndicator.Visible = True : My.Forms.WaitForm.Show() : My.Forms.WaitForm.Refresh()

                ' ColumnCount 1 runs two RunConditionalUpdate calls, then five commands, then the
                ' same two RunConditionalUpdate calls again. Any other value runs a single
                ' command.
                If AppUtilities.ColumnCount = 1 Then tableName = EnvironmentProbe.GetText(-353557782) : AppUtilities.RunConditionalUpdate(tableName) : tableName = EnvironmentProbe.GetText(-353557766) : AppUtilities.RunConditionalUpdate(tableName) : AppUtilities.CommandText = EnvironmentProbe.GetText(-353557866) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText) : AppUtilities.CommandText = EnvironmentProbe.GetText(-353557949) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText) : AppUtilities.CommandText = EnvironmentProbe.GetText(-353557898) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText) : AppUtilities.CommandText = EnvironmentProbe.GetText(-353557117) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText) : AppUtilities.CommandText = EnvironmentProbe.GetText(-353557370) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText) : tableName = EnvironmentProbe.GetText(-353557782) : AppUtilities.RunConditionalUpdate(tableName) : tableName = EnvironmentProbe.GetText(-353557766) : AppUtilities.RunConditionalUpdate(tableName) Else AppUtilities.CommandText = EnvironmentProbe.GetText(-353557455) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                My.Forms.WaitForm.Close()

                '● Popola il DataGridView ●
                tableName = EnvironmentProbe.GetText(-354067674) : AppUtilities.RunConditionalUpdate(tableName)
                ' RunConditionalUpdate has just received the same table name that RefreshGrid
                ' checks with TableExists before binding anything.
                If AppUtilities.ColumnCount = 1 Then AppUtilities.CommandText = EnvironmentProbe.GetText(-353556776) Else AppUtilities.CommandText = EnvironmentProbe.GetText(-353556978)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                If AppUtilities.ColumnCount = 1 Then Label4.Text = AppUtilities.Messages(313) + EnvironmentProbe.GetText(-354044420) + UCase(AppUtilities.Messages(322)) + EnvironmentProbe.GetText(-354033111) Else Label4.Text = AppUtilities.Messages(1360) + EnvironmentProbe.GetText(-354044420) + UCase(AppUtilities.Messages(322)) + EnvironmentProbe.GetText(-354033111)
                Label5.Visible = True : Label4.Visible = True

                RefreshGrid(RefreshButton, New System.EventArgs()) : RefreshButton.Enabled = True

                ' Each count is read back from FileSizeBytes after zeroing it. Both summary
                ' messages include elementCount, unitCount and RetryCount, and Str puts a leading
                ' space before non-negative numbers.
                If AppUtilities.ColumnCount = 1 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353556044) ' ******** CONTROLLA IL NUMERO DI TESTI ********
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    unitCount = AppUtilities.FileSizeBytes
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353556212) ' ******** CONTROLLA IL NUMERO DI VARIABILI ********
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    variableCount = AppUtilities.FileSizeBytes
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354061395) ' ******** CONTROLLA IL NUMERO DI ELEMENTI ********
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    elementCount = AppUtilities.FileSizeBytes
                    ' FileTypeCode picks the message texts; with a value outside 1 to 4 no summary
                    ' is shown.
                    Select Case AppUtilities.FileTypeCode
                        Case 1
                            MsgBox(EnvironmentProbe.GetText(-353556255) + Str(elementCount) + EnvironmentProbe.GetText(-353556340) + Str(unitCount) + EnvironmentProbe.GetText(-353556305) + Str(AppUtilities.RetryCount) + EnvironmentProbe.GetText(-353556397), MsgBoxStyle.Information)
                        Case 2
                            MsgBox(EnvironmentProbe.GetText(-353556379) + Str(elementCount) + EnvironmentProbe.GetText(-353556466) + Str(unitCount) + EnvironmentProbe.GetText(-353556437) + Str(AppUtilities.RetryCount) + EnvironmentProbe.GetText(-353556397), MsgBoxStyle.Information)
                        Case 3
                            MsgBox(EnvironmentProbe.GetText(-353555490) + Str(elementCount) + EnvironmentProbe.GetText(-353555580) + Str(unitCount) + EnvironmentProbe.GetText(-353555547) + Str(AppUtilities.RetryCount) + EnvironmentProbe.GetText(-353556397), MsgBoxStyle.Information)
                        Case 4
                            MsgBox(EnvironmentProbe.GetText(-353555637) + Str(elementCount) + EnvironmentProbe.GetText(-353555587) + Str(unitCount) + EnvironmentProbe.GetText(-353555685) + Str(AppUtilities.RetryCount) + EnvironmentProbe.GetText(-353556397), MsgBoxStyle.Information)
                    End Select
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353555768) ' ******** CONTROLLA IL NUMERO DI CONTESTI ********
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    unitCount = AppUtilities.FileSizeBytes
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354321535) ' ******** CONTROLLA IL NUMERO DI ELEMENTI ********
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    elementCount = AppUtilities.FileSizeBytes
                    Select Case AppUtilities.FileTypeCode
                        Case 1
                            MsgBox(EnvironmentProbe.GetText(-353555867) + Str(elementCount) + EnvironmentProbe.GetText(-353555967) + Str(unitCount) + EnvironmentProbe.GetText(-353556305) + Str(AppUtilities.RetryCount) + EnvironmentProbe.GetText(-353556397), MsgBoxStyle.Information)
                        Case 2
                            MsgBox(EnvironmentProbe.GetText(-353555923) + Str(elementCount) + EnvironmentProbe.GetText(-353554997) + Str(unitCount) + EnvironmentProbe.GetText(-353556437) + Str(AppUtilities.RetryCount) + EnvironmentProbe.GetText(-353556397), MsgBoxStyle.Information)
                        Case 3
                            MsgBox(EnvironmentProbe.GetText(-353554959) + Str(elementCount) + EnvironmentProbe.GetText(-353555044) + Str(unitCount) + EnvironmentProbe.GetText(-353555547) + Str(AppUtilities.RetryCount) + EnvironmentProbe.GetText(-353556397), MsgBoxStyle.Information)
                        Case 4
                            MsgBox(EnvironmentProbe.GetText(-353555011) + Str(elementCount) + EnvironmentProbe.GetText(-353555105) + Str(unitCount) + EnvironmentProbe.GetText(-353555685) + Str(AppUtilities.RetryCount) + EnvironmentProbe.GetText(-353556397), MsgBoxStyle.Information)
                    End Select
                End If

                ' With FileTypeCode outside 1 to 4, Label5 keeps its previous text before
                ' unitCount is appended.
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        Label5.Text = EnvironmentProbe.GetText(-353538970)
                    Case 2
                        Label5.Text = EnvironmentProbe.GetText(-353538107)
                    Case 3
                        Label5.Text = EnvironmentProbe.GetText(-353538128)
                    Case 4
                        Label5.Text = EnvironmentProbe.GetText(-353538283)
                End Select

                ' Only ColumnCount 2 selects ModeOptionB and enables it together with
                ' ModeSettingControl; ModeOptionA stays disabled in both cases.
                If AppUtilities.ColumnCount = 2 Then
                    ModeOptionA.Enabled = False : ModeOptionB.Checked = True : ModeOptionB.Enabled = True : CType(ModeSettingControl, Control).Enabled = True
                Else
                    ModeOptionA.Enabled = False : ModeOptionB.Enabled = False : CType(ModeSettingControl, Control).Enabled = False
                End If
                ' Str(12) gives " 12", so a space separates the label text from the count.
                Label5.Text = Label5.Text + Str(unitCount)

                InfoPanel.Visible = False : ResultsGrid.Enabled = True
                Cursor.Current = Cursors.Default
                Button5.Enabled = False
                ComboBox4.Enabled = True

                InfoPanel.Visible = False : RefreshGrid(RefreshButton, New System.EventArgs())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Used by the ColumnCount 10 shortcut. It prepares data with commands that depend on
    ''' _currentStage, enables the grid-related buttons, refills ModelComboBox when the checked
    ''' table exists, and finishes with RefreshGrid.
    ''' </summary>
    Private Sub PopulateItems()
        Dim index As Integer, table As DataTable, rowCount As Integer, firstModel As Object, found As Short

        Dim tableName As String = EnvironmentProbe.GetText(-354067674) : AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-354067770) : AppUtilities.RunConditionalUpdate(tableName)

        ' Stages other than 3 run two fixed commands. Stage 3 copies _filterText into Labels(0),
        ' places it between two fixed pieces to form the first command, and then runs one more
        ' fixed command.
        If (_currentStage <> 3) Then AppUtilities.CommandText = EnvironmentProbe.GetText(-353555194) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText) : AppUtilities.CommandText = EnvironmentProbe.GetText(-353555450) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText) Else AppUtilities.Labels(0) = _filterText : AppUtilities.CommandText = EnvironmentProbe.GetText(-353554669) + AppUtilities.Labels(0) + EnvironmentProbe.GetText(-353554905) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText) : AppUtilities.CommandText = EnvironmentProbe.GetText(-353562151) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        Button25.Enabled = True : RefreshButton.Enabled = True : Button23.Enabled = True

        Cursor.Current = Cursors.Default

        '● Popola il Combo con l'elenco dei "Models" ●
        found = 0 : tableName = EnvironmentProbe.GetText(-354066012) ' ******** Controlla se la TEMP Table esiste ********

        ' Button21 follows the combo: it is enabled with the combo when the table exists and
        ' disabled otherwise.
        If AppUtilities.TableExists(tableName) Then found = 1
        If found = 1 Then
            ModelComboBox.Items.Clear()
            AppUtilities.CommandText = EnvironmentProbe.GetText(-353927991)
            table = AppUtilities.FillDataTable(AppUtilities.CommandText)

            ' The guard keeps an empty table from being indexed at row 0; with zero rows the loop
            ' adds nothing and firstModel stays Nothing.
            rowCount = table.Rows.Count : If rowCount > 0 Then firstModel = table.Rows(0).Item(0)
            For index = 0 To rowCount - 1
                ModelComboBox.Items.Add(table.Rows(index).Item(0))
            Next index

            ModelComboBox.Text = CStr(firstModel) : ModelComboBox.Enabled = True
            Button23.Enabled = True
            Button21.Enabled = True
        Else
            ModelComboBox.Enabled = False
            Button21.Enabled = False
        End If

        RefreshGrid(RefreshButton, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Takes the signature of an event handler, so callers pass RefreshButton and new EventArgs;
    ''' neither argument is read. If the table checked first is missing, it returns at once and
    ''' Button3 and the radio buttons keep their state. Otherwise it sets Button16 and Button20 from
    ''' three counts, rebuilds gridTable and binds it to ResultsGrid.
    ''' </summary>
    Private Sub RefreshGrid(ByVal sender As Object, ByVal e As EventArgs)

        AppUtilities.InputLength = 0

        Dim counter As Integer, gridTable As DataTable, rowIndex As Integer, colIndex As Integer, textCount As Integer, variableCount As Integer, tableFound As Short = 0, tableName As String

        tableName = EnvironmentProbe.GetText(-354067674) : If (AppUtilities.TableExists(tableName)) Then tableFound = 1
        If tableFound <> 1 Then Exit Sub

        AppUtilities.CommandText = EnvironmentProbe.GetText(-353562363) : AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        textCount = AppUtilities.FileSizeBytes
        AppUtilities.CommandText = EnvironmentProbe.GetText(-353562382) : AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        variableCount = AppUtilities.FileSizeBytes : AppUtilities.CommandText = EnvironmentProbe.GetText(-353562525) : AppUtilities.FileSizeBytes = 0
        ' Button16 and Button20 need more than 2 texts, more than 5 variables and at least 10 of
        ' the third count: 3, 6 and 10 enable them, while 3, 6 and 9 disable them. This replaces
        ' the setting RunButtonClick made from RetryCount.
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes) : counter = AppUtilities.FileSizeBytes : If (textCount > 2) And (variableCount > 5) And (counter >= 10) Then Button16.Enabled = True : Button20.Enabled = True Else Button16.Enabled = False : Button20.Enabled = False

        textCount = 0 : variableCount = 0 : counter = 0
        ' The same RunConditionalUpdate call brackets the load: once before the command and
        ' LoadColumnValues, and once after the rows are in gridTable.
        tableName = EnvironmentProbe.GetText(-354068779) : AppUtilities.RunConditionalUpdate(tableName)
        AppUtilities.CommandText = EnvironmentProbe.GetText(-353561640) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        ' FooterText is passed to LoadColumnValues and then used as the query text for
        ' FillDataTable.
        AppUtilities.LoadColumnValues(AppUtilities.FooterText, Nothing)
        gridTable = AppUtilities.FillDataTable(AppUtilities.FooterText)
        ' Column 0 is left as it is. In every other column a blank or null cell becomes 0, since
        ' Convert.ToString turns DBNull into an empty string; a row "X", DBNull, 4 becomes "X", 0,
        ' 4.
        For rowIndex = 0 To gridTable.Rows.Count - 1
            For counter = 1 To gridTable.Columns.Count - 1
                If Convert.ToString(gridTable.Rows(rowIndex).Item(counter)) = String.Empty Then gridTable.Rows(rowIndex).Item(counter) = 0
            Next counter
        Next rowIndex
        tableName = EnvironmentProbe.GetText(-354068779) : AppUtilities.RunConditionalUpdate(tableName)

        ' DataSource is cleared before Rows.Clear because a bound DataGridView does not allow its
        ' rows to be cleared directly. The grid stays invisible while the new table is bound and
        ' styled.
        ResultsGrid.DataSource = Nothing : ResultsGrid.Rows.Clear() : ResultsGrid.Visible = False
        ResultsGrid.DataSource = gridTable

        ' Column 0 is 250 pixels wide and frozen so it stays in view during horizontal scrolling;
        ' every other column is right-aligned.
        ResultsGrid.Columns.Item(0).Width = 250
        For colIndex = 1 To ResultsGrid.Columns.Count - 1 : ResultsGrid.Columns.Item(colIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : Next colIndex
        ResultsGrid.Columns(0).Frozen = True

        ' Colouring runs after binding and styling, so it works on the final cells, and before the
        ' grid is made visible again.
        AppUtilities.ColorizeCellsByZScore(ResultsGrid)

        ResultsGrid.Visible = True : ResultsGrid.Refresh()

        ' Button3 and the two radio buttons come back only when the table existed and the grid was
        ' rebound.
        Button3.Enabled = True

        RadioButton1.Enabled = True
        RadioButton2.Enabled = True

    End Sub
End Class
