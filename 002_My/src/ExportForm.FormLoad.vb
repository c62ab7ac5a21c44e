' Sets up the export form when it loads: it applies the theme, scales the form to the primary
' screen and fills a table of widths from the tab control. It then branches on the mode string in
' AppUtilities.Labels(12) to choose which buttons and tab pages show, set the title and load that
' mode's data. Afterwards it resizes the grids for the mode and fills the caption box. Queries
' pass through the shared AppUtilities.CommandText, with each count field reset to zero before a
' helper fills it. _columnWidths must be filled before the resizing after the Select, and
' LoadConfiguration acts only for the two modes that call it.
Imports System.Math
Imports Microsoft.VisualBasic.FileIO

Partial Public NotInheritable Class ExportForm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Runs the steps in a fixed order: widen for one mode, scale, compute widths from the scaled
    ''' tab control, configure per mode, then resize. Moving the width table above ScaleForm would
    ''' base it on unscaled sizes.
    ''' </summary>
    Private Sub HandleLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call AppUtilities.ApplyTheme(Me)
        ' RGB puts red in the low byte and FromOle reads it back the same way, so the colour is
        ' R=236, G=233, B=216.
        MainTabs.Top = StripMENU.Height : Me.Icon = My.Forms.MainForm.Icon : Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(236, 233, 216))
        Dim Massimo_SchermoX, Massimo_SchermoY As Integer
        ' Widening happens before ScaleForm, so the scaler works from the enlarged sizes.
        If AppUtilities.Labels(12) = EnvironmentProbe.GetText(-353957923) Then
            ' The Double result is converted back to an Integer width. For example, Width 800
            ' gives 800 + 224 = 1024.
            Me.Width = Me.Width + Me.Width * 28 / 100
            MainTabs.Width = MainTabs.Width + MainTabs.Width * 32 / 100
            ResultGrid.Width = ResultGrid.Width + ResultGrid.Width * 20 / 100
        End If
        Massimo_SchermoX = Screen.PrimaryScreen.Bounds.Width
        Massimo_SchermoY = Screen.PrimaryScreen.Bounds.Height
        Dim scaler As New FormScaler
        ' The height is passed before the width.
        Call scaler.ScaleForm(Me, Massimo_SchermoY, Massimo_SchermoX)
        ' Gives indices 0 to 10. Only 1 to 10 are filled, each as a percentage of the scaled
        ' MainTabs.Width.
        ReDim _columnWidths(10)
        For _rowIndex = 1 To 10
            ' With MainTabs.Width 600, index 1 is 259.98 and index 10 is 525.42, and both are
            ' rounded wherever they are used as pixel sizes.
            _columnWidths(1) = MainTabs.Width * 43.33 / 100
            _columnWidths(2) = MainTabs.Width * 46.66 / 100
            _columnWidths(3) = MainTabs.Width * 47.5 / 100
            _columnWidths(4) = MainTabs.Width * 48.33 / 100
            _columnWidths(5) = MainTabs.Width * 49.33 / 100
            _columnWidths(6) = MainTabs.Width * 53.33 / 100
            _columnWidths(7) = MainTabs.Width * 56.66 / 100
            _columnWidths(8) = MainTabs.Width * 66.66 / 100
            _columnWidths(9) = MainTabs.Width * 83.33 / 100
            _columnWidths(10) = MainTabs.Width * 87.57 / 100
        Next
        ' Tooltips are set once for all modes, and each branch below only changes which buttons
        ' are visible.
        InfoButton.ToolTipText = AppUtilities.Messages(185) : ExportButton.ToolTipText = AppUtilities.Messages(891) : OptionsButton.ToolTipText = EnvironmentProbe.GetText(-353510118) : HeadingsButton.ToolTipText = EnvironmentProbe.GetText(-353510091)
        Select Case AppUtilities.Labels(12)
            Case EnvironmentProbe.GetText(-354082941)
                HeadingsButton.Visible = False : ExportButton.Visible = True : InfoButton.Visible = True : OptionsButton.Visible = False : BigramsButton.Visible = False
                MainTabs.TabPages.Item(0).Text = UCase(AppUtilities.Labels(4))
                MainTabs.Controls.Remove(SecondPage)
                MainTabs.Controls.Remove(ThirdPage)
                ' Shrinks the height by 3%, for example 500 becomes 485.
                Me.Height = Me.Height - Me.Height * 3 / 100
                Cursor.Current = System.Windows.Forms.Cursors.WaitCursor          ' cursore ad orologio
                _baseTitle = AppUtilities.Labels(4)
                ' Each helper takes its query from the shared CommandText. Its result field is
                ' zeroed first, so a call that does not write it leaves a count of 0. CInt throws
                ' OverflowException if the value exceeds the Integer range.
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353510197)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                _firstCount = CInt(AppUtilities.FileSizeBytes)
                If AppUtilities.Labels(1) = EnvironmentProbe.GetText(-354062089) Then
                    If AppUtilities.Labels(2) = EnvironmentProbe.GetText(-354029095) Then
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-353510154) & AppUtilities.Labels(3) & EnvironmentProbe.GetText(-354061197)
                        AppUtilities.TotalBytes = 0
                        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.TotalBytes)
                        _lineCount = CInt(AppUtilities.TotalBytes)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-353510212) & AppUtilities.Labels(2) & EnvironmentProbe.GetText(-353965080) & AppUtilities.Labels(3) & EnvironmentProbe.GetText(-353510344)
                        AppUtilities.TotalBytes = 0
                        AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
                        _lineCount = CInt(AppUtilities.TotalBytes)
                    End If
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353509437)
                    AppUtilities.TotalBytes = 0
                    AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
                    _lineCount = CInt(AppUtilities.TotalBytes)
                End If
                ' When this flag is set, this query replaces whatever _lineCount the branches
                ' above produced.
                If AppUtilities.StateCodes(49) Then
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353509381)
                    AppUtilities.TotalBytes = 0
                    AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.TotalBytes)
                    _lineCount = CInt(AppUtilities.TotalBytes)
                End If
                Me.Text = EnvironmentProbe.GetText(-353509460) & UCase(_baseTitle) & EnvironmentProbe.GetText(-354083468)
                ' LoadConfiguration overwrites CommandText again, which is harmless here because
                ' nothing after it reads the earlier query.
                LoadConfiguration() : ExportButton.Visible = True : AppUtilities.IsTrialMode = True
                Cursor.Current = System.Windows.Forms.Cursors.Default          ' cursore freccia
            Case EnvironmentProbe.GetText(-354115373)
                HeadingsButton.Visible = False : ExportButton.Visible = True : InfoButton.Visible = True : OptionsButton.Visible = True : BigramsButton.Visible = False
                If AppUtilities.SortColumn = 1 Then
                    Me.Text = AppUtilities.Messages(1082) & EnvironmentProbe.GetText(-353509441)
                Else : Me.Text = AppUtilities.Messages(1082) & EnvironmentProbe.GetText(-353509548)
                End If
                ' Str gives positive numbers a leading space, so items look like " 1".
                ' CategoryCombo.Text is built with Str too, so it matches the item format. If
                ' FileIndex is below 1, the loop adds nothing.
                CategoryCombo.Items.Clear() : For _rowIndex = 1 To AppUtilities.FileIndex : CategoryCombo.Items.Add(Str(_rowIndex)) : Next : CategoryCombo.Text = Str(AppUtilities.StateCounts(16))
                ' Titles are set on pages 1 and 2 before page 0 is removed. After the removal
                ' those pages become indices 0 and 1, which is what SelectedIndex on the next
                ' lines refers to.
                MainTabs.TabPages.Item(1).Text = UCase(AppUtilities.Messages(1479)) : MainTabs.TabPages.Item(2).Text = AppUtilities.Messages(807)
                MainTabs.TabPages.Remove(MainTabs.TabPages.Item(0))
                MainTabs.Visible = True
                If AppUtilities.StateNames(5) = EnvironmentProbe.GetText(-353940097) Then MainTabs.SelectedIndex = 1 Else MainTabs.SelectedIndex = 0
                CategoryCombo.Visible = True
                _statusText = AppUtilities.Messages(264)
                CategoryLabel.ForeColor = System.Drawing.Color.Blue : CategoryCombo.Visible = True
                CategoryCombo.Refresh()
                _footerText = UCase(AppUtilities.Messages(246))
                CategoryLabel.ForeColor = System.Drawing.Color.Blue : VocabularyLabel.ForeColor = System.Drawing.Color.Blue
                ' The same StateNames(5) test decides both which grid loader runs and, on the next
                ' lines, which source and footer texts replace the ones set above.
                If AppUtilities.StateNames(5) = EnvironmentProbe.GetText(-353940097) Then LoadSummaryGrid() Else BuildDistributionReport()
                If AppUtilities.StateNames(5) = EnvironmentProbe.GetText(-353940097) Then
                    _dataSource = UCase(AppUtilities.Messages(1480)) & EnvironmentProbe.GetText(-353509531) : _footerText = AppUtilities.Messages(1446) & EnvironmentProbe.GetText(-354188158) & AppUtilities.Messages(946)
                    CategoryCombo.ForeColor = System.Drawing.Color.Blue : VocabularyLabel.ForeColor = System.Drawing.Color.Blue : CategoryCombo.Visible = False
                End If
            Case EnvironmentProbe.GetText(-354080545)
                HeadingsButton.Visible = False : ExportButton.Visible = True : InfoButton.Visible = True : OptionsButton.Visible = False : BigramsButton.Visible = False
                Me.Text = EnvironmentProbe.GetText(-353509515) & AppUtilities.StateNames(1) & EnvironmentProbe.GetText(-353509629) & AppUtilities.StateNames(2) & EnvironmentProbe.GetText(-354096298)
                LoadConfiguration() : Cursor.Current = System.Windows.Forms.Cursors.Default : ExportButton.Enabled = True
                MainTabs.Visible = True : MainTabs.TabPages.Item(0).Text = AppUtilities.Messages(590) : MainTabs.TabPages.Item(1).Text = AppUtilities.Messages(367) : MainTabs.SelectedIndex = 0
                ' Removes the third page only if it is still present, so a form that already lost
                ' it does not fail on Item(2).
                If MainTabs.TabPages.Count = 3 Then MainTabs.TabPages.Remove(MainTabs.TabPages.Item(2))
            Case EnvironmentProbe.GetText(-354346553)
                HeadingsButton.Visible = False : ExportButton.Visible = True : InfoButton.Visible = True : OptionsButton.Visible = True : BigramsButton.Visible = False
                If AppUtilities.StateNames(5) = EnvironmentProbe.GetText(-354347460) Then Me.Text = AppUtilities.Messages(1081) Else Me.Text = AppUtilities.Messages(1080)
                CategoryCombo.Items.Clear() : For _rowIndex = 1 To AppUtilities.StateCounts(17) : CategoryCombo.Items.Add(Str(_rowIndex)) : Next : CategoryCombo.Text = Str(AppUtilities.StateCounts(16))
                OptionsButton.Visible = True : CategoryCombo.Visible = True : _statusText = AppUtilities.Messages(264) : CategoryLabel.ForeColor = System.Drawing.Color.Blue : CategoryCombo.Visible = True
                CategoryCombo.Refresh()
                CategoryCombo.Refresh() : MainTabs.TabPages.Item(0).Text = UCase(AppUtilities.Messages(1479))
                MainTabs.TabPages.Item(1).Text = AppUtilities.Messages(807) : MainTabs.SelectedIndex = 0
                ' The third page is added back only when exactly two pages are present, so the tab
                ' count stays at three or fewer across loads.
                If AppUtilities.IsDirty = True Then
                    If MainTabs.TabPages.Count = 2 Then MainTabs.TabPages.Add(ThirdPage)
                    MainTabs.TabPages.Item(2).Text = AppUtilities.Messages(1360)
                Else
                    If MainTabs.TabPages.Count = 3 Then MainTabs.TabPages.Remove(MainTabs.TabPages.Item(2))
                End If
                ' These assignments run in order, and the last true one wins. StateCounts(9) = 2
                ' or 3 overrides the StateNames(6) choice.
                If AppUtilities.StateNames(6) = EnvironmentProbe.GetText(-354347460) Then MainTabs.SelectedIndex = 2
                If AppUtilities.StateCounts(9) = 2 Then MainTabs.SelectedIndex = 1
                If AppUtilities.StateCounts(9) = 3 Then MainTabs.SelectedIndex = 2
                If AppUtilities.StateCounts(9) = 2 Then
                    LoadGridData()
                Else
                    ' VB's And evaluates both operands. RunQuery runs only when both hold, and
                    ' LoadResultGrid runs for every StateCounts(9) other than 2.
                    If AppUtilities.StateCounts(9) = 3 And AppUtilities.StateNames(6) = EnvironmentProbe.GetText(-354347460) Then RunQuery()
                    LoadResultGrid()
                End If
            Case EnvironmentProbe.GetText(-354041685)
                HeadingsButton.Visible = False : ExportButton.Visible = True : InfoButton.Visible = True : OptionsButton.Visible = False : BigramsButton.Visible = True
                If AppUtilities.IsReadOnly Then Me.Text = AppUtilities.Messages(1027) Else Me.Text = AppUtilities.Messages(1028)
                CategoryCombo.Items.Clear()
                ' When GreenValue is 1 the combo is fixed at items " 1" and " 2". Otherwise it
                ' offers 1 to StateCounts(17).
                If AppUtilities.GreenValue = 1 Then
                    For _rowIndex = 1 To 2 : CategoryCombo.Items.Add(Str(_rowIndex)) : Next : CategoryCombo.Text = Str(AppUtilities.StateCounts(16))
                Else
                    For _rowIndex = 1 To AppUtilities.StateCounts(17) : CategoryCombo.Items.Add(Str(_rowIndex)) : Next : CategoryCombo.Text = Str(AppUtilities.StateCounts(16))
                End If
                RefreshView()
            Case EnvironmentProbe.GetText(-353957923)
                HeadingsButton.Visible = False : ExportButton.Visible = True : InfoButton.Visible = True : OptionsButton.Visible = False : BigramsButton.Visible = False
                ' SelectedIndex is counted in the page collection after the removal.
                MainTabs.TabPages.Remove(MainTabs.TabPages.Item(0)) : MainTabs.SelectedIndex = 2 : RefreshGrids()
            Case EnvironmentProbe.GetText(-354082927)
                HeadingsButton.Visible = True : ExportButton.Visible = True : InfoButton.Visible = True : OptionsButton.Visible = False : BigramsButton.Visible = False
                Me.Text = AppUtilities.Messages(1030)
                MainTabs.TabPages.Item(0).Text = AppUtilities.Messages(968) : MainTabs.TabPages.Item(1).Text = AppUtilities.Messages(1016) & EnvironmentProbe.GetText(-353509614) : MainTabs.TabPages.Item(2).Text = AppUtilities.Messages(1116)
                MainTabs.SelectedIndex = 1 : BindInitialData()
            Case EnvironmentProbe.GetText(-354058697)
                HeadingsButton.Visible = False : ExportButton.Visible = True : InfoButton.Visible = True : OptionsButton.Visible = False : BigramsButton.Visible = False
                ' CategoryCombo is moved 30 pixels below CategoryLabel.
                Me.Text = AppUtilities.Messages(1410) : ConfigureResultGrid() : _statusText = EnvironmentProbe.GetText(-353509597) & AppUtilities.StateNames(5) & EnvironmentProbe.GetText(-353509583) & AppUtilities.Messages(800) : _dataSource = AppUtilities.Messages(379)
                CategoryCombo.ForeColor = System.Drawing.Color.Blue : CategoryLabel.ForeColor = System.Drawing.Color.Blue : CategoryCombo.Top = CategoryLabel.Top + 30
        End Select
        ' ConfigureView runs after every branch, before the window is shown and the grids are
        ' resized.
        Call ConfigureView()
        WindowState = FormWindowState.Normal
        ' Hide followed by Visible = True sends the already front-most form through a
        ' hide-and-show cycle.
        Me.BringToFront() : Me.Hide() : Me.Visible = True
        ' Each of these width blocks runs only while ResultGrid is visible, and they run in order.
        If ResultGrid.Visible = True And AppUtilities.Labels(12) <> EnvironmentProbe.GetText(-354041685) And AppUtilities.Labels(12) <> EnvironmentProbe.GetText(-353957923) And AppUtilities.Labels(12) <> EnvironmentProbe.GetText(-354115373) And AppUtilities.Labels(12) <> EnvironmentProbe.GetText(-354082927) Then
            ResultGrid.Width = _columnWidths(10) : ResultGrid.Refresh()
        End If
        ' Every mode that passes the previous test also passes this one, so for those modes this
        ' width replaces the one just set.
        If ResultGrid.Visible = True And AppUtilities.Labels(12) <> EnvironmentProbe.GetText(-354082927) And AppUtilities.Labels(12) <> EnvironmentProbe.GetText(-353957923) And AppUtilities.Labels(12) <> EnvironmentProbe.GetText(-354115373) Then
            ResultGrid.Width = _columnWidths(5) : ResultGrid.Refresh()
        End If
        If ResultGrid.Visible = True And (AppUtilities.Labels(12) = EnvironmentProbe.GetText(-354115373)) Then
            ' For this mode both grids get _columnWidths(4). DetailGrid starts at 43.33% of the
            ' tab width when SortColumn is 2 and at 53.33% otherwise, so with a tab width of 600
            ' it sits at 260 or 320.
            ResultGrid.Width = _columnWidths(4) : DetailGrid.Width = _columnWidths(4)
            If AppUtilities.SortColumn = 2 Then DetailGrid.Left = _columnWidths(1) Else DetailGrid.Left = _columnWidths(6)
            DetailGrid.Refresh() : ResultGrid.Refresh()
        End If
        ' Loads the same summary or distribution grid again after the widths above are applied,
        ' but only when RedValue is 1.
        If AppUtilities.Labels(12) = EnvironmentProbe.GetText(-354115373) And AppUtilities.RedValue = 1 Then
            If AppUtilities.StateNames(5) = EnvironmentProbe.GetText(-353940097) Then LoadSummaryGrid() Else BuildDistributionReport()
        End If
        If AppUtilities.Labels(12) = EnvironmentProbe.GetText(-354346553) And ResultGrid.Visible = True Then
            ResultGrid.Width = _columnWidths(9)
            ' Each of columns 0 to 5 gets a fifth of the grid width, for example 100 each on a
            ' 500-wide grid. The grid must have at least six columns here, or Columns(5) throws.
            ResultGrid.Columns(0).Width = ResultGrid.Width * 20 / 100 : ResultGrid.Columns(1).Width = ResultGrid.Width * 20 / 100
            ResultGrid.Columns(2).Width = ResultGrid.Width * 20 / 100 : ResultGrid.Columns(3).Width = ResultGrid.Width * 20 / 100
            ResultGrid.Columns(4).Width = ResultGrid.Width * 20 / 100 : ResultGrid.Columns(5).Width = ResultGrid.Width * 20 / 100
            ResultGrid.Refresh()
        End If
        ' Fills the height left under the two strips, minus a 30-pixel margin. For example, a form
        ' 600 high with strips of 24 and 40 gives 506.
        MainTabs.Height = Me.Height - StripMENU.Height - StripBUTTONs.Height - 30
        ToolStripTextBox1.TextBox.Multiline = True
        ' Keeps the current X but pins the multiline text box to the top of its strip.
        ToolStripTextBox1.TextBox.Location = New System.Drawing.Point(ToolStripTextBox1.TextBox.Location.X, 0)
        ' Starts empty, so if BuildCaption does not write it the box shows an empty string.
        Dim captionText As String = String.Empty
        Call BuildCaption(EnvironmentProbe.GetText(-354052731), captionText)
        ToolStripTextBox1.TextBox.Text = UCase(captionText)
    End Sub
    ''' <summary>
    ''' Does work only for the two modes whose branches in HandleLoad call it, and does nothing for
    ''' any other Labels(12) value. It takes its mode from Labels(12), the same field HandleLoad
    ''' branches on.
    ''' </summary>
    Private Sub LoadConfiguration()
        Select Case AppUtilities.Labels(12)
            Case EnvironmentProbe.GetText(-354082941)
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354081738)
                AppUtilities.FileSizeBytes = 0
                ' Counts rows into the shared FileSizeBytes, which was zeroed first.
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                Dim ArrayTXT As Integer = CInt(AppUtilities.FileSizeBytes)
                ' Caps the count at 20, so 35 rows give 20 and 7 rows give 7. The number is then
                ' concatenated into the next command.
                If ArrayTXT > 20 Then ArrayTXT = 20
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354080873) & ArrayTXT & EnvironmentProbe.GetText(-354080863)
                ' Runs two non-query commands in sequence before BuildResultGrid, so the grid is
                ' built only after both commands have been executed.
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText) : AppUtilities.CommandText = EnvironmentProbe.GetText(-353509692) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                BuildResultGrid()
            Case EnvironmentProbe.GetText(-354080545)
                ' Builds the grid and resets RetryCount to zero for this mode.
                BuildResultGrid() : AppUtilities.RetryCount = 0
        End Select
    End Sub
End Class
