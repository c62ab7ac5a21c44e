Imports Gigasoft.ProEssentials.Enums

Partial Public NotInheritable Class ChartForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a four-part percentage bar for rootWord from two shared-state queries: a total count
    ''' read into FileSizeBytes, then one row whose columns 1 to 3 hold two counts and their
    ''' overlap. Row 0 must exist, or Rows(0) throws.
    ''' </summary>
    Private Sub ShowSummaryGraph()
        ExportButton.Visible = False

        Dim pointNames(10) As String
        Dim values() As Single
        FirstButton.Visible = True
        SecondButton.Visible = True

        TitledChart.PeFunction.[Reinitialize]()
        TitledChart.PeFunction.ReinitializeResetImage()
        TitledChart.PeFunction.Reset()
        '***** RADICE NUCLEO

        Dim rootWord As String
        ' rootWord is trimmed once and reused in both queries and, upper-cased, as the main title.
        rootWord = Trim(AppUtilities.Labels(10))
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354182195) + rootWord + EnvironmentProbe.DecodeString(-354029258)
        ' FileSizeBytes is zeroed first, so if ReadFirstLong leaves it untouched, totalCount
        ' becomes 0 instead of keeping a value from an earlier query.
        AppUtilities.FileSizeBytes = 0
        AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        Dim totalCount As Integer
        ' When totalCount is 0, every division below is skipped. The bars then show raw
        ' differences times 100, and the fourth bar stays at 0.
        totalCount = CInt(AppUtilities.FileSizeBytes)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354080973) + AppUtilities.Labels(5) + EnvironmentProbe.DecodeString(-354081053) + AppUtilities.Labels(6) + EnvironmentProbe.DecodeString(-354182295) _
            + rootWord + EnvironmentProbe.DecodeString(-354029258)

        Dim sTable As System.Data.DataTable
        sTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        Dim si As Integer
        Dim ni As Integer

        Dim partialSum As Integer
        ni = 3
        TitledChart.PeData.Subsets = 0

        TitledChart.PeData.Points = ni + 1
        ReDim values(ni + 1)

        partialSum = 0
        For si = 1 To ni
            ' Column 0 is skipped. pointNames and values use indexes 1 to 3 in the same order as
            ' the columns.
            pointNames(si) = sTable.Columns(si).Caption
            values(si) = sTable.Rows(0)(si)

        Next si

        ' Column 3 is the overlap of columns 1 and 2, so subtracting it leaves what belongs to
        ' each side alone. For columns 40, 30 and 10 this gives 30, 20 and 10.
        values(1) = values(1) - values(3)
        values(2) = values(2) - values(3)


        For si = 1 To ni
            ' The sum is taken before the division on the next line, so partialSum stays in raw
            ' counts. In the example it is 60.
            partialSum = partialSum + values(si)
            If totalCount <> 0 Then values(si) = values(si) / totalCount
        Next si


        ' values(4) is the share outside all three parts. With a total of 100 it is (100 - 60) /
        ' 100 = 0.4, so the four bars read 30, 10, 20 and 40 and add to 100.
        If totalCount <> 0 Then values(ni + 1) = (totalCount - partialSum) / totalCount

        TitledChart.Visible = False

        TitledChart.PeFunction.[Reinitialize]()
        TitledChart.PeFunction.ReinitializeResetImage()
        TitledChart.PeFunction.Reset()

        PepcoChart.Visible = False
        TitledChart.Visible = False
        ' Subsets and Points are set after the second reset, giving one subset with four points.
        TitledChart.PeData.Subsets = 1
        TitledChart.PeData.Points = 4

        ' The points run left-only, overlap, right-only, rest. Label 1 joins both names with no
        ' separator to mark the overlap, which is why Y(0, 1) takes values(3).
        TitledChart.PeString.PointLabels(0) = pointNames(1)
        TitledChart.PeString.PointLabels(1) = pointNames(1) + pointNames(2)
        TitledChart.PeString.PointLabels(2) = pointNames(2)
        TitledChart.PeString.PointLabels(3) = UCase(AppUtilities.Messages(1401))

        TitledChart.PeData.Y(0, 0) = values(1) * 100
        TitledChart.PeData.Y(0, 1) = values(3) * 100
        TitledChart.PeData.Y(0, 2) = values(2) * 100
        TitledChart.PeData.Y(0, 3) = values(4) * 100
        ' Style helpers run after the data is loaded, so they act on the final four points.
        AppUtilities.ApplyStyleSetting(TitledChart)

        ChartHelpers.ApplyChartDefaults(TitledChart)
        'GRAFICO


        TitledChart.PeFunction.[Reinitialize]()

        'TIPO GRAFICO
        TitledChart.PePlot.Method = GraphPlottingMethod.BarStacked
        TitledChart.PeLegend.Style = CType(1, LegendStyle)
        TitledChart.PeLegend.Location = LegendLocation.Top


        TitledChart.PeConfigure.ImageAdjustBottom = 50
        TitledChart.PeColor.QuickStyle = CType(4, QuickStyle)
        TitledChart.PeGrid.Configure.TargetPointsToTable = AppUtilities.FileIndex
        TitledChart.PeGrid.LineControl = CType(3, GridLineControl)
        TitledChart.PeGrid.InFront = False
        TitledChart.PeFunction.ReinitializeResetImage()

        TitledChart.PeString.MainTitle = UCase(rootWord)
        TitledChart.PeFont.MainTitle.Font = EnvironmentProbe.DecodeString(-354030512)
        TitledChart.PeString.SubTitle = EnvironmentProbe.DecodeString(-354067317) + UCase(AppUtilities.Messages(1396)) + EnvironmentProbe.DecodeString(-354033111)
        TitledChart.PeFont.SubTitle.Font = EnvironmentProbe.DecodeString(-354030512)
        ' With only one subset, colour is set per point. Alpha 180 makes the four segments partly
        ' see-through.
        TitledChart.PeColor.PointColors(0, 0) = Color.FromArgb(180, 255, 0, 0)
        TitledChart.PeColor.PointColors(0, 1) = Color.FromArgb(180, 0, 255, 0)
        TitledChart.PeColor.PointColors(0, 2) = Color.FromArgb(180, 0, 0, 255)

        TitledChart.PeColor.PointColors(0, 3) = Color.FromArgb(180, 255, 228, 196)
        TitledChart.PePlot.Option.GradientBars = 15

        TitledChart.PePlot.DataShadows = DataShadows.ThreeDimensional

        TitledChart.PeFont.MainTitle.Font = EnvironmentProbe.DecodeString(-354030512)
        TitledChart.PeFont.SubTitle.Font = EnvironmentProbe.DecodeString(-354030512)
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

        Me.Text = UCase(AppUtilities.Messages(15))


        Me.BackColor = ColorTranslator.FromOle(RGB(255, 255, 255))
        TitledChart.PeColor.Desk = Color.FromArgb(255, 255, 255, 255)
        TitledChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 255)
        Me.Text = UCase(Trim(AppUtilities.Messages(34)))


    End Sub


    ''' <summary>
    ''' Plots up to 20 keywords as two stacked subsets: each row's column 1 value, and one minus it.
    ''' </summary>
    Private Sub PlotRankedData()
        'GRAFICO RESA DEI CASI RISPETTO ALL'INIZIO DEL CORPUS, PER OGNI PAROLA CHIAVE
        Dim ni As Integer
        Dim keyword As String
        Dim values() As Single
        Dim pointCount As Integer

        Dim words(50) As String

        Cursor.Current = Cursors.Default
        CustomMenuChart.Visible = False
        TitledChart.Visible = False
        Cursor.Current = Cursors.WaitCursor
        AppUtilities.StartIndex = 2
        AppUtilities.EndIndex = 5
        ' The keyword is spliced five times into the query, which returns the word in column 0 and
        ' its value in column 1.
        keyword = AppUtilities.Labels(4)
        Dim sTable As System.Data.DataTable
        Dim label4 As String
        Dim label5 As String


        Dim firstTotals(50) As Single
        Dim secondTotals(50) As Single
        ReDim values(50)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354106338) + keyword + EnvironmentProbe.DecodeString(-354285724) + keyword + EnvironmentProbe.DecodeString(-354285847) + keyword _
              + EnvironmentProbe.DecodeString(-354285922) + keyword + EnvironmentProbe.DecodeString(-354285890) + keyword + EnvironmentProbe.DecodeString(-354105510)
        sTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        pointCount = sTable.Rows.Count
        ' The cap applies only above 20 rows. With 35 rows and FileIndex 5, pointCount is 15. With
        ' 12 rows it stays 12, whatever FileIndex is.
        If (pointCount > 20) Then pointCount = 20 - AppUtilities.FileIndex
        ' Indexes 1 to 50 are cleared, and index 0 is never used. Rows are stored from index 1, so
        ' words(1) holds row 0.
        For ni = 1 To 50
            firstTotals(ni) = 0
            secondTotals(ni) = 0
            values(ni) = 0
            words(ni) = String.Empty
        Next
        For ni = 0 To pointCount - 1
            words(ni + 1) = Trim(sTable.Rows(ni)(0))
            values(ni + 1) = sTable.Rows(ni)(1)
        Next
        TitledChart.Visible = False

        TitledChart.PeData.Subsets = 2

        TitledChart.PeData.Points = pointCount


        label4 = UCase(AppUtilities.Messages(1540))
        label5 = UCase(AppUtilities.Messages(1541))
        ' Only SortColumn 1 to 5 sets the subset labels. Any other value leaves whatever labels
        ' the chart already had.
        Select Case AppUtilities.SortColumn
            Case 1
                TitledChart.PeString.SubsetLabels(0) = UCase(AppUtilities.Messages(328))
                TitledChart.PeString.SubsetLabels(1) = EnvironmentProbe.DecodeString(-354074405) + UCase(AppUtilities.Messages(328))
            Case 2
                TitledChart.PeString.SubsetLabels(0) = UCase(AppUtilities.Messages(364))
                TitledChart.PeString.SubsetLabels(1) = EnvironmentProbe.DecodeString(-354074405) + UCase(AppUtilities.Messages(364))
            Case 3
                TitledChart.PeString.SubsetLabels(0) = UCase(AppUtilities.Messages(602))
                TitledChart.PeString.SubsetLabels(1) = EnvironmentProbe.DecodeString(-354074405) + UCase(AppUtilities.Messages(602))
            Case 4
                TitledChart.PeString.SubsetLabels(0) = label4
                TitledChart.PeString.SubsetLabels(1) = EnvironmentProbe.DecodeString(-354074405) + label4
            Case 5
                TitledChart.PeString.SubsetLabels(0) = label5
                TitledChart.PeString.SubsetLabels(1) = EnvironmentProbe.DecodeString(-354074405) + label5
        End Select

        For ni = 1 To pointCount
            TitledChart.PeString.PointLabels(ni - 1) = words(ni)
            TitledChart.PeData.Y(0, ni - 1) = values(ni)
            ' Subset 1 holds the complement, so each stacked bar totals 1. A value of 0.35 draws
            ' 0.35 in subset 0 and 0.65 above it.
            TitledChart.PeData.Y(1, ni - 1) = 1 - values(ni)
        Next
        AppUtilities.ApplyStyleSetting(TitledChart)

        ChartHelpers.ApplyChartDefaults(TitledChart)
        'GRAFICO

        TitledChart.PeFunction.[Reinitialize]()

        'TIPO GRAFICO
        TitledChart.PePlot.Method = CType(18, GraphPlottingMethod)
        TitledChart.PeLegend.Style = CType(1, LegendStyle)
        TitledChart.PeLegend.Location = LegendLocation.Top
        TitledChart.PeConfigure.ImageAdjustBottom = 50
        TitledChart.PeString.XAxisLabel = EnvironmentProbe.DecodeString(-354032587)
        TitledChart.PeString.YAxisLabel = EnvironmentProbe.DecodeString(-354032587)


        TitledChart.PeColor.QuickStyle = CType(4, QuickStyle)
        TitledChart.PeGrid.LineControl = CType(3, GridLineControl)
        TitledChart.PeUserInterface.Cursor.PromptTracking = False
        TitledChart.PeGrid.InFront = False
        TitledChart.PeFunction.ReinitializeResetImage()
        Dim rt As System.Drawing.Rectangle
        ' The graph rectangle is read after ReinitializeResetImage, so it reflects the current
        ' layout. The annotation table sits 150 pixels left of the right edge and 25 below the
        ' top.
        rt = TitledChart.PeFunction.GetRectGraph()
        Dim graphTop As Short
        Dim graphLeft As Short
        Dim graphRight As Short
        Dim graphBottom As Short
        graphTop = rt.Top
        graphLeft = rt.Left
        graphRight = rt.Right
        graphBottom = rt.Bottom
        TitledChart.PeAnnotation.Table.X = graphRight - 150
        TitledChart.PeAnnotation.Table.Y = graphTop + 25
        TitledChart.PeUserInterface.HotSpot.Point = True
        TitledChart.PeColor.SubsetColors(0) = Color.FromArgb(200, 255, 0, 0)
        TitledChart.PeColor.SubsetColors(1) = Color.FromArgb(100, 173, 255, 47)
        TitledChart.PeString.MainTitle = UCase(AppUtilities.Labels(4))
        ' This replaces the top legend set earlier, so the legend ends up on the right.
        TitledChart.PeLegend.Location = LegendLocation.Right

        ' BlueValue 1 picks the longer subtitle built from messages 1115 and 801. Any other value
        ' uses message 1314.
        If AppUtilities.BlueValue = 1 Then
            TitledChart.PeString.SubTitle = EnvironmentProbe.DecodeString(-354067317) + AppUtilities.Messages(218) + EnvironmentProbe.DecodeString(-354032587) + AppUtilities.Messages(1115) _
                + EnvironmentProbe.DecodeString(-354032587) + UCase(AppUtilities.Messages(801)) + EnvironmentProbe.DecodeString(-354033111)
        Else
            TitledChart.PeString.SubTitle = EnvironmentProbe.DecodeString(-354067317) + AppUtilities.Messages(218) + EnvironmentProbe.DecodeString(-354032587) + AppUtilities.Messages(1314) _
                + EnvironmentProbe.DecodeString(-354033111)
        End If


        ' Only SortColumn 1 to 3 adds a suffix to the subtitle. Columns 4 and 5 get subset labels
        ' but no suffix.
        Select Case AppUtilities.SortColumn
            Case 1
                TitledChart.PeString.SubTitle = TitledChart.PeString.SubTitle + EnvironmentProbe.DecodeString(-354052025) + UCase(AppUtilities.Messages(328)) + EnvironmentProbe.DecodeString(-354033111)
            Case 2
                TitledChart.PeString.SubTitle = TitledChart.PeString.SubTitle + EnvironmentProbe.DecodeString(-354052025) + UCase(AppUtilities.Messages(364)) + EnvironmentProbe.DecodeString(-354033111)
            Case 3
                TitledChart.PeString.SubTitle = TitledChart.PeString.SubTitle + EnvironmentProbe.DecodeString(-354052025) + UCase(AppUtilities.Messages(602)) + EnvironmentProbe.DecodeString(-354033111)
        End Select
        TitledChart.PeFont.SubTitle.Font = EnvironmentProbe.DecodeString(-354030512)
        TitledChart.PeFont.SubTitle.Bold = False
        TitledChart.PePlot.Option.GradientBars = 8
        TitledChart.PePlot.DataShadows = DataShadows.ThreeDimensional

        'NORMALIZZAZIONE PERCENTUALE
        If (AppUtilities.LastErrorCode = 1) Then
            ' A manual maximum of 0.999 puts the top of the axis just below the 1.0 that each
            ' stacked pair reaches.
            TitledChart.PeGrid.Configure.ManualScaleControlY = ManualScaleControl.Max
            TitledChart.PeGrid.Configure.ManualMaxY = 0.999
        End If

        TitledChart.PeFont.MainTitle.Font = EnvironmentProbe.DecodeString(-354030512)
        TitledChart.PeUserInterface.Dialog.PlotCustomization = True
        TitledChart.PeUserInterface.Menu.DataPrecision = MenuControl.Hide
        TitledChart.PeUserInterface.Menu.MarkDataPoints = MenuControl.Hide
        TitledChart.PeUserInterface.Menu.ShowLegend = MenuControl.Hide
        TitledChart.PeUserInterface.Menu.GraphPlusTable = MenuControl.Hide
        TitledChart.PeColor.Desk = Color.FromArgb(255, 255, 255, 255)
        TitledChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 255)
        Me.BackColor = ColorTranslator.FromOle(RGB(255, 255, 255))
        TitledChart.PeFont.SizeTitleCntl = 0.9

        ' The chart is shown and the cursor reset only after all settings are in place. The wait
        ' cursor set at the start stays until here.
        TitledChart.Visible = True
        Cursor.Current = Cursors.Default


    End Sub

End Class
