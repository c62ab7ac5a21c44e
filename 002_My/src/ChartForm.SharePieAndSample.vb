' Builds one of two charts on this form and shows it in place of the other. LoadDataChart fills
' 1-based value and label arrays, either from a database query when a particular table exists at
' level 3 or from ComputePercentages otherwise. It then copies them into the 0-based points of
' PepcoChart, styles that chart and shows it. LoadSampleChart draws a fixed two-series line chart
' on TitledChart from hard-coded values and hides PepcoChart. The buttons each routine shows or
' hides depend on which chart is on screen.
Imports Gigasoft.ProEssentials.Enums

Partial Public NotInheritable Class ChartForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills PepcoChart from one of two sources, styles it, rebuilds its image and shows it. It
    ''' leaves FirstButton and SecondButton visible and ExportButton hidden.
    ''' </summary>
    Private Sub LoadDataChart()

        Me.ExportButton.Visible = False
        Me.FirstButton.Visible = True
        Me.SecondButton.Visible = True

        '     initialize
        Dim i, intX As Integer
        Dim intNumberOfRecords As Integer
        Dim dtaSUPP As DataTable
        ' Values are stored from index 1, so this holds 50 points, or AppUtilities.FileIndex points
        ' when there are more, unless resized below; index 0 is never read.
        Dim Ytvector(Math.Max(50, AppUtilities.FileIndex)) As Single
        ' Labels also start at index 1, so this holds AppUtilities.FileIndex labels unless resized
        ' below.
        Dim arrLabels(AppUtilities.FileIndex) As String

        '     change cursor
        Windows.Forms.Cursor.Current = Cursors.WaitCursor


        ' -------------------------------------------------     Change GRAPH TYPE
        ' --------------------------------------------------------------------------------


        '     change IF variable this sub is called by several buttons!!
        Dim blnMDS As Boolean = AppUtilities.TableExists(EnvironmentProbe.GetString(-354061042)) And AppUtilities.LevelIndex = 3
        ' VB's And does not short-circuit, so TableExists is queried even when LevelIndex is not
        ' 3.
        If blnMDS Then

            AppUtilities.CommandText = EnvironmentProbe.GetString(-353503777)
            ' Column 1 of each returned row becomes a label and column 3 a value. A DBNull in
            ' either column makes the CType conversion below throw.
            dtaSUPP = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' Both arrays must hold every row and every point read by the plotting loop.
            ReDim Ytvector(Math.Max(dtaSUPP.Rows.Count, AppUtilities.FileIndex))
            ReDim arrLabels(Math.Max(dtaSUPP.Rows.Count, AppUtilities.FileIndex))
            ' Row i goes to array slot i + 1. For example, with 3 rows the values land in slots 1
            ' to 3 and slot 0 stays unused.
            For i = 0 To dtaSUPP.Rows.Count - 1

                Ytvector(i + 1) = CType(dtaSUPP.Rows(i)(3), Single)
                arrLabels(i + 1) = CType(dtaSUPP.Rows(i)(1), String)

            Next

            ' The point count is FileIndex, not the row count. With 3 rows and FileIndex 5, points
            ' 4 and 5 plot as 0 with empty labels. With 8 rows and FileIndex 5, the last 3 rows
            ' are read but never plotted.
            intX = AppUtilities.FileIndex

        Else
            ' The plotting loop reads intX as the number of points. Since intX starts at 0,
            ' nothing is plotted unless this call leaves it set. It must also not exceed the upper
            ' bound of either array.
            Call ComputePercentages(Ytvector, arrLabels, intX)
        End If

        '     visible aspects
        Me.PepcoChart.Visible = False
        ' Clears the previous chart's data and settings before the new points and properties are
        ' applied.
        Me.PepcoChart.PeFunction.Reinitialize()
        Me.PepcoChart.PeFunction.ReinitializeResetImage()
        Me.PepcoChart.PeFunction.Reset()

        Me.TitledChart.Visible = False
        Me.PepcoChart.Visible = False

        '     GRAPH DATA ACCORDING TO DATASHEET -comes from sub- global arrays
        Me.PepcoChart.PeData.Subsets = 0
        ' Each point is written with subset index 0 after Subsets is set to 0.
        Me.PepcoChart.PeData.Points = intX
        intNumberOfRecords = 0
        ' Maps the 1-based arrays onto the chart's 0-based points: intNumberOfRecords is always i
        ' - 1. With intX = 3, array slots 1, 2 and 3 become chart points 0, 1 and 2.
        For i = 1 To intX
            Me.PepcoChart.PeString.PointLabels(intNumberOfRecords) = arrLabels(i)
            Me.PepcoChart.PeData.X(0, intNumberOfRecords) = Ytvector(i)
            intNumberOfRecords = intNumberOfRecords + 1
        Next i

        ' Sixteen colours, indexes 0 to 15, are assigned here.
        Me.PepcoChart.PeColor.SubsetColors(0) = Color.FromArgb(255, 198, 0, 0)
        Me.PepcoChart.PeColor.SubsetColors(1) = Color.FromArgb(255, 0, 198, 0)
        Me.PepcoChart.PeColor.SubsetColors(2) = Color.FromArgb(255, 198, 198, 0)
        Me.PepcoChart.PeColor.SubsetColors(3) = Color.FromArgb(255, 0, 0, 198)
        Me.PepcoChart.PeColor.SubsetColors(4) = Color.FromArgb(255, 198, 0, 198)
        Me.PepcoChart.PeColor.SubsetColors(5) = Color.FromArgb(255, 0, 198, 198)
        Me.PepcoChart.PeColor.SubsetColors(6) = Color.FromArgb(255, 192, 192, 192)

        Me.PepcoChart.PeColor.SubsetColors(7) = Color.FromArgb(255, 148, 0, 0)
        Me.PepcoChart.PeColor.SubsetColors(8) = Color.FromArgb(255, 0, 148, 0)
        Me.PepcoChart.PeColor.SubsetColors(9) = Color.FromArgb(255, 148, 148, 0)
        Me.PepcoChart.PeColor.SubsetColors(10) = Color.FromArgb(255, 0, 148, 148)
        Me.PepcoChart.PeColor.SubsetColors(11) = Color.FromArgb(255, 0, 122, 122)
        Me.PepcoChart.PeColor.SubsetColors(12) = Color.FromArgb(255, 0, 100, 0)
        Me.PepcoChart.PeColor.SubsetColors(13) = Color.FromArgb(255, 139, 0, 139)
        Me.PepcoChart.PeColor.SubsetColors(14) = Color.FromArgb(255, 75, 0, 130)
        Me.PepcoChart.PeColor.SubsetColors(15) = Color.FromArgb(255, 255, 215, 0)

        '     CHART TYPE - CHART FEATURE - AXIS
        Me.PepcoChart.PeString.MainTitle = EnvironmentProbe.GetString(-354285739)
        Me.PepcoChart.PeFonts.MainTitle.Font = EnvironmentProbe.GetString(-354030512)
        ' The subtitle is built from a message text wrapped between two other strings.
        Me.PepcoChart.PeString.SubTitle = EnvironmentProbe.GetString(-354067317) + AppUtilities.Messages(1396) + EnvironmentProbe.GetString(-354033111)
        Me.PepcoChart.PeFonts.SubTitle.Font = EnvironmentProbe.GetString(-354030512)

        Me.PepcoChart.PeUserInterface.Allow.FocalRect = False
        Me.PepcoChart.PeData.Precision = DataPrecision.OneDecimal
        Me.PepcoChart.PePlot.DataShadows = DataShadows.ThreeDimensional
        Me.PepcoChart.PePlot.Show3DShadow = False

        '     special graph
        Me.PepcoChart.PeUserInterface.AutoExplode = AutoExplode.AllSubsets
        Me.PepcoChart.PeConfigure.PrepareImages = True
        Me.PepcoChart.PeConfigure.CacheBmp = True
        Me.PepcoChart.PeFonts.FontSize = FontSize.Small
        Me.PepcoChart.PeFonts.Fixed = True
        Me.PepcoChart.PeColor.BitmapGradientMode = True
        Me.PepcoChart.PeColor.QuickStyle = QuickStyle.LightNoBorder
        Me.PepcoChart.PeString.TextShadows = TextShadows.BoldText
        Me.PepcoChart.PeFonts.MainTitle.Bold = True
        Me.PepcoChart.PeFonts.SubTitle.Bold = True
        Me.PepcoChart.PeFonts.Label.Bold = True
        Me.PepcoChart.PeFonts.FontSize = FontSize.Small


        ' Sets 600 DPI in both directions, with GDI+ rendering and anti-aliasing for text and
        ' graphics.
        Me.PepcoChart.PeSpecial.DpiX = 600
        Me.PepcoChart.PeSpecial.DpiY = 600
        Me.PepcoChart.PeConfigure.RenderEngine = RenderEngine.GdiPlus
        Me.PepcoChart.PeConfigure.AntiAliasText = True
        Me.PepcoChart.PeConfigure.AntiAliasGraphics = True

        '     then reinitialize
        Me.PepcoChart.PeFunction.ReinitializeResetImage()
        ' Settings made after this point win over the earlier ones. BitmapGradientMode ends up
        ' False, FontSize ends up Large and SizeTitleCntl ends up 0.8.
        Me.PepcoChart.PeColor.BitmapGradientMode = False

        Me.PepcoChart.PeColor.QuickStyle = QuickStyle.LightNoBorder
        Me.PepcoChart.PeConfigure.ImageAdjustLeft() = 100
        Me.PepcoChart.PeConfigure.ImageAdjustRight() = 100
        Me.PepcoChart.PeConfigure.ImageAdjustBottom() = 100
        Me.PepcoChart.PeFonts.SizeTitleCntl() = 0.8
        Me.PepcoChart.PeFonts.FontSize() = FontSize.Large
        Me.PepcoChart.PeUserInterface.Dialog.ExportTypeDef() = ExportTypeDef.Bmp


        Me.TitledChart.Visible = False
        Me.PepcoChart.Visible = True


        '     resize
        Windows.Forms.Cursor.Current = Cursors.Default

        '     show chart
        Me.TitledChart.Visible = False
        Me.PepcoChart.Visible = True
        Windows.Forms.Cursor.Current = Cursors.Default
        ' Rebuilds the image so the properties set so far appear now that the chart is visible.
        Me.PepcoChart.PeFunction.ReinitializeResetImage()
        Windows.Forms.Cursor.Current = Cursors.Default

        '     graph colors
        AppUtilities.StartIndex = 1
        ' The desk and graph background use the same RGB(102, 153, 255) blue that becomes the
        ' form's BackColor below, so the chart blends into the form.
        Me.PepcoChart.PeColor.Desk = System.Drawing.Color.FromArgb(255, 102, 153, 255)
        Me.PepcoChart.PeColor.GraphBackground = System.Drawing.Color.FromArgb(255, 102, 153, 255)
        Me.PepcoChart.PeColor.GraphForeground = Color.FromArgb(255, 255, 255, 255)
        Me.PepcoChart.PeColor.Text = Color.FromArgb(255, 255, 255, 255)
        Me.PepcoChart.PeFonts.SizeTitleCntl() = 0.8
        Me.PepcoChart.PeFonts.FontSize() = FontSize.Large
        Me.PepcoChart.PeUserInterface.Dialog.ExportTypeDef() = ExportTypeDef.Bmp

        Windows.Forms.Cursor.Current = Cursors.Default

        '      RESET SIZE AND VISIBILITY
        Me.PepcoChart.Visible = True
        ' Rebuilt once more so the colours set after the previous rebuild take effect.
        Me.PepcoChart.PeFunction.ReinitializeResetImage()
        Me.BackColor = ColorTranslator.FromOle(RGB(102, 153, 255))
        ' The form caption is message 15 in upper case.
        Me.Text = UCase(AppUtilities.Messages(15))


    End Sub

    ''' <summary>
    ''' Shows TitledChart with hard-coded sample data instead of PepcoChart. Unlike LoadDataChart,
    ''' it leaves all three buttons hidden.
    ''' </summary>
    Private Sub LoadSampleChart()

        '     visible aspects
        Me.PepcoChart.Visible = False

        '     GRAPH DATA ACCORDING TO DATASHEET
        Me.TitledChart.PeData.Subsets = 2
        ' Two subsets of 17 points each. Every Y assignment and point label below uses indexes 0
        ' to 16 to match.
        Me.TitledChart.PeData.Points = 17

        Me.TitledChart.PeString.MainTitle() = EnvironmentProbe.GetString(-353503853)

        Me.TitledChart.PeData.Y(0, 0) = 0.1
        Me.TitledChart.PeData.Y(0, 1) = 0.15
        Me.TitledChart.PeData.Y(0, 2) = 0.5
        Me.TitledChart.PeData.Y(0, 3) = 0.6
        Me.TitledChart.PeData.Y(0, 4) = 0.7

        Me.TitledChart.PeData.Y(0, 5) = 1.5
        Me.TitledChart.PeData.Y(0, 6) = 1.2
        Me.TitledChart.PeData.Y(0, 7) = 1.7
        Me.TitledChart.PeData.Y(0, 8) = 1.8
        Me.TitledChart.PeData.Y(0, 9) = 2.2
        Me.TitledChart.PeData.Y(0, 10) = 3.2
        Me.TitledChart.PeData.Y(0, 11) = 4.3
        Me.TitledChart.PeData.Y(0, 12) = 5.1
        Me.TitledChart.PeData.Y(0, 13) = 6.5
        Me.TitledChart.PeData.Y(0, 14) = 7.2
        Me.TitledChart.PeData.Y(0, 15) = 8.3
        Me.TitledChart.PeData.Y(0, 16) = 9.3

        Me.TitledChart.PeData.Y(1, 0) = 0.3
        Me.TitledChart.PeData.Y(1, 1) = 0.35
        Me.TitledChart.PeData.Y(1, 2) = 0.36
        Me.TitledChart.PeData.Y(1, 3) = 0.5
        Me.TitledChart.PeData.Y(1, 4) = 0.6

        Me.TitledChart.PeData.Y(1, 5) = 0.8
        Me.TitledChart.PeData.Y(1, 6) = 1.1
        Me.TitledChart.PeData.Y(1, 7) = 1.9
        Me.TitledChart.PeData.Y(1, 8) = 2.9
        Me.TitledChart.PeData.Y(1, 9) = 3.6
        Me.TitledChart.PeData.Y(1, 10) = 4.2
        Me.TitledChart.PeData.Y(1, 11) = 5.3
        Me.TitledChart.PeData.Y(1, 12) = 6.1
        Me.TitledChart.PeData.Y(1, 13) = 7.15
        Me.TitledChart.PeData.Y(1, 14) = 8.2
        Me.TitledChart.PeData.Y(1, 15) = 9.3
        Me.TitledChart.PeData.Y(1, 16) = 9.3


        Me.TitledChart.PeString.SubsetLabels(0) = EnvironmentProbe.GetString(-353503819)
        Me.TitledChart.PeString.SubsetLabels(1) = EnvironmentProbe.GetString(-353503816)
        Me.TitledChart.PeLegend.Location() = LegendLocation.Bottom
        Me.TitledChart.PeLegend.Style() = LegendStyle.TwoLine


        Me.TitledChart.PeString.PointLabels(0) = EnvironmentProbe.GetString(-353503923)
        Me.TitledChart.PeString.PointLabels(1) = EnvironmentProbe.GetString(-353503913)
        Me.TitledChart.PeString.PointLabels(2) = EnvironmentProbe.GetString(-353503909)
        Me.TitledChart.PeString.PointLabels(3) = EnvironmentProbe.GetString(-353503889)
        Me.TitledChart.PeString.PointLabels(4) = EnvironmentProbe.GetString(-353503885)
        Me.TitledChart.PeString.PointLabels(5) = EnvironmentProbe.GetString(-353503993)
        Me.TitledChart.PeString.PointLabels(6) = EnvironmentProbe.GetString(-353503989)
        Me.TitledChart.PeString.PointLabels(7) = EnvironmentProbe.GetString(-353503969)
        Me.TitledChart.PeString.PointLabels(8) = EnvironmentProbe.GetString(-353503965)
        Me.TitledChart.PeString.PointLabels(9) = EnvironmentProbe.GetString(-353503945)
        Me.TitledChart.PeString.PointLabels(10) = EnvironmentProbe.GetString(-353503941)
        Me.TitledChart.PeString.PointLabels(11) = EnvironmentProbe.GetString(-353504049)
        Me.TitledChart.PeString.PointLabels(12) = EnvironmentProbe.GetString(-353504045)
        Me.TitledChart.PeString.PointLabels(13) = EnvironmentProbe.GetString(-353504025)
        Me.TitledChart.PeString.PointLabels(14) = EnvironmentProbe.GetString(-353504021)
        Me.TitledChart.PeString.PointLabels(15) = EnvironmentProbe.GetString(-353504001)
        Me.TitledChart.PeString.PointLabels(16) = EnvironmentProbe.GetString(-353504125)

        Me.TitledChart.PeColor.SubsetColors(0) = Color.Orange
        Me.TitledChart.PeColor.SubsetColors(1) = Color.Beige

        Me.TitledChart.PePlot.Method() = GraphPlottingMethod.PointsPlusLine

        Me.TitledChart.PeUserInterface.Allow.Zooming() = AllowZooming.None
        Me.TitledChart.PeUserInterface.Dialog.PlotCustomization = False
        ' The Y axis is fixed at 0 to 10 rather than scaled automatically. The largest sample
        ' value is 9.3, so every point fits.
        Me.TitledChart.PeGrid.Configure.ManualMinY = 0
        Me.TitledChart.PeGrid.Configure.ManualMaxY = 10
        Me.TitledChart.PeGrid.Configure.ManualScaleControlY() = ManualScaleControl.MinMax

        Me.TitledChart.PeGrid.Option.YAxisOnRight() = True

        Me.TitledChart.PeGrid.Option.ShowYAxis = ShowAxis.GridLinesOnly
        Me.TitledChart.PeAnnotation.Show = True
        Me.TitledChart.PeAnnotation.Graph.TextSize = 100
        ' Both data series are marked as obstacles for the moveable graph annotations enabled
        ' alongside.
        Me.TitledChart.PeAnnotation.Graph.SubsetObstacles(0) = True
        Me.TitledChart.PeAnnotation.Graph.SubsetObstacles(1) = True
        Me.TitledChart.PeAnnotation.Graph.Moveable = True
        Me.TitledChart.PeUserInterface.HotSpot.GraphAnnotation() = True

        Me.TitledChart.PeFont.SizeGlobalCntl = 1.2

        Me.TitledChart.PeConfigure.TextShadows() = TextShadows.NoShadows
        Me.TitledChart.PeColor.BitmapGradientMode() = False
        Me.TitledChart.PeColor.QuickStyle() = QuickStyle.LightShadow
        Me.TitledChart.PePlot.DataShadows() = DataShadows.ThreeDimensional

        Me.TitledChart.PeConfigure.RenderEngine() = RenderEngine.GdiPlus
        Me.TitledChart.PeConfigure.AntiAliasGraphics() = True
        Me.TitledChart.PeConfigure.AntiAliasText() = True


        ' The chart is passed as Object so ApplyStyleSetting can accept it. The result is cast
        ' back to Pego and reassigned, so an object of any other type makes CType throw.
        Dim Pego2 As Object = Me.TitledChart
        Call AppUtilities.ApplyStyleSetting(Pego2)
        Me.TitledChart = CType(Pego2, Gigasoft.ProEssentials.Pego)


        ' Reinitialize runs after the style helper so its changes are applied along with the
        ' properties set above.
        Me.TitledChart.PeFunction.Reinitialize()

        Me.TitledChart.Visible = True
        Me.TitledChart.PeFunction.ReinitializeResetImage()

        ' The form and the chart's desk and graph background are all set to white here, in
        ' contrast to the blue used by LoadDataChart.
        Me.BackColor = ColorTranslator.FromOle(RGB(255, 255, 255))
        Me.TitledChart.PeColor.Desk = System.Drawing.Color.FromArgb(255, 255, 255, 255)


        Me.TitledChart.PeColor.GraphBackground = System.Drawing.Color.FromArgb(255, 255, 255, 255)

        ' All three buttons are hidden while the sample chart is shown.
        Me.FirstButton.Visible = False
        Me.SecondButton.Visible = False
        Me.ExportButton.Visible = False

    End Sub


End Class
