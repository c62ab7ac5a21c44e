' Builds a scatter chart in the AxPEGraph1 control from two numeric values typed into the form,
' which go into a query whose rows supply one labelled point each. LoadChart resets the chart,
' queries through AppUtilities.FillDataTable, and copies each row into 1-based X/Y arrays. It then
' scans them for bounds that set the manual axis range, applies the display settings, and copies
' the points into the chart's single subset. The chart is reinitialized and repainted last, so the
' data and settings take effect together.
Imports Gigasoft.ProEssentials.Enums

Partial Friend NotInheritable Class ChartForm4
    Inherits Form

    Private Sub LoadChart()
        Cursor.Current = Cursors.WaitCursor
        AxPEGraph1.PeFunction.Reset()

        ' Both boxes must hold numbers; otherwise the wait cursor is restored and the chart stays
        ' in the cleared state left by Reset.
        If Not IsNumeric(Trim(ValueTextBox1.Text)) OrElse Not IsNumeric(Trim(ValueTextBox2.Text)) Then
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        AppUtilities.CommandText = "" & Trim(ValueTextBox1.Text) & "" & Trim(ValueTextBox2.Text) & ""

        Dim i As Integer
        Dim xValues(), yValues() As Single
        Dim id As Integer
        ' Each row is read as column 0 for the label, column 1 for X and column 2 for Y, so the
        ' row count sets the number of points.
        Dim dt As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        id = dt.Rows.Count
        ' ReDim gives an upper bound of id, so the arrays hold id+1 slots; points occupy indices 1
        ' to id and slot 0 is left unused.
        ReDim xValues(id)
        ReDim yValues(id)
        AxPEGraph1.PeData.Points = id

        Dim pointCount As Integer
        Dim maxX, minX, maxY, minY As Single

        For _rowIndex = 1 To id
            xValues(_rowIndex) = CSng(dt.Rows(_rowIndex - 1)(1))
            yValues(_rowIndex) = CSng(dt.Rows(_rowIndex - 1)(2))
            ' The label keeps at most the first six characters of column 0 and passes them through
            ' Val, which keeps only the leading numeric part; "12ab" becomes "12".
            AxPEGraph1.PeString.PointLabels(_rowIndex - 1) = CStr(Val(Strings.Left(CStr(dt.Rows(_rowIndex - 1)(0)), 6)))
            ' A zero coordinate is replaced by 0.001, so no point sits exactly on zero in either
            ' axis.
            If xValues(_rowIndex) = 0 Then
                xValues(_rowIndex) = 0.001F
            End If
            If yValues(_rowIndex) = 0 Then
                yValues(_rowIndex) = 0.001F
            End If
        Next

        pointCount = id
        AxPEGraph1.PeData.Subsets = 1
        AxPEGraph1.PeData.Points = pointCount
        AxPEGraph1.PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax
        AxPEGraph1.PeUserInterface.Dialog.RandomPointsToExport = True
        AxPEGraph1.PePlot.Allow.Bar = False
        AxPEGraph1.PeUserInterface.Allow.Popup = False
        AxPEGraph1.PeFont.SubTitle.Bold = True
        AxPEGraph1.PeFunction.ReinitializeResetImage()
        AxPEGraph1.PePlot.PointSize = PointSize.Medium
        AxPEGraph1.Visible = True
        AxPEGraph1.PeString.SubTitle = "" & Str(CDbl(ValueTextBox1.Text)) & "" & Str(CDbl(ValueTextBox2.Text)) & ""
        AxPEGraph1.PeFont.SubTitle.Font = ""
        AxPEGraph1.PeColor.Desk = Color.FromArgb(255, 255, 255, 204)
        AxPEGraph1.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 255)
        AxPEGraph1.PeFont.Label.Font = ""

        ' _rowIndex is reused here to hold the point count for the bounds scan.
        _rowIndex = pointCount
        AxPEGraph1.PeData.Subsets = 1
        AxPEGraph1.PeData.Points = _rowIndex

        ' The bounds start from opposite sentinels, so the first point compared overwrites all
        ' four.
        maxX = -9999
        minX = 9999
        maxY = -9999
        minY = 9999
        ' The loop runs over 0 to count-1 but reads arrays at i+1, matching the 1-based storage.
        For i = 0 To _rowIndex - 1
            If xValues(i + 1) > maxX Then
                maxX = xValues(i + 1)
            End If
            If yValues(i + 1) > maxY Then
                maxY = yValues(i + 1)
            End If
            If xValues(i + 1) < minX Then
                minX = xValues(i + 1)
            End If
            If yValues(i + 1) < minY Then
                minY = yValues(i + 1)
            End If
        Next
        ' With no rows the loop never runs and the sentinels would remain, so all four bounds are
        ' zeroed; the axes then span -0.25 to 0.25.
        If _rowIndex = 0 Then
            maxX = 0
            minX = 0
            maxY = 0
            minY = 0
        End If

        AxPEGraph1.PePlot.Option.AllowDataLabels = AllowDataLabels.PointLabels
        AxPEGraph1.PePlot.Option.GraphDataLabels = True
        AxPEGraph1.PePlot.DataShadows = DataShadows.Shadows
        AxPEGraph1.PeUserInterface.Allow.FocalRect = False
        AxPEGraph1.PeConfigure.PrepareImages = True
        AxPEGraph1.PeConfigure.CacheBmp = True
        AxPEGraph1.PeGrid.LineControl = GridLineControl.Both
        AxPEGraph1.PeGrid.Style = GridStyle.Dot
        AxPEGraph1.PeUserInterface.Allow.Zooming = AllowZooming.HorzAndVert
        AxPEGraph1.PeUserInterface.Allow.ZoomStyle = ZoomStyle.Transparent
        AxPEGraph1.PeString.YAxisLabel = ""
        AxPEGraph1.PeString.XAxisLabel = ""
        AxPEGraph1.PeColor.SubsetColors(0) = Color.FromArgb(128, 0, 0, 255)
        AxPEGraph1.PeLegend.SubsetLineTypes(0) = LineType.DashDot
        AxPEGraph1.PeLegend.SubsetPointTypes(0) = PointType.DotSolid
        AxPEGraph1.PeFont.Fixed = True
        AxPEGraph1.PeLegend.SimplePoint = True
        AxPEGraph1.PeLegend.SimpleLine = True
        AxPEGraph1.PeLegend.Style = LegendStyle.OneLine
        AxPEGraph1.PeGrid.Option.MultiAxisStyle = MultiAxisStyle.GroupAllAxes
        AxPEGraph1.PeUserInterface.Cursor.MouseCursorControl = True
        AxPEGraph1.PeUserInterface.Cursor.PromptTracking = True
        AxPEGraph1.PeUserInterface.Cursor.PromptStyle = CursorPromptStyle.XYValues
        AxPEGraph1.PeUserInterface.Cursor.PromptLocation = CursorPromptLocation.ToolTip
        AxPEGraph1.PeAnnotation.Graph.Moveable = True
        AxPEGraph1.PePlot.Option.GradientBars = 8
        AxPEGraph1.PeString.TextShadows = TextShadows.Shadows
        AxPEGraph1.PeFont.MainTitle.Bold = True
        AxPEGraph1.PeFont.SubTitle.Bold = True
        AxPEGraph1.PeFont.Label.Bold = True
        AxPEGraph1.PePlot.Option.LineShadows = True
        AxPEGraph1.PeFont.FontSize = FontSize.Medium
        AxPEGraph1.PeUserInterface.Scrollbar.ScrollingHorzZoom = True
        AxPEGraph1.PeData.Precision = DataPrecision.ThreeDecimals
        AxPEGraph1.PeSpecial.DpiX = 600
        AxPEGraph1.PeSpecial.DpiY = 600
        AxPEGraph1.PeConfigure.RenderEngine = RenderEngine.Hybrid
        AxPEGraph1.PeConfigure.AntiAliasGraphics = True
        AxPEGraph1.PeConfigure.AntiAliasText = True
        AxPEGraph1.PePlot.Method = SGraphPlottingMethod.Point
        AxPEGraph1.PePlot.Allow.Spline = False
        AxPEGraph1.PePlot.Allow.PointsPlusSpline = False
        AxPEGraph1.PePlot.Allow.BestFitLine = False
        AxPEGraph1.PePlot.Allow.BestFitCurve = False
        AxPEGraph1.PePlot.Allow.Area = False
        AxPEGraph1.PeUserInterface.Dialog.PlotCustomization = False
        AxPEGraph1.PeColor.BitmapGradientMode = True
        AxPEGraph1.PeColor.QuickStyle = QuickStyle.LightShadow
        AxPEGraph1.PeGrid.Option.GridAspect = 0
        AxPEGraph1.PeString.TXAxisLabel = String.Empty
        AxPEGraph1.PeString.RYAxisLabel = String.Empty
        ' Each axis is padded by 0.25 beyond the data. For X values 1.2 and 3.5, the X axis runs
        ' from 0.95 to 3.75. ManualScaleControlX below makes the chart use these limits.
        AxPEGraph1.PeGrid.Configure.ManualMaxX = maxX + 0.25
        AxPEGraph1.PeGrid.Configure.ManualMinX = minX - 0.25
        AxPEGraph1.PeGrid.Configure.ManualMaxY = maxY + 0.25
        AxPEGraph1.PeGrid.Configure.ManualMinY = minY - 0.25
        AxPEGraph1.PeGrid.Configure.ManualScaleControlX = ManualScaleControl.MinMax
        AxPEGraph1.PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax
        AxPEGraph1.PeAnnotation.Show = True
        AxPEGraph1.PeFont.LineAnnotationTextSize = 100
        Button1.Enabled = True
        Button2.Enabled = False
        AxPEGraph1.PeString.YAxisLabel = ""
        AxPEGraph1.PeString.XAxisLabel = ""
        AxPEGraph1.PeGrid.Option.MultiAxisStyle = MultiAxisStyle.GroupAllAxes
        AxPEGraph1.PeGrid.Configure.ManualYAxisTicknLine = True
        AxPEGraph1.PeGrid.Configure.ManualXAxisTicknLine = True
        AxPEGraph1.PeGrid.Configure.ManualXAxisLine = 100
        AxPEGraph1.PeGrid.Configure.ManualYAxisLine = 100
        AxPEGraph1.Visible = True
        AxPEGraph1.PeGrid.Option.ForceTopXAxis = True
        AxPEGraph1.PeGrid.Option.ForceRightYAxis = True
        AxPEGraph1.PeString.MainTitle = AppUtilities.Messages(1360)

        ' Points go into subset 0 at 0-based positions, shifting each array index down by one.
        For _rowIndex = 0 To pointCount - 1
            AxPEGraph1.PeData.X(0, _rowIndex) = xValues(_rowIndex + 1)
            AxPEGraph1.PeData.Y(0, _rowIndex) = yValues(_rowIndex + 1)
        Next

        ' Reinitializing after the data is loaded makes the chart take up the new points and
        ' settings before Refresh repaints it.
        AxPEGraph1.PeFunction.ReinitializeResetImage()
        ' In animated mode the desk and background are set to white, overriding the colours set
        ' earlier, and a single-line border is added.
        If AppUtilities.IsAnimated Then
            AxPEGraph1.PeColor.Desk = Color.White
            AxPEGraph1.PeColor.GraphBackground = Color.White
            AxPEGraph1.PeConfigure.BorderTypes = TABorder.SingleLine
        End If
        AxPEGraph1.Refresh()
        Cursor.Current = Cursors.Default
    End Sub

End Class
