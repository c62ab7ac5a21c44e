' Reloads and resets the chart data shown on this form. RefreshButtons reads the selection combo
' and sets the mode flags, chiefly _isSortAscending, then calls LoadChartData2. LoadChartData2
' checks two text boxes against AppUtilities.ZoomLevel and shows ProgressForm. It then clears the
' shared arrays, lets ChartHelpers.WriteReport fill them, and shows either the 3D bar chart or the
' graph sheet. ResetChart zeroes Values and the chart's Y data, redraws whichever control is
' visible, and re-enables the buttons and RefreshTimer. The methods share the _rowIndex field as a
' loop counter, along with Values, _pointCounts and AppUtilities.FileIndex.
Imports Gigasoft.ProEssentials
Imports Gigasoft.ProEssentials.Enums

Partial Friend NotInheritable Class ChartForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Per-cell array that the load passes to ChartHelpers.WriteReport along with _baseIndices,
    ''' _baseOffsets and _cellStates; nothing else in this file reads it.
    ''' </summary>
    Private _cellCounts(,) As Integer

    ''' <summary>
    ''' Both branches set _isAnimating and enable TertiaryButton. They differ in _isSortAscending,
    ''' which decides whether LoadChartData2 clears the point arrays and shows the 3D chart, and in
    ''' whether SecondaryButton ends up enabled.
    ''' </summary>
    Private Sub RefreshButtons()
        ' SecondaryButton stays disabled while loading. Only the first case re-enables it, and it
        ' does so even when LoadChartData2 exits early on a failed check.
        SecondaryButton.Enabled = False
        Select Case SelectionCombo.Text
            Case EnvironmentProbe.GetString(-354036422)
                _isAnimating = True
                _isSortAscending = True
                TertiaryButton.Enabled = True
                LoadChartData2()
                SecondaryButton.Enabled = True
            Case Else
                _isAnimating = True
                _isSortAscending = False
                TertiaryButton.Enabled = True
                LoadChartData2()
                SecondaryButton.Enabled = False
        End Select
        GetButton19().Enabled = True
        GetButton18().Enabled = True
    End Sub

    Private Sub LoadChartData2()

        Dim lmin As Integer
        Dim zoomLimit As Short = AppUtilities.ZoomLevel
        Dim counttot1 As Integer
        Dim colIndex As Integer

        If AppUtilities.Labels(1) = EnvironmentProbe.GetString(-354341835) Then
            MsgBox(EnvironmentProbe.GetString(-354415831))
            Exit Sub
        End If

        ' Val returns 0 for non-numeric text, so blank or text input fails the "< 1" test. For
        ' example, with ZoomLevel 20 the text "25" fails the upper bound, shows message 835,
        ' focuses the box and leaves before anything is cleared.
        If Val(Trim(GetComboBox7().Text)) < 1 Or Val(Trim(GetComboBox7().Text)) > zoomLimit Then
            MsgBox(AppUtilities.Messages(835))
            GetComboBox7().Focus()
            FileClose(2)
            Exit Sub
        End If

        If Val(Trim(GetLimitBox().Text)) < 1 Or Val(Trim(GetLimitBox().Text)) > zoomLimit Then
            MsgBox(AppUtilities.Messages(919))
            GetLimitBox().Focus()
            FileClose(2)
            Exit Sub
        End If

        ' FileSizeBytes is cleared and then passed to TryExecuteScalarInt. Its value after the
        ' call is taken as the row total shown in the count label.
        RecordCount = 0
        _intervalSeconds = 0
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354144532)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        counttot1 = CInt(AppUtilities.FileSizeBytes)

        My.Forms.ProgressForm.Text = AppUtilities.Messages(1055)
        My.Forms.ProgressForm.GetCaptionLabel().Text = AppUtilities.Messages(422)
        My.Forms.ProgressForm.GetCountLabel().Text = EnvironmentProbe.GetString(-353945408) & Str(counttot1) & UCase(EnvironmentProbe.GetString(-354415821))
        My.Forms.ProgressForm.GetStatusLabel().Text = UCase(AppUtilities.Messages(219))

        My.Forms.ProgressForm.GetCaptionLabel().Visible = True
        My.Forms.ProgressForm.GetCountLabel().Visible = True
        My.Forms.ProgressForm.GetStatusLabel().Visible = True
        My.Forms.ProgressForm.GetExtraLabel1().Visible = False
        My.Forms.ProgressForm.GetExtraLabel2().Visible = False
        My.Forms.ProgressForm.GetExtraLabel3().Visible = False
        My.Forms.ProgressForm.GetExtraLabel4().Visible = False
        My.Forms.ProgressForm.GetProgressPicture().Visible = True

        My.Forms.ProgressForm.Show()
        My.Forms.ProgressForm.Refresh()

        ' All four chart controls are hidden while loading. Exactly one of the chart control or
        ' the graph sheet is shown again below, depending on _isSortAscending.
        GetPepcoControl().Visible = False
        GetGraphSheet().Visible = False
        GetGraphControl().Visible = False
        GetChartControl().Visible = False

        ' Only ascending mode clears the point arrays, for indexes 1 to 100000. Index 0 is not
        ' touched, and the other mode keeps the previous contents.
        If _isSortAscending = True Then
            For _rowIndex = 1 To 100000
                _xValues(_rowIndex) = 0
                _yValues(_rowIndex) = 0
                _xLabels(_rowIndex) = ""
                _yLabels(_rowIndex) = ""
                _categories(_rowIndex) = ""
            Next _rowIndex
        End If

        ' The 50 label and count slots and the 50-by-50 Values grid are cleared in both modes,
        ' using 1-based indexes.
        For _rowIndex = 1 To 50
            _labelNames(_rowIndex) = ""
            _pointCounts(_rowIndex) = 0
            For colIndex = 1 To 50
                Values(_rowIndex, colIndex) = 0
            Next colIndex
        Next _rowIndex

        ' lmin is never assigned before this call, so it goes in as 0.
        ChartHelpers.WriteReport(Me, _labelNames, _categories, _xValues, _yValues, _xLabels, _yLabels, _intervalSeconds, _isDirty2, _isLoading, AppUtilities.FileIndex, ColumnCount, lmin, _isSortAscending, _rowCount2, Values, MaxValue, _cellCounts, _baseIndices, _baseOffsets, _cellStates)

        GetOptionsPanel().Visible = False

        ' The 3D bar chart is sized FileIndex by FileIndex. For example, FileIndex 5 gives 5
        ' subsets by 5 points with every Y set to 0. Labels shift from the 1-based _labelNames to
        ' 0-based chart slots, so _labelNames(1) names subset 0 and point 0.
        If _isSortAscending = True Then
            GetChartControl().PePlot.PolyMode = PolyMode.ThreeDBar
            GetChartControl().PeData.Subsets = AppUtilities.FileIndex
            GetChartControl().PeData.Points = AppUtilities.FileIndex

            For _rowIndex = 0 To AppUtilities.FileIndex - 1
                For colIndex = 0 To AppUtilities.FileIndex - 1
                    GetChartControl().PeData.Y(_rowIndex, colIndex) = 0
                Next colIndex
            Next _rowIndex

            For _rowIndex = 0 To AppUtilities.FileIndex - 1
                GetChartControl().PeString.PointLabels(_rowIndex) = _labelNames(_rowIndex + 1)
                GetChartControl().PeString.SubsetLabels(_rowIndex) = _labelNames(_rowIndex + 1)
            Next _rowIndex

            ' The control is passed as Object. Whatever chartObject holds after the call is cast
            ' back to Pe3do and stored through SetChartControl.
            Dim chartObject As Object = GetChartControl()
            ApplyChartSettings(chartObject, RefreshTimer)
            SetChartControl(CType(chartObject, Pe3do))

            GetGraphControl().Visible = False
            GetPepcoControl().Visible = False
            GetChartControl().Visible = True
            GetGraphSheet().Visible = False
        Else
            GetGraphControl().Visible = False
            GetPepcoControl().Visible = False
            GetChartControl().Visible = False
            GetGraphSheet().Visible = True
        End If

        ' Point counts are zeroed again after WriteReport, for indexes 1 to FileIndex only.
        For _rowIndex = 1 To AppUtilities.FileIndex
            _pointCounts(_rowIndex) = 0
        Next _rowIndex

        GetChartControl().PeUserInterface.Menu.ShowTableAnnotations = MenuControl.Show
        ' The progress form is closed only on this path. The early exits above return before it is
        ' shown.
        My.Forms.ProgressForm.Close()
    End Sub

    Private Sub ResetChart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Dim colIndex As Integer

        _isLoading = False
        _isAnimating = True
        _isSortAscending = True
        TertiaryButton.Enabled = True
        GetButton17().Enabled = True
        GetButton18().Enabled = True
        GetButton19().Enabled = True
        SecondaryButton.Enabled = True
        GetOptionsPanel().Visible = False
        ' When Labels(13) holds this fixed value, the flag is cleared, the chart is fully
        ' reinitialized and hidden, and the data is rebuilt.
        Select Case AppUtilities.Labels(13)
            Case EnvironmentProbe.GetString(-354346537)
                AppUtilities.Labels(13) = ""
                GetChartControl().PeFunction.Reinitialize()
                GetChartControl().PeFunction.ReinitializeResetImage()
                GetChartControl().PeFunction.Reset()
                GetChartControl().PeAnnotation.Graph.OnSurfaces = False
                GetChartControl().PeUserInterface.Menu.AnnotationControl = False
                GetChartControl().Visible = False
                UpdateChartData()
        End Select

        ' This can also run after the block above, so a single click may call UpdateChartData
        ' twice.
        If SelectionCombo.Text <> EnvironmentProbe.GetString(-354036422) And ColumnCount = 0 Then
            UpdateChartData()
        End If
        For _rowIndex = 1 To AppUtilities.FileIndex
            _pointCounts(_rowIndex) = 0
        Next _rowIndex
        ' The selection that sets _isSortAscending in RefreshButtons also zeroes ColumnCount and
        ' gives the graph sheet a fixed title.
        If SelectionCombo.Text = EnvironmentProbe.GetString(-354036422) Then
            ColumnCount = 0
            GetGraphSheet().PeString.MainTitle = EnvironmentProbe.GetString(-354395288)
        End If

        ' Setting Working to 0 and then 1 targets each annotation table in turn so both get
        ' hidden. Chart slot (r, c) maps to Values(r + 1, c + 1). Polygons are rebuilt and the
        ' image reset so the zeroed bars are redrawn.
        If GetChartControl().Visible = True Then
            GetChartControl().PePlot.PolyMode = PolyMode.ThreeDBar
            GetChartControl().PeAnnotation.Table.Working = 0
            GetChartControl().PeAnnotation.Table.Show = False
            GetChartControl().PeAnnotation.Table.Working = 1
            GetChartControl().PeAnnotation.Table.Show = False
            For _rowIndex = 0 To AppUtilities.FileIndex - 1
                For colIndex = 0 To AppUtilities.FileIndex - 1
                    GetChartControl().PeData.Y(_rowIndex, colIndex) = 0
                    Values(_rowIndex + 1, colIndex + 1) = 0
                Next colIndex
            Next _rowIndex
            GetChartControl().PeConfigure.RenderEngine = RenderEngine.GdiPlus
            Api.PEreconstruct3dpolygons(GetChartControl().PeSpecial.HObject)
            GetChartControl().PeFunction.ResetImage(0, 0)
            GetChartControl().Refresh()
        End If

        ' RenderChart runs only when the view mode is not already Messages(266). Values is cleared
        ' here too, because this branch skips the chart block above when the chart is hidden.
        If GetGraphSheet().Visible = True Then
            Select Case GetViewModeComboBox().Text
                Case AppUtilities.Messages(266)
                Case Else
                    GetViewModeComboBox().Text = AppUtilities.Messages(266)
                    RenderChart()
            End Select

            For _rowIndex = 0 To AppUtilities.FileIndex - 1
                For colIndex = 0 To AppUtilities.FileIndex - 1
                    Values(_rowIndex + 1, colIndex + 1) = 0
                Next colIndex
            Next _rowIndex
            GetGraphSheet().PeString.MainTitle = EnvironmentProbe.GetString(-354375877) & UCase(SelectionCombo.Text)
        End If

        ' Buttons are re-enabled and the timer restarted after either redraw path.
        GetButton16().Enabled = True
        GetButton17().Enabled = True
        RefreshTimer.Enabled = True
    End Sub
End Class
