Partial Friend NotInheritable Class ChartForm3
    Inherits Form

#Region " GALLERY "

    ''' <summary>
    ''' Runs the gallery command for the current stage. The same item index means a different
    ''' command in each branch: the paused list first, then LevelIndex 1 to 5. The wait cursor is
    ''' set on every call, but only a Selected change runs a command.
    ''' </summary>
    Private Sub HandleGalleryItemSelection(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.NGalleryItemSelectionChangedEventArgs) Handles ImageGallery.ItemSelectionChanged
        Dim sCode As String
        AppUtilities.IsServerReachable = False
        Cursor.Current = Cursors.WaitCursor

        If e.Change = Nevron.UI.WinForm.Controls.GalleryItemSelectionChange.Selected Then
            ' The paused state is checked before LevelIndex, so while paused these items apply at
            ' every stage. Each paused branch leaves through the Exit Sub after the If chain.
            If AppUtilities.IsPaused Then
                If e.Item.Index = 0 Then
                    AppUtilities.IsRecording = False
                    ' ShowDialog is modal. IsRecording is cleared before the dialog opens and
                    ' again after it returns, so recording is off afterwards whatever the dialog
                    ' did.
                    Dim hb As New HeatMapForm
                    hb.ShowDialog()
                    GridRadio.Checked = False
                    AppUtilities.IsRecording = False
                ElseIf e.Item.Index = 1 Then
                    SortComboBox.Text = ResetButton2.Text
                    OnCommandClick(SortComboBox, New System.EventArgs)
                ElseIf e.Item.Index = 2 Then
                    OnReportClick(CloseButton, New System.EventArgs)
                ElseIf e.Item.Index = 3 Then
                    AppUtilities.IsPaused = True
                    AppUtilities.Labels(39) = FilterComboBox.Text
                    AppUtilities.IsRecording = False
                    ' Labels(39) takes the filter text before the modal dialog opens, so that text
                    ' is in place while the dialog runs.
                    Dim gmForm As New MainForm14
                    gmForm.ShowDialog()
                    StackedRadio.Checked = True
                    AppUtilities.IsRecording = False
                ElseIf e.Item.Index = 4 Then
                    UnitComboBox.Text = AppUtilities.Messages(595) & EnvironmentProbe.GetString(-354060868)
                    ' The chart data is loaded before the grid is hidden and the margin panel
                    ' shown.
                    LoadChartData3()
                    DataGrid.Visible = False
                    MarginPanel.Visible = True
                    Exit Sub
                ElseIf e.Item.Index = 5 Then
                    PercentRadio.Checked = True
                ElseIf e.Item.Index = 6 Then
                    UnitComboBox.Text = AppUtilities.Messages(1309)
                    Call UnitComboBox.Focus()
                ElseIf e.Item.Index = 7 Then
                    CalculateAndOpen(RefreshButton2, New System.EventArgs)
                ElseIf e.Item.Index = 8 Then
                    ' At LevelIndex 5 this item only shows a message and returns, before the
                    ' conditional update runs.
                    If AppUtilities.LevelIndex = 5 Then MsgBox(EnvironmentProbe.GetString(-353902509)) : Exit Sub
                    ' BoxedFlag is reset right after the conditional update and before the chart
                    ' is reloaded.
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354060321)) : AppUtilities.BoxedFlag = False
                    LoadChart2()
                ElseIf e.Item.Index = 9 Then
                    OpenHiddenDialog()
                End If
                Exit Sub
            Else
                If AppUtilities.LevelIndex = 1 Then
                    If e.Item.Index = 0 Then
                        ' When Labels(4) is empty, item 0 does nothing.
                        If AppUtilities.Labels(4) <> String.Empty Then
                            Statistics.ImportFromEditBox()
                            Exit Sub
                        End If
                    ElseIf e.Item.Index = 1 Then
                        Me._viewMode = 2 : Call ResetAndBuildChart()
                    ElseIf e.Item.Index = 2 Then
                        Me._viewMode = 4
                        AppUtilities.Labels(12) = EnvironmentProbe.GetString(-354082941)
                        ' _viewMode and Labels(12) are set before this check, so they stay changed
                        ' even when the table is missing and the dialog never opens.
                        If Not (AppUtilities.TableExists(EnvironmentProbe.GetString(-354069216))) Then Exit Sub
                        ' IsTrialMode is False only while the export dialog is open and is set
                        ' back to True when it closes. The EndIndex, Labels(12) and LastErrorCode
                        ' writes follow that.
                        AppUtilities.IsTrialMode = False
                        Dim exportDialog As New ExportForm
                        Call exportDialog.ShowDialog()
                        AppUtilities.IsTrialMode = True
                        AppUtilities.EndIndex = 9
                        AppUtilities.Labels(12) = String.Empty
                        AppUtilities.LastErrorCode = 1111
                    ElseIf e.Item.Index = 3 Then
                        Me._viewMode = 1 : Call BuildPolarPlot()
                    ElseIf e.Item.Index = 4 Then
                        LoadStatisticsGrid() : Exit Sub
                    ElseIf e.Item.Index = 5 Then
                        ExportRows() : Exit Sub
                    ElseIf e.Item.Index = 6 Then
                        Me._viewMode = 4
                        AppUtilities.Labels(12) = EnvironmentProbe.GetString(-354082941)
                        LoadSummaryGrid()
                    ElseIf e.Item.Index = 7 Then
                        RunAnalysis(ApplyButton, New System.EventArgs)
                    ElseIf e.Item.Index = 8 Then
                        Me._viewMode = 4
                        AppUtilities.Labels(12) = EnvironmentProbe.GetString(-354082941)
                        If Not (AppUtilities.TableExists(EnvironmentProbe.GetString(-354069216))) Then Exit Sub
                        MsgBox(EnvironmentProbe.GetString(-353902579))
                        ' IsTrialMode is left False after this dialog closes.
                        AppUtilities.IsTrialMode = False
                        Dim importDialog As New ExportForm
                        Call importDialog.ShowDialog()
                    ElseIf e.Item.Index = 9 Then
                        RunAnalysis(ApplyButton, New System.EventArgs)
                    ElseIf e.Item.Index = 10 Then
                        FormatBox.Text = AppUtilities.Messages(1309) : Call HandleCommandClick(FormatBox, New System.EventArgs) : Call OnCheckDocumentsClick(Me, New System.EventArgs)
                    ElseIf e.Item.Index = 11 Then
                        MsgBox(EnvironmentProbe.GetString(-354109780))
                    End If
                ElseIf AppUtilities.LevelIndex = 2 Then
                    ' Every level-2 item needs text in both NextButton2 and PreviousButton. Or
                    ' evaluates both sides, which costs nothing here because both are plain
                    ' property reads.
                    If NextButton2.Text = String.Empty Or PreviousButton.Text = String.Empty Then
                        MsgBox(EnvironmentProbe.GetString(-353902536))
                        Exit Sub
                    ElseIf e.Item.Index = 0 Then
                        FormatBox.Text = AppUtilities.Messages(363) : Call HandleCommandClick(FormatBox, New System.EventArgs)
                    ElseIf e.Item.Index = 1 Then
                        DispatchCommand(ClearButton, New System.EventArgs)
                    ElseIf e.Item.Index = 2 Then
                        FormatBox.Text = EnvironmentProbe.GetString(-354061252) : Call HandleCommandClick(FormatBox, New System.EventArgs)
                    ElseIf e.Item.Index = 3 Then
                        FormatBox.Text = AppUtilities.Messages(595) : Call HandleCommandClick(FormatBox, New System.EventArgs)
                    ElseIf e.Item.Index = 4 Then
                        MsgBox(EnvironmentProbe.GetString(-353902579))
                        DispatchCommand(ClearButton, New System.EventArgs)
                    ElseIf e.Item.Index = 5 Then
                        FormatBox.Text = AppUtilities.Messages(595) : Call HandleCommandClick(FormatBox, New System.EventArgs)
                    ElseIf e.Item.Index >= 6 Then
                        MsgBox(EnvironmentProbe.GetString(-354109780))
                    End If
                ElseIf AppUtilities.LevelIndex = 3 And AppUtilities.IsPaused = False Then
                    If e.Item.Index = 0 Then
                        FormatBox.Text = UCase(AppUtilities.Messages(796)) : Call HandleCommandClick(FormatBox, New System.EventArgs)
                    ElseIf e.Item.Index = 1 Then
                        ' Item 1 is refused while InputLength is non-zero, before the Labels(4)
                        ' check.
                        If AppUtilities.LevelIndex = 3 And AppUtilities.InputLength <> 0 Then MsgBox(EnvironmentProbe.GetString(-353901696)) : Exit Sub
                        If AppUtilities.Labels(4) <> String.Empty Then
                            Statistics.ImportFromEditBox()
                            Exit Sub
                        End If
                    ElseIf e.Item.Index = 2 Then
                        ' ButtonCaptions must be filled before level-3 items run. Indexes 1, 4, 12
                        ' and 15 are read, so the array needs at least 16 entries or these items
                        ' throw.
                        SortBox.Text = ButtonCaptions(1)
                        DispatchCommand(ClearButton, New System.EventArgs)
                    ElseIf e.Item.Index = 3 Then
                        SortBox.Text = ButtonCaptions(15)
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354060321)) : AppUtilities.BoxedFlag = False
                        LoadChart2()
                    ElseIf e.Item.Index = 4 Then
                        LoadStatisticsGrid()
                        Exit Sub
                    ElseIf e.Item.Index = 5 Then
                        ' The grid is docked to fill the form and the help browser is hidden
                        ' before the table is loaded into the grid.
                        DataGrid.Dock = DockStyle.Fill
                        HelpBrowser.Visible = False
                        LoadTableGrid()
                    ElseIf e.Item.Index = 6 Then
                        FormatBox.Text = UCase(EnvironmentProbe.GetString(-354060913))
                        HandleCommandClick(FormatBox, New System.EventArgs)
                    ElseIf e.Item.Index = 7 Then
                        OnSearchClick(Nothing, Nothing)
                    ElseIf e.Item.Index = 8 Then
                        ' Items 8 to 11 first require ApplyButton to be enabled, then the table
                        ' check. Only item 9 falls back to a search instead of a message when the
                        ' table is missing.
                        If ApplyButton.Enabled = False Then MsgBox(EnvironmentProbe.GetString(-353901646)) : Exit Sub
                        If AppUtilities.TableExists(EnvironmentProbe.GetString(-354062544)) = False Then
                            MsgBox(EnvironmentProbe.GetString(-353901736))
                        Else
                            RunAnalysis(Nothing, Nothing)
                        End If
                    ElseIf e.Item.Index = 9 Then
                        If ApplyButton.Enabled = False Then MsgBox(EnvironmentProbe.GetString(-353901646)) : Exit Sub
                        If AppUtilities.TableExists(EnvironmentProbe.GetString(-354062544)) = False Then
                            Call OnSearchClick(Nothing, Nothing)
                        Else
                            FormatBox.Text = AppUtilities.Messages(1309) : Call HandleCommandClick(FormatBox, New System.EventArgs)
                        End If
                    ElseIf e.Item.Index = 10 Then
                        If ApplyButton.Enabled = False Then MsgBox(EnvironmentProbe.GetString(-353901646)) : Exit Sub
                        If AppUtilities.TableExists(EnvironmentProbe.GetString(-354062544)) = False Then
                            MsgBox(EnvironmentProbe.GetString(-353901736))
                        Else
                            SortBox.Text = ButtonCaptions(4)
                            DispatchCommand(SortBox, New System.EventArgs)
                        End If
                    ElseIf e.Item.Index = 11 Then
                        If ApplyButton.Enabled = False Then MsgBox(EnvironmentProbe.GetString(-353901646)) : Exit Sub
                        If AppUtilities.TableExists(EnvironmentProbe.GetString(-354062544)) = False Then
                            MsgBox(EnvironmentProbe.GetString(-353901736))
                        Else
                            SortBox.Text = ButtonCaptions(12)
                            DispatchCommand(SortBox, New System.EventArgs)
                        End If
                    End If
                ElseIf AppUtilities.LevelIndex = 4 Then
                    If e.Item.Index = 0 Then
                        LanguageBox.Text = AppUtilities.Messages(1309)
                        HandleActionClick(LanguageBox, New System.EventArgs)
                    ElseIf e.Item.Index = 1 Then
                        RunProximityAnalysis()
                    ElseIf e.Item.Index = 2 Then
                        LanguageBox.Text = AppUtilities.Messages(350)
                        HandleActionClick(FormatBox, New System.EventArgs)
                    ElseIf e.Item.Index = 3 Then
                        LanguageBox.Text = EnvironmentProbe.GetString(-354064837)
                        HandleActionClick(FormatBox, New System.EventArgs)
                    ElseIf e.Item.Index = 4 Then
                        BindGridData()
                    ElseIf e.Item.Index = 5 Then
                        ThemeBox.Text = UCase(AppUtilities.Messages(578))
                        RunCompareCommand(ThemeBox, New System.EventArgs)
                    ElseIf e.Item.Index = 6 Then
                        ' DataGridViewCellEventArgs takes column then row, so this acts as a click
                        ' on the first cell of the first row, with the form as sender.
                        Dim cellArgs As New DataGridViewCellEventArgs(0, 0)
                        Call GridCellClicked(Me, cellArgs)
                    ElseIf e.Item.Index = 7 Then
                        ShowNonZeroValues(SecondaryButton, New System.EventArgs)
                    ElseIf e.Item.Index = 8 Then
                        ThemeBox.Text = UCase(AppUtilities.Messages(322))
                        ' Both charts are hidden after the frozen-column table loads, so only the
                        ' table is shown.
                        LoadFrozenColumnTable()
                        PrimaryChart.Visible = False
                        SecondaryChart.Visible = False
                    ElseIf e.Item.Index = 9 Then
                        LanguageBox.Text = EnvironmentProbe.GetString(-354064841)
                        HandleActionClick(LanguageBox, New System.EventArgs)
                    ElseIf e.Item.Index = 10 Then
                        ' When BlueValue is 1, the export is replaced by a message.
                        If AppUtilities.BlueValue = 1 Then
                            MsgBox(EnvironmentProbe.GetString(-353901804))
                        Else
                            ExportToFile()
                        End If
                    ElseIf e.Item.Index = 11 Then
                        ' The amount dialog opens only while ZoomBox is enabled. Otherwise a
                        ' message explains why.
                        If ZoomBox.Enabled Then
                            OpenAmountDialog(ZoomBox, New System.EventArgs)
                        Else
                            MsgBox(EnvironmentProbe.GetString(-353901859))
                        End If
                    End If
                ElseIf AppUtilities.LevelIndex = 5 Then
                    If AppUtilities.IsPaused = True Then
                        If e.Item.Index = 0 Then
                            AppUtilities.IsRecording = False
                            Dim hb As New HeatMapForm
                            hb.ShowDialog()
                            GridRadio.Checked = False
                            AppUtilities.IsRecording = False
                        ElseIf e.Item.Index = 1 Then
                            SortComboBox.Text = ResetButton2.Text
                            OnCommandClick(SortComboBox, New System.EventArgs)
                        ElseIf e.Item.Index = 2 Then
                            OnReportClick(CloseButton, New System.EventArgs)
                        ElseIf e.Item.Index = 3 Then
                            AppUtilities.IsPaused = True
                            AppUtilities.Labels(39) = FilterComboBox.Text
                            AppUtilities.IsRecording = False
                            Dim gmForm As New MainForm14
                            gmForm.ShowDialog()
                            StackedRadio.Checked = True
                            AppUtilities.IsRecording = False
                        ElseIf e.Item.Index = 4 Then
                            LoadChartData()
                            DataGrid.Visible = False
                            MarginPanel.Visible = True
                            Exit Sub
                        ElseIf e.Item.Index = 5 Then
                            UnitComboBox.Text = AppUtilities.Messages(1309)
                            Call UnitComboBox.Focus()
                        ElseIf e.Item.Index = 6 Then
                            CalculateAndOpen(RefreshButton2, New System.EventArgs)
                        ElseIf e.Item.Index = 7 Then
                            MsgBox(EnvironmentProbe.GetString(-353901943))
                        ElseIf e.Item.Index = 8 Then
                            OpenHiddenDialog()
                        End If
                    Else
                        If e.Item.Index = 0 Then
                            FontBox.Text = (AppUtilities.Messages(1009) & EnvironmentProbe.GetString(-354060984))
                            HandleActionClick2(FontBox, New System.EventArgs)
                        ElseIf e.Item.Index = 1 Then
                            MeasureComboBox.Text = (AppUtilities.Messages(595) & EnvironmentProbe.GetString(-354060868))
                            RunSelectedAction(MeasureComboBox, New System.EventArgs)
                        ElseIf e.Item.Index = 2 Then
                            FontBox.Text = (AppUtilities.Messages(315))
                            HandleActionClick2(FontBox, New System.EventArgs)
                        ElseIf e.Item.Index = 3 Then
                            LoadAndSortGridData()
                            Exit Sub
                        ElseIf e.Item.Index = 4 Then
                            ' Labels(62) holds its value only for the duration of this
                            ' LoadAndSortGridData call and is cleared right after.
                            AppUtilities.Labels(62) = EnvironmentProbe.GetString(-353901893) : Call LoadAndSortGridData() : AppUtilities.Labels(62) = String.Empty
                            AppUtilities.LastError = EnvironmentProbe.GetString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-353902003)
                            ' The filter is applied only while the form is visible.
                            If Me.Visible = True Then
                                Dim grid As DataGridView = DataGrid
                                Dim table As New DataTable
                                ' TryCast gives Nothing when the grid is bound to anything other
                                ' than a DataTable. The New DataTable above is always replaced.
                                table = TryCast(grid.DataSource, DataTable)
                                Statistics.ApplyTableFilter(table, sCode)
                            End If
                        ElseIf e.Item.Index = 5 Then
                            PrepareGrid()
                        ElseIf e.Item.Index = 6 Then
                            MeasureComboBox.Text = (AppUtilities.Messages(1309))
                            RunSelectedAction(MeasureComboBox, New System.EventArgs)
                        ElseIf e.Item.Index = 7 Then
                            FontBox.Text = EnvironmentProbe.GetString(-353901963)
                            HandleActionClick2(FontBox, New System.EventArgs)
                        ElseIf e.Item.Index = 8 Then
                            OnReportClick(CloseButton, New System.EventArgs)
                        ElseIf e.Item.Index = 9 Then
                            ' IsHighlighted is cleared after the grid has loaded.
                            LoadGrid()
                            AppUtilities.IsHighlighted = False
                        ElseIf e.Item.Index = 10 Then
                            OnConfigureClick(ResetButton2, New System.EventArgs)
                        ElseIf e.Item.Index = 11 Then
                            OnConfigureClick(ResetButton2, New System.EventArgs)
                        ElseIf e.Item.Index = 12 Then
                            CalculateAndOpen(RefreshButton2, New System.EventArgs)
                        End If
                    End If
                End If
            End If
        End If
        ' Branches that Exit Sub return before this line.
        Cursor.Current = Cursors.Default
    End Sub

#End Region

End Class
