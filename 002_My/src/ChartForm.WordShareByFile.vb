' Builds two charts on ChartForm from tables returned by AppUtilities.FillDataTable. The first
' shows each file's percentage share of a total count; the second is a one-subset stacked bar
' chart of per-file values. BuildPercentChart picks a command from AppUtilities.InputLength and
' ColumnCount, turns the counts into percentages and plots them on PepcoChart. It also stores the
' row count in AppUtilities.FileIndex, which BuildSubsetChart later reads to size its label array
' and, on one path, to set its point count. Both methods hide the charts while they reconfigure
' them, then show one chart and call ReinitializeResetImage.
Imports Gigasoft.ProEssentials
Imports Gigasoft.ProEssentials.Enums

Partial Public NotInheritable Class ChartForm
    Inherits Form

#Region "GRAPHS"


    ''' <summary>
    ''' Reads column 0 as the label and column 1 as the count for each row. Results go into 1-based
    ''' arrays, so the loops start at 1 and slot 0 stays empty.
    ''' </summary>
    Private Sub BuildPercentChart()
        Dim i As Integer
        Dim TotWordsOnFile As Integer
        Dim ThisWord As Integer
        Dim j As Integer
        ' Arrays declared with upper bound 50 hold indices 0 to 50, so files 1 to 50 can be
        ' addressed.
        Dim PercWordsOnFile(50) As Double
        Dim Etichette(50) As String
        Dim dt As DataTable
        Dim TotPoints As Integer
        Dim PercenX() As Single
        Dim indice As Integer

        ' Chooses the command from InputLength (5 or not) and ColumnCount (10 or not). Only the
        ' InputLength 5 texts embed Labels(2) and Labels(3); the other two are fixed decoded text.
        If AppUtilities.InputLength = 5 Then
            If AppUtilities.ColumnCount <> 10 Then
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354285989) & AppUtilities.Labels(2) & EnvironmentProbe.DecodeString(-353965080) & AppUtilities.Labels(3) & EnvironmentProbe.DecodeString(-354285156)
            Else
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353504286) & AppUtilities.Labels(2) & EnvironmentProbe.DecodeString(-353504436) & AppUtilities.Labels(2) & EnvironmentProbe.DecodeString(-354318159) & AppUtilities.Labels(2) & EnvironmentProbe.DecodeString(-353965080) & AppUtilities.Labels(3) & EnvironmentProbe.DecodeString(-353504550)
            End If
        Else

            If AppUtilities.ColumnCount <> 10 Then
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354285391)
            Else
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353504632)
            End If
        End If
        dt = AppUtilities.FillDataTable(AppUtilities.CommandText)
        TotWordsOnFile = 0
        ' FileIndex is shared state; BuildSubsetChart reads it later as the file count.
        AppUtilities.FileIndex = dt.Rows.Count
        For i = 1 To AppUtilities.FileIndex
            ' Val reads the leading number in the cell text, so a non-numeric cell adds 0 to the
            ' total.
            TotWordsOnFile += Val(dt.Rows(i - 1).Item(1))
            Etichette(i) = dt.Rows(i - 1).Item(0)
        Next
        ThisWord = 0
        For j = 1 To AppUtilities.FileIndex
            ThisWord = Val(dt.Rows(j - 1).Item(1))
            ' Integer / Integer yields a Double in VB, so nothing is truncated before formatting.
            ' For example, counts 30 and 10 give a total of 40, so the values are 75 and 25.
            ' Format returns text, which is converted back to Double when stored.
            PercWordsOnFile(j) = Format(ThisWord / TotWordsOnFile * 100, EnvironmentProbe.DecodeString(-354028890))
        Next

        ReDim PercenX(50)
        For i = 1 To AppUtilities.FileIndex
            PercenX(i) = CSng(PercWordsOnFile(i))
        Next
        ' After the loop, i is FileIndex + 1, so indice equals FileIndex. With no rows the loop
        ' doesn't run and indice is 0.
        indice = i - 1


        ' Both charts are hidden while PepcoChart is reset, so the user sees no partial redraw.
        ' PepcoChart is shown again only after all its settings are applied.
        Me.PepcoChart.Visible = False
        Me.TitledChart.Visible = True
        Me.PepcoChart.PeFunction.Reinitialize()
        Me.PepcoChart.PeFunction.ReinitializeResetImage()
        Me.PepcoChart.PeFunction.Reset()

        Me.TitledChart.Visible = False
        Me.PepcoChart.Visible = False

        Me.PepcoChart.PeData.Subsets = 0
        Me.PepcoChart.PeData.Points = indice

        ' Shifts the 1-based arrays to the chart's 0-based point positions, with label and X value
        ' kept at the same index.
        TotPoints = 0
        For i = 1 To indice
            Me.PepcoChart.PeString.PointLabels(TotPoints) = Etichette(i)
            Me.PepcoChart.PeData.X(0, TotPoints) = PercenX(i)
            TotPoints += 1
        Next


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

        Me.PepcoChart.PeString.MainTitle = EnvironmentProbe.DecodeString(-353503801)
        Me.PepcoChart.PeFonts.MainTitle.Font = EnvironmentProbe.DecodeString(-354030512)
        Me.PepcoChart.PeString.SubTitle = EnvironmentProbe.DecodeString(-354067317) & AppUtilities.Messages(1396) & EnvironmentProbe.DecodeString(-354033111)
        Me.PepcoChart.PeFonts.SubTitle.Font = EnvironmentProbe.DecodeString(-354030512)
        ' Precision OneDecimal matches the rounding done by the Format call above.
        Me.PepcoChart.PeUserInterface.Allow.FocalRect = False
        Me.PepcoChart.PeData.Precision = DataPrecision.OneDecimal
        Me.PepcoChart.PePlot.DataShadows = DataShadows.ThreeDimensional
        Me.PepcoChart.PePlot.Show3DShadow = False
        Me.PepcoChart.PeUserInterface.AutoExplode = AutoExplode.AllSubsets


        Me.PepcoChart.PeConfigure.PrepareImages = True
        Me.PepcoChart.PeConfigure.CacheBmp = True
        Me.PepcoChart.PeFonts.FontSize = FontSize.Medium

        Me.PepcoChart.PeFonts.Fixed = True
        Me.PepcoChart.PeColor.BitmapGradientMode = True
        Me.PepcoChart.PeColor.QuickStyle = QuickStyle.MediumInset

        Me.PepcoChart.PeString.TextShadows = TextShadows.Shadows
        Me.PepcoChart.PeFonts.MainTitle.Bold = True
        Me.PepcoChart.PeFonts.SubTitle.Bold = True
        Me.PepcoChart.PeFonts.Label.Bold = True
        Me.PepcoChart.PeFonts.FontSize = FontSize.Medium
        Me.PepcoChart.PeSpecial.DpiX = 600
        Me.PepcoChart.PeSpecial.DpiY = 600
        Me.PepcoChart.PeConfigure.RenderEngine = RenderEngine.GdiPlus
        Me.PepcoChart.PeConfigure.AntiAliasText = True
        Me.PepcoChart.PeConfigure.AntiAliasGraphics = True


        ' Rebuilds the image with the settings so far. The assignments after it replace some
        ' earlier ones, such as BitmapGradientMode and FontSize, and the later value is the one in
        ' effect.
        Me.PepcoChart.PeFunction.ReinitializeResetImage()
        Me.PepcoChart.PeColor.BitmapGradientMode = False
        Me.PepcoChart.PeColor.QuickStyle = QuickStyle.MediumInset
        Me.PepcoChart.PeConfigure.ImageAdjustLeft = 100
        Me.PepcoChart.PeConfigure.ImageAdjustRight = 100
        Me.PepcoChart.PeConfigure.ImageAdjustBottom = 100
        Me.PepcoChart.PeColor.Desk = Color.FromArgb(255, 102, 153, 255)
        Me.PepcoChart.PeColor.GraphBackground = Color.FromArgb(255, 102, 153, 255)
        Me.PepcoChart.PeColor.GraphForeground = Color.FromArgb(255, 255, 255, 255)
        Me.PepcoChart.PeColor.Text = Color.FromArgb(255, 255, 255, 255)
        ' The form background uses the same 102,153,255 colour as the chart's Desk and
        ' GraphBackground, so the chart blends into the form.
        Me.BackColor = ColorTranslator.FromOle(RGB(102, 153, 255))

        Me.PepcoChart.PeFonts.SizeTitleCntl = 0.8F
        Me.PepcoChart.PeFonts.FontSize = FontSize.Large
        Me.PepcoChart.PeUserInterface.Dialog.ExportTypeDef = ExportTypeDef.Bmp
        Cursor.Current = Cursors.Default

        ' The final ReinitializeResetImage rebuilds the image so the properties set above take
        ' effect on screen.
        Me.PepcoChart.Visible = True
        Me.PepcoChart.PeFunction.ReinitializeResetImage()

        Me.Text = Trim(UCase(AppUtilities.Messages(1528)))

        Me.ExportButton.Visible = False
        ' Only when InputLength is 5, the upper-cased Labels(3) is appended to the main title
        ' between two decoded strings.
        If AppUtilities.InputLength = 5 Then Me.PepcoChart.PeString.MainTitle = Me.PepcoChart.PeString.MainTitle & EnvironmentProbe.DecodeString(-354041185) & UCase(AppUtilities.Labels(3)) & EnvironmentProbe.DecodeString(-354041183)

        ' Resets the shared AppUtilities.StartIndex to 1 once the chart is built.
        AppUtilities.StartIndex = 1


    End Sub

    ''' <summary>
    ''' Plots one value per file as a stacked bar chart on TitledChart, shows FirstButton and
    ''' SecondButton and hides ExportButton.
    ''' </summary>
    Private Sub BuildSubsetChart()


        Me.ExportButton.Visible = False
        Me.FirstButton.Visible = True
        Me.SecondButton.Visible = True

        Dim i As Integer
        Dim PointIndex As Integer
        Dim dt As DataTable
        Dim TotDocs As Integer
        Dim TotPoints As Integer
        Dim PercenX(50) As Single
        ' The label array is sized from AppUtilities.FileIndex, so it depends on the count left by
        ' an earlier run of BuildPercentChart.
        Dim Etichette(AppUtilities.FileIndex) As String
        Dim chartObject As Object
        Cursor.Current = Cursors.WaitCursor
        ' And, not AndAlso, is used here, so TableExists is called even when LevelIndex is not 3.
        If AppUtilities.TableExists(EnvironmentProbe.DecodeString(-354061042)) And AppUtilities.LevelIndex = 3 Then
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353503777)
            dt = AppUtilities.FillDataTable(AppUtilities.CommandText)
            TotDocs = dt.Rows.Count - 1
            For i = 0 To TotDocs
                ' Copies column 3 as the value and column 1 as the label into position i + 1,
                ' matching the 1-based layout used by the plotting loop.
                PercenX(i + 1) = dt.Rows(i).Item(3)
                Etichette(i + 1) = dt.Rows(i).Item(1)
            Next
            ' The point count comes from FileIndex, not from this table's row count, so the two
            ' are expected to match.
            TotPoints = AppUtilities.FileIndex
        Else
            ' Otherwise the two arrays and TotPoints are passed to ComputePercentages, and
            ' TotPoints is then used as the point count.
            ComputePercentages(PercenX, Etichette, TotPoints)
        End If


        Me.TitledChart.Visible = False
        Me.TitledChart.PeFunction.Reinitialize()
        Me.TitledChart.PeFunction.ReinitializeResetImage()
        Me.TitledChart.PeFunction.Reset()

        Me.PepcoChart.Visible = False
        Me.TitledChart.Visible = False

        ' One subset holds all values in Y row 0, one point per file.
        Me.TitledChart.PeData.Subsets = 1

        Me.TitledChart.PeData.Points = TotPoints

        PointIndex = 0
        For i = 1 To TotPoints
            Me.TitledChart.PeString.PointLabels(PointIndex) = Etichette(i)
            Me.TitledChart.PeData.Y(0, PointIndex) = PercenX(i)
            PointIndex += 1
        Next
        ' The chart goes through an Object variable for ApplyStyleSetting. Whatever chartObject
        ' holds afterwards is cast back to Pego and stored in TitledChart.
        chartObject = Me.TitledChart
        AppUtilities.ApplyStyleSetting(chartObject)
        TitledChart = CType(chartObject, Pego)
        ChartHelpers.ApplyChartDefaults(Me.TitledChart)

        ' Reinitialize runs after the style and default helpers, and the settings below are
        ' assigned after it, so they override what those helpers set.
        Me.TitledChart.PeFunction.Reinitialize()
        Me.TitledChart.PePlot.Method = GraphPlottingMethod.BarStacked
        Me.TitledChart.PeLegend.Style = LegendStyle.OneLine
        Me.TitledChart.PeLegend.Location = LegendLocation.Top
        Me.TitledChart.PeConfigure.ImageAdjustBottom = 50
        Me.TitledChart.PeColor.QuickStyle = QuickStyle.MediumInset

        ' Asks the grid to fit FileIndex points, so every file's bar is in view at once.
        Me.TitledChart.PeGrid.Configure.TargetPointsToTable = CInt(AppUtilities.FileIndex)

        Me.TitledChart.PeGrid.LineControl = GridLineControl.None
        Me.TitledChart.PeGrid.InFront = False
        Me.TitledChart.PeFunction.ReinitializeResetImage()
        Me.TitledChart.PeUserInterface.HotSpot.Point = True

        Me.TitledChart.PeString.MainTitle = EnvironmentProbe.DecodeString(-354285739)
        Me.TitledChart.PeFont.MainTitle.Font = EnvironmentProbe.DecodeString(-354030512)
        Me.TitledChart.PeString.SubTitle = EnvironmentProbe.DecodeString(-354067317) & AppUtilities.Messages(1396) & EnvironmentProbe.DecodeString(-354033111)
        Me.TitledChart.PeFont.SubTitle.Font = EnvironmentProbe.DecodeString(-354030512)


        Me.TitledChart.PePlot.Option.GradientBars = 15


        Me.TitledChart.PePlot.DataShadows = DataShadows.ThreeDimensional

        Me.TitledChart.PeFont.MainTitle.Font = EnvironmentProbe.DecodeString(-354030512)
        Me.TitledChart.PeFont.SubTitle.Font = EnvironmentProbe.DecodeString(-354030512)

        Me.TitledChart.PeFont.SizeTitleCntl = 0.8F

        Me.TitledChart.PeFont.MainTitle.Bold = True

        Me.TitledChart.PeUserInterface.Dialog.PlotCustomization = True


        ' Hides these context-menu items, so the user can't change precision, point marking,
        ' legend or table display.
        Me.TitledChart.PeUserInterface.Menu.DataPrecision = MenuControl.Hide
        Me.TitledChart.PeUserInterface.Menu.MarkDataPoints = MenuControl.Hide
        Me.TitledChart.PeUserInterface.Menu.ShowLegend = MenuControl.Hide
        Me.TitledChart.PeUserInterface.Menu.GraphPlusTable = MenuControl.Hide

        ' Clears the single subset label and both axis labels, leaving only the point labels and
        ' titles as text.
        Me.TitledChart.PeString.SubsetLabels(0) = String.Empty
        Me.TitledChart.PeString.XAxisLabel = String.Empty
        Me.TitledChart.PeString.YAxisLabel = String.Empty

        Me.TitledChart.Visible = True
        Cursor.Current = Cursors.Default

        Me.TitledChart.Visible = True
        ' Rebuilds the image after the last property changes. Desk and GraphBackground are then
        ' set to white to match the form's white BackColor.
        Me.TitledChart.PeFunction.ReinitializeResetImage()
        Me.Text = UCase(AppUtilities.Messages(15))
        Me.BackColor = ColorTranslator.FromOle(RGB(255, 255, 255))
        Me.TitledChart.PeColor.Desk = Color.FromArgb(255, 255, 255, 255)
        Me.TitledChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 255)

    End Sub

#End Region

End Class
