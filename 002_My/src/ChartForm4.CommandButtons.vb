' Handles the chart form's command buttons: running the selected analysis, help, close, clear,
' export and a clustering run, steered by shared flags and resolved command strings in
' AppUtilities. OnComputeClick sets IsLocked from the segmentation choice and then calls
' OnRunClick. OnRunClick dispatches on IsReadOnly and the analysis text to ValidateAndCompute,
' CheckSelectionChanged, ProcessCurrentSelection, ValidateTableColumns or LoadChart.
' OnRunAnalysisClick checks row counts, collects parameters, runs ReportExporter2.RunClustering
' behind a progress window and then opens MainForm6 modally. While its modal dialogs are open
' IsTrialMode is False, and the run and compute handlers return at once in that state.
Imports Microsoft.VisualBasic.CompilerServices

Partial Friend NotInheritable Class ChartForm4
    Inherits System.Windows.Forms.Form

    '  RUN ALGORITHM
    Private Sub OnRunClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Returns without doing anything while IsTrialMode is False, which OnRunAnalysisClick
        ' arranges for as long as its modal dialogs are open.
        If AppUtilities.IsTrialMode = False Then Exit Sub
        ' The analysis run here (the gallery puts it on SettingToggle, then in this list) is the
        ' mode that BuildGraph and BuildChart read from these labels.
        Labely.Text = AnalysisComboBox.Text : GraphTitles.Text = AnalysisComboBox.Text

        Dim command As String = EnvironmentProbe.GetString(-354041672) : AppUtilities.RunConditionalUpdate(command)
        ' The compute button is disabled on every run that passes the guard; nothing in this
        ' handler turns it back on.
        ComputeButton.Enabled = False

        ' The two paths accept different analysis choices: Messages(1247), 672 and 667 appear in
        ' both, while 1360 is only here and 1149 only below.
        If AppUtilities.IsReadOnly = True Then
            If CollocatesChart.Visible = True And AnalysisComboBox.Text = AppUtilities.Messages(1247) Then
                ValidateAndCompute()
            Else
                ' count is filled only when Labels(1) matches the resolved string; otherwise it
                ' keeps Integer's default of 0 and control falls to the Select Case.
                Dim count As Integer
                If AppUtilities.Labels(1) = EnvironmentProbe.GetString(-354040853) Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354048457) : AppUtilities.FileSizeBytes = 0 : AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes) : count = CInt(AppUtilities.FileSizeBytes)
                End If
                ' A scalar result of exactly 1 routes to CheckSelectionChanged whatever analysis
                ' is chosen; 0, 2 or more go by the analysis text.
                If count = 1 Then
                    CheckSelectionChanged()
                Else
                    Select Case AnalysisComboBox.Text
                        Case AppUtilities.Messages(672) : AppUtilities.IsChecked = False : CheckSelectionChanged()
                        ' In a single-line If every statement after Then is conditional, so on the
                        ' next line both the CommandText assignment and ExecuteNonQuery run only
                        ' when the table existed before the update and IsEnabled is still True
                        ' after it.
                        Case AppUtilities.Messages(1247) : AppUtilities.IsEnabled = True : Dim tableFlag As Short = 0 : command = EnvironmentProbe.GetString(-354041272) : If AppUtilities.TableExists(command) = True Then tableFlag = 1
                            command = EnvironmentProbe.GetString(-354041154) : AppUtilities.RunConditionalUpdate(command) : If tableFlag = 1 And AppUtilities.IsEnabled = True Then AppUtilities.CommandText = EnvironmentProbe.GetString(-354047533) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            ' This case and the Messages(667) case both end in
                            ' ProcessCurrentSelection and differ only in setting LastErrorCode to
                            ' 35 or 0 first.
                            AppUtilities.LastErrorCode = 35 : ProcessCurrentSelection()
                        Case AppUtilities.Messages(667) : AppUtilities.LastErrorCode = 0 : ProcessCurrentSelection()
                        Case AppUtilities.Messages(1360) : LoadChart()
                    End Select
                End If
                ' ResultsTextBox is hidden after every read-only dispatch except the collocates
                ' shortcut above.
                ResultsTextBox.Visible = False
            End If
        Else
            ' With the collocates chart showing, this analysis either shows Messages(768) or
            ' computes directly, and either way the Select Case below is skipped.
            If CollocatesChart.Visible = True And AnalysisComboBox.Text = AppUtilities.Messages(1247) Then
                If AppUtilities.Labels(5) = EnvironmentProbe.GetString(-354030486) Then
                    MsgBox(AppUtilities.Messages(768)) : Exit Sub
                Else
                    ValidateAndCompute() : Exit Sub
                End If
            End If

            Select Case AnalysisComboBox.Text
                ' Same table preparation as the read-only Messages(1247) case, followed by
                ' ValidateTableColumns instead of ProcessCurrentSelection.
                Case AppUtilities.Messages(1149) : AppUtilities.IsEnabled = True : Dim tableFlag As Short = 0 : command = EnvironmentProbe.GetString(-354041272) : If AppUtilities.TableExists(command) = True Then tableFlag = 1
                    command = EnvironmentProbe.GetString(-354041154) : AppUtilities.RunConditionalUpdate(command) : If tableFlag = 1 And AppUtilities.IsEnabled = True Then AppUtilities.CommandText = EnvironmentProbe.GetString(-354047533) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    ValidateTableColumns()
                ' Mirrors the case above with IsEnabled set False, a different existence check and
                ' a different follow-up command; any other Labels(5) value gets the same
                ' Messages(768) notice as the collocates path.
                Case AppUtilities.Messages(1247) : If AppUtilities.Labels(5) = EnvironmentProbe.GetString(-354037134) Then
                        AppUtilities.IsEnabled = False : Dim tableFlag As Short = 0 : command = EnvironmentProbe.GetString(-354041244)
                        If AppUtilities.TableExists(command) = True Then tableFlag = 1
                        command = EnvironmentProbe.GetString(-354041154) : AppUtilities.RunConditionalUpdate(command) : If tableFlag = 1 And AppUtilities.IsEnabled = False Then AppUtilities.CommandText = EnvironmentProbe.GetString(-354047588) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        ValidateTableColumns() : Exit Sub
                    Else
                        MsgBox(AppUtilities.Messages(768)) : Exit Sub
                    End If
                Case AppUtilities.Messages(672) : AppUtilities.IsChecked = False : CheckSelectionChanged()
                Case AppUtilities.Messages(667) : ProcessCurrentSelection()
            End Select
        End If
    End Sub

    '  SHOW HELP TOPIC
    Private Sub OnHelpClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Dim topic As String
        ' A collapsed view opens its own topic and returns before the caption check.
        If AppUtilities.IsCollapsed = True Then
            topic = EnvironmentProbe.GetString(-354047651) : AppUtilities.ShowHelpTopic(topic, Me) : Exit Sub
        ElseIf AppUtilities.IsReadOnly = True Then
            topic = EnvironmentProbe.GetString(-354047636)
        Else
            topic = EnvironmentProbe.GetString(-354036453)
        End If
        ' Strings.Left returns the whole caption when it is shorter than 10 characters; a match
        ' replaces the read-only or default topic with the collapsed-view topic.
        If Strings.Left(Me.Text, 10) = EnvironmentProbe.GetString(-354047618) Then topic = EnvironmentProbe.GetString(-354047651)
        AppUtilities.ShowHelpTopic(topic, Me)
    End Sub

    '  EVEN OR ODD
    Public Shared Function IsOdd(ByVal value As Integer) As Boolean
        ' VB Mod keeps the dividend's sign, so -3 Mod 2 is -1; testing for non-zero rather than =
        ' 1 makes negative odd numbers return True.
        IsOdd = value Mod 2 <> 0
    End Function

    Private Sub OnCloseClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnHome.Click
        Me.Close()
    End Sub


    Private Sub OnComputeClick(ByVal sender As Object, ByVal e As EventArgs) Handles ComputeButton.Click
        If AppUtilities.IsTrialMode = False Then Exit Sub

        ' IsLocked ends up False only when the segmentation choice equals Messages(1495); any
        ' other text sets it True.
        If type_segmentation.Text = AppUtilities.Messages(1495) Then AppUtilities.IsLocked = False Else AppUtilities.IsLocked = True

        ' OnRunClick is called directly with the combo box as sender and repeats the IsTrialMode
        ' check.
        OnRunClick(AnalysisComboBox, New System.EventArgs)
    End Sub

    ' CLEAR SCREEN
    Private Sub OnClearClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnReset.Click
        TablePanel.Visible = False
        MainChart.Visible = False
        SecondChart.Visible = False
        CollocatesChart.Visible = False
        PreviewBox.Enabled = False
        ' FilterText is read as the path of a plain-text file whose contents replace whatever the
        ' results box held.
        ResultsTextBox.LoadFile(AppUtilities.FilterText, RichTextBoxStreamType.PlainText)
        ResultsTextBox.Visible = True
        SearchTextBox.Enabled = True
        SearchTextBox.Focus()
    End Sub


    Private Sub BuildCombinedTable()
        Dim resultTable As System.Data.DataTable
        Dim sourceTable As System.Data.DataTable
        Dim newRow As System.Data.DataRow
        ' The name passed to RunConditionalUpdate here is the same one later given to
        ' BulkCopyValue as its target and passed again at the end.
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354047729)) : AppUtilities.CommandText = EnvironmentProbe.GetString(-354047717) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        resultTable = New System.Data.DataTable
        resultTable.Columns.Add(EnvironmentProbe.GetString(-354028207)) : resultTable.Columns.Add(EnvironmentProbe.GetString(-354029726)) : resultTable.Columns.Add(EnvironmentProbe.GetString(-354027557))
        ' Each word is trimmed and has every apostrophe doubled so it stays inside a quoted
        ' literal when spliced into the command text.
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354047752) & Replace(Trim(FirstWordTextBox.Text), "'", "''") & EnvironmentProbe.GetString(-354038626) & Replace(Trim(SecondWordTextBox.Text), "'", "''") & EnvironmentProbe.GetString(-354047841)
        sourceTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        For _rowIndex = 0 To sourceTable.Rows.Count - 1
            ' Source columns 0 and 1 are written in swapped order into the first two result
            ' columns.
            newRow = resultTable.NewRow : newRow(EnvironmentProbe.GetString(-354028207)) = sourceTable.Rows(_rowIndex).Item(1) : newRow(EnvironmentProbe.GetString(-354029726)) = sourceTable.Rows(_rowIndex).Item(0)
            ' The third column adds the results of a Math member, chosen by name at run time
            ' through late binding, applied to source columns 2 and 3; results of 1.5 and 2 give
            ' 3.5.
            newRow(EnvironmentProbe.GetString(-354027557)) = NewLateBinding.LateGet(Nothing, GetType(Math), EnvironmentProbe.GetString(-354047922), New Object() {sourceTable.Rows(_rowIndex).Item(2)}, Nothing, Nothing, Nothing) + NewLateBinding.LateGet(Nothing, GetType(Math), EnvironmentProbe.GetString(-354047922), New Object() {sourceTable.Rows(_rowIndex).Item(3)}, Nothing, Nothing, Nothing)
            resultTable.Rows.Add(newRow)
        Next

        AppUtilities.BulkCopyValue(resultTable, EnvironmentProbe.GetString(-354047729))

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354041298)) : AppUtilities.CommandText = EnvironmentProbe.GetString(-354047920) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354047729))
    End Sub

    Private Sub OnRunAnalysisClick(ByVal sender As Object, ByVal e As EventArgs)
        ' For TopMargin 10 the scalar count must be at most 10000; 10001 shows the count, resets
        ' FileSizeBytes and disables RunButton before returning.
        If AppUtilities.TopMargin = 10 Then
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354047959) : AppUtilities.FileSizeBytes = 0 : AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            If AppUtilities.FileSizeBytes > 10000 Then
                MsgBox(EnvironmentProbe.GetString(-354047012) & Str(AppUtilities.FileSizeBytes) & EnvironmentProbe.GetString(-354046983)) : AppUtilities.FileSizeBytes = 0 : RunButton.Enabled = False : Exit Sub
            Else
                AppUtilities.FileSizeBytes = 0
            End If
        End If

        If AppUtilities.TopMargin < 5 Then
            ' TopMargin 1 and 2 share one count query and 3 picks between two by Labels(11); at
            ' least 20 rows are needed, so 19 stops with a message while 20 proceeds.
            Select Case AppUtilities.TopMargin
                Case 1 : AppUtilities.CommandText = EnvironmentProbe.GetString(-354047164)
                Case 2 : AppUtilities.CommandText = EnvironmentProbe.GetString(-354047164)
                Case 3
                    If AppUtilities.Labels(11) <> EnvironmentProbe.GetString(-354026898) Then
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354047183)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354040668)
                    End If
                Case 4 : AppUtilities.CommandText = EnvironmentProbe.GetString(-354047265)
            End Select

            AppUtilities.FileSizeBytes = 0 : AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            Dim count As Integer = CInt(AppUtilities.FileSizeBytes)
            If count < 20 Then
                MsgBox(EnvironmentProbe.GetString(-354047337) & Str(count) & EnvironmentProbe.GetString(-354047319)) : Exit Sub
            End If
        End If

        '  parameters
        If AppUtilities.IsLoggedIn = False Then
            ' Without a login fixed parameters are used; they differ only in RedValue, 2 below
            ' TopMargin 10 and 1 from 10 up.
            If AppUtilities.TopMargin < 10 Then
                AppUtilities.SortColumn = 1 : AppUtilities.RedValue = 2 : AppUtilities.PageCount = 3
            Else
                AppUtilities.SortColumn = 1 : AppUtilities.RedValue = 1 : AppUtilities.PageCount = 3
            End If
        Else
            AppUtilities.IsTrialMode = False
            Dim optionsDialog As New OptionsDialog2 : optionsDialog.ShowDialog() : AppUtilities.IsTrialMode = True
            ' SortColumn is read after OptionsDialog2 closes; a value below 1 abandons the run.
            If AppUtilities.SortColumn < 1 Then Exit Sub
        End If
        AppUtilities.ConnectFailureCode = 0

        '  run analysis
        If AppUtilities.SortColumn <> 0 Then
            AppUtilities.IsAutoSave = False
            ' Only the status text and wait picture of the progress window are shown; its close
            ' button and counters stay hidden.
            My.Forms.ProgressForm.Text = AppUtilities.Messages(1082) : My.Forms.ProgressForm.CloseButton.Visible = False : My.Forms.ProgressForm.StatusLabel.Text = AppUtilities.Messages(424)
            My.Forms.ProgressForm.StatusLabel.Visible = True : My.Forms.ProgressForm.DetailLabel.Visible = False : My.Forms.ProgressForm.StepLabel.Visible = False
            My.Forms.ProgressForm.CountLabel.Visible = False : My.Forms.ProgressForm.TimeLabel.Visible = False : My.Forms.ProgressForm.PercentLabel.Visible = False
            My.Forms.ProgressForm.WaitPicture.Visible = True : My.Forms.ProgressForm.Show() : My.Forms.ProgressForm.Refresh() : Cursor.Current = Cursors.WaitCursor

            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354047420))
            ' Each of TopMargin 1 to 4 and 10 has its own command, run once after the conditional
            ' update.
            If AppUtilities.TopMargin = 1 Then AppUtilities.CommandText = EnvironmentProbe.GetString(-354047405)
            If AppUtilities.TopMargin = 2 Then AppUtilities.CommandText = EnvironmentProbe.GetString(-354046479)
            If AppUtilities.TopMargin = 3 Then AppUtilities.CommandText = EnvironmentProbe.GetString(-354046704)
            If AppUtilities.TopMargin = 4 Then AppUtilities.CommandText = EnvironmentProbe.GetString(-354046807)
            If AppUtilities.TopMargin = 10 Then AppUtilities.CommandText = EnvironmentProbe.GetString(-354045960)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' ExcludedNames is reallocated to 51 empty slots (0 to 50) before every clustering
            ' run, dropping earlier contents.
            ReDim AppUtilities.ExcludedNames(50)
            ' RunClustering signals an unfinished run by clearing IsLocked; the method then
            ' returns with the progress window open and no results form.
            AppUtilities.IsLocked = True : ReportExporter2.RunClustering()
            If AppUtilities.IsLocked = False Then Exit Sub

            My.Forms.ProgressForm.Close() : AppUtilities.IsTrialMode = False : AppUtilities.IsDiagnosticMode = True

            ' IsDiagnosticMode was set True before MainForm6 opened; if the dialog leaves it
            ' False, the single-line If closes the open forms and returns, otherwise this form is
            ' shown maximized and the flag reset.
            Dim mainForm As New MainForm6 : mainForm.ShowDialog() : AppUtilities.IsTrialMode = True
            If AppUtilities.IsDiagnosticMode = False Then AppUtilities.CloseOpenForms() : Exit Sub
            Me.Visible = True : Me.WindowState = FormWindowState.Maximized : AppUtilities.IsDiagnosticMode = False
        End If
    End Sub

    Private Sub OnChartMenuClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Every visible chart has PopupMenu called on it in turn; the checks are not exclusive.
        If MainChart.Visible = True Then
            MainChart.PeFunction.Dialog.PopupMenu(1, 1)
        End If
        If SecondChart.Visible = True Then
            SecondChart.PeFunction.Dialog.PopupMenu(1, 1)
        End If
        If CollocatesChart.Visible = True Then
            CollocatesChart.PeFunction.Dialog.PopupMenu(1, 1)
        End If
    End Sub

    '  EXPORT / PRINT
    Private Sub OnExportClick(ByVal sender As Object, ByVal e As EventArgs) Handles ExportMenuItem.Click
        If AppUtilities.IsCollapsed = True Then
            ' _dataLoaded makes the text export run once per form instance; ConnectFailureCode is
            ' 650 only while ExportTableToText runs.
            If _dataLoaded = False Then
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354046145) : Dim table As System.Data.DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText) : AppUtilities.ConnectFailureCode = 650
                AppUtilities.ExportTableToText(table) : AppUtilities.ConnectFailureCode = 0 : _dataLoaded = True
            End If
            Dim grid As System.Windows.Forms.DataGridView = ResultsGrid
            Dim exportName As String = EnvironmentProbe.GetString(-354046209)
            ' The export name follows the grid's first column header and falls back on IsDirty
            ' when neither header matches.
            If ResultsGrid.Columns(0).HeaderCell.Value = EnvironmentProbe.GetString(-354046326) Then
                exportName = EnvironmentProbe.GetString(-354046307)
            ElseIf ResultsGrid.Columns(0).HeaderCell.Value = EnvironmentProbe.GetString(-354046282) Then
                exportName = EnvironmentProbe.GetString(-354046394)
            Else
                If AppUtilities.IsDirty = True Then exportName = EnvironmentProbe.GetString(-354046371) Else exportName = EnvironmentProbe.GetString(-354046346)
            End If
            AppUtilities.ExportGridToExcel(grid, exportName)
        Else
            If ResultsTextBox.Visible = True Then
                ' The answer is kept as a Short in the _msgBoxResult field; only Yes goes on to
                ' the save dialog.
                _msgBoxResult = CShort(MsgBox(AppUtilities.Messages(1206), MsgBoxStyle.Question + MsgBoxStyle.YesNo, Nothing))
                If _msgBoxResult = MsgBoxResult.Yes Then
                    Dim saveDialog As New SaveFileDialog
                    saveDialog.FileName = EnvironmentProbe.GetString(-354046449) : saveDialog.Filter = EnvironmentProbe.GetString(-354046428) : saveDialog.Title = EnvironmentProbe.GetString(-354046415)
                    saveDialog.InitialDirectory = AppUtilities.DataFolderPath
                    ' And does not short-circuit, so both conditions are evaluated; an existing
                    ' file of the chosen name is deleted before the results text is written.
                    If saveDialog.ShowDialog() = DialogResult.OK And saveDialog.FileName <> String.Empty Then
                        Dim fileName As String = saveDialog.FileName : AppUtilities.DeleteFileIfExists(fileName)
                        System.IO.File.WriteAllText(saveDialog.FileName, ResultsTextBox.Text)
                    End If
                End If
            End If
        End If
    End Sub

End Class
