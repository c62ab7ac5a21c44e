' Loads category counts through AppUtilities.FillDataTable and shows each category's share of the
' total as a single-subset stacked bar chart on TitledChart. InitializeChart3 picks one of four
' query texts from InputLength and ColumnCount. It sums the counts in column 1, turns each count
' into a percentage, and copies the labels and values into the chart's zero-based point arrays. It
' then resets and styles the chart, sets titles from AppUtilities.Messages and Labels, and shows
' it on a white background. AppUtilities.CommandText and FileIndex are left holding the query and
' the row count.
Imports Gigasoft.ProEssentials.Enums

Partial Public NotInheritable Class ChartForm
    Inherits System.Windows.Forms.Form

    Private Sub InitializeChart3()
        ' CO-OCCURRENCE
        Dim i, j, z As Integer
        Dim tb As DataTable
        Dim X(50) As Double
        Dim a1 As Integer
        Dim pointLabels(50) As String
        Dim maxb As Integer
        Dim Y() As Single

        ' An InputLength of 5 selects the queries that splice Labels(2) and Labels(3) into the
        ' command text, and the same test later appends Labels(3) to the main title.
        Dim CoOcc As Boolean = (AppUtilities.InputLength = 5)

        If CoOcc = True Then
            If AppUtilities.ColumnCount <> 10 Then
                AppUtilities.CommandText = c(2462) & AppUtilities.Labels(2) & c(2424) & AppUtilities.Labels(3) & c(2461)
            Else
                AppUtilities.CommandText = c(2406) & AppUtilities.Labels(2) & c(2424) & AppUtilities.Labels(3) & c(1341)
            End If
        Else
            If AppUtilities.ColumnCount <> 10 Then
                AppUtilities.CommandText = c(2405)
            Else
                AppUtilities.CommandText = c(2450)
            End If
        End If

        tb = AppUtilities.FillDataTable(AppUtilities.CommandText)
        i = 0
        ' FileIndex bounds every loop below, and slot 0 of pointLabels, X and Y stays unused
        ' because filling starts at 1.
        AppUtilities.FileIndex = tb.Rows.Count

        ' Column 0 gives the point label and column 1 the count, so i ends as the total; counts 2,
        ' 3 and 5 give i = 10.
        For z = 1 To AppUtilities.FileIndex
            i = i + Val(tb.Rows(z - 1).Item(1))
            pointLabels(z) = tb.Rows(z - 1).Item(0)
        Next

        Dim I2 As Integer = 0
        For j = 1 To AppUtilities.FileIndex
            I2 = tb.Rows(j - 1).Item(1)
            ' Each share is count / total * 100, so a count of 3 out of 10 gives 30; the value
            ' passes through Format with c(2463) and is converted back to Double.
            X(j) = Format((I2 / i) * 100, c(2463))
        Next j

        ReDim Y(50)
        For j = 1 To AppUtilities.FileIndex
            Y(j) = X(j)
        Next j
        ' After the loop j is one past FileIndex, so maxb equals the row count; an empty table
        ' gives maxb = 0 and a chart with no points.
        maxb = j - 1

        TitledChart.Visible = False
        TitledChart.PeFunction.Reinitialize()
        TitledChart.PeFunction.ReinitializeResetImage()
        TitledChart.PeFunction.Reset()

        PepcoChart.Visible = False
        TitledChart.Visible = False
        TitledChart.PeData.Subsets = 1
        TitledChart.PeData.Points = maxb
        a1 = 0

        ' a1 starts at 0 while j starts at 1, so local slot j becomes chart point j - 1.
        For j = 1 To maxb
            ' Labels 
            TitledChart.PeString.PointLabels(a1) = pointLabels(j)
            TitledChart.PeData.Y(0, a1) = Y(j)
            a1 += 1
        Next j

        AppUtilities.ApplyStyleSetting(TitledChart)
        ChartHelpers.ApplyChartDefaults(TitledChart)
        TitledChart.PeFunction.Reinitialize()
        ' These settings come after ApplyStyleSetting and ApplyChartDefaults, so where they
        ' overlap the values here win.
        TitledChart.PePlot.Method = GraphPlottingMethod.BarStacked
        TitledChart.PeLegend.Style = LegendStyle.OneLine
        TitledChart.PeLegend.Location = LegendLocation.Top
        TitledChart.PeConfigure.ImageAdjustBottom = 50
        TitledChart.PeColor.QuickStyle = QuickStyle.LightNoBorder
        TitledChart.PeGrid.LineControl = GridLineControl.None
        TitledChart.PeGrid.InFront = False
        TitledChart.PeFunction.ReinitializeResetImage()
        TitledChart.PeUserInterface.HotSpot.Point = True
        TitledChart.PeString.MainTitle = c(2389) & AppUtilities.Messages(1396) & c(926)
        TitledChart.PeFont.MainTitle.Font = c(1516)
        TitledChart.PeFont.SubTitle.Font = c(1516)

        ' FileTypeCode 1 to 4 chooses the subtitle prefix; any other value assigns no subtitle
        ' here.
        Select Case AppUtilities.FileTypeCode
            Case 1
                TitledChart.PeString.SubTitle = c(2390) & UCase(AppUtilities.Messages(785)) & c(214)
            Case 2
                TitledChart.PeString.SubTitle = c(2392) & UCase(AppUtilities.Messages(785)) & c(214)
            Case 3
                TitledChart.PeString.SubTitle = c(2388) & UCase(AppUtilities.Messages(785)) & c(214)
            Case 4
                TitledChart.PeString.SubTitle = c(2391) & UCase(AppUtilities.Messages(785)) & c(214)
        End Select

        TitledChart.PeFont.SubTitle.Underline = True
        TitledChart.PeUserInterface.HotSpot.Title = True
        TitledChart.PePlot.Option.GradientBars = 15
        TitledChart.PePlot.DataShadows = DataShadows.ThreeDimensional
        TitledChart.PeFont.MainTitle.Font = c(1516)
        TitledChart.PeFont.SubTitle.Font = c(1516)
        TitledChart.PeFont.SizeTitleCntl = 0.8
        TitledChart.PeFont.MainTitle.Bold = True
        TitledChart.PeUserInterface.Dialog.PlotCustomization = True
        TitledChart.PeUserInterface.Menu.DataPrecision = MenuControl.Hide
        TitledChart.PeUserInterface.Menu.MarkDataPoints = MenuControl.Hide
        TitledChart.PeUserInterface.Menu.ShowLegend = MenuControl.Hide
        TitledChart.PeUserInterface.Menu.GraphPlusTable = MenuControl.Hide
        TitledChart.PeString.SubsetLabels(0) = String.Empty
        TitledChart.PeString.XAxisLabel = String.Empty
        TitledChart.PeString.YAxisLabel = String.Empty
        TitledChart.Visible = True
        Cursor.Current = Cursors.Default
        TitledChart.Visible = True
        TitledChart.PeFunction.ReinitializeResetImage()

        Text = Trim(UCase(AppUtilities.Messages(1528)))
        ExportButton.Visible = False

        If AppUtilities.InputLength = 5 Then
            TitledChart.PeString.MainTitle += c(2069) & UCase(AppUtilities.Labels(3)) & c(1048)
        End If

        BackColor = ColorTranslator.FromOle(RGB(255, 255, 255))
        TitledChart.PeColor.Desk = Color.FromArgb(255, 255, 255, 255)
        TitledChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 255)
    End Sub
End Class
