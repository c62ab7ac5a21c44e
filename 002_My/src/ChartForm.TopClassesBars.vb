' Builds a two-subset bar chart on TitledChart. The first subset holds each row's count from a
' query. The second holds the rest of a total taken from the first row, or the rest of 1 when that
' value is not above 1. LoadChartData3 resets the chart, counts rows, fills a DataTable and copies
' labels and values into 1-based arrays. It then passes those arrays to the chart, styles it and
' sizes the axis. AppUtilities.CommandText, FileSizeBytes and TotalBytes are shared: each is set
' or zeroed just before a helper call and read right after it, so the order of steps matters.
Imports System.Data.SqlClient
Imports Gigasoft.ProEssentials
Imports Gigasoft.ProEssentials.Enums

Partial Public Class ChartForm
    Inherits Form

    Private Sub LoadChartData3()


        TitledChart.PeFunction.Reinitialize() : TitledChart.PeFunction.ReinitializeResetImage() : TitledChart.PeFunction.Reset()

        AppUtilities.CommandText = "SELECT * FROM tbl_name  WHERE 1"
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

        Dim i, cnt, k, n As Integer
        ' The point count is whatever CountRows left in FileSizeBytes for the query above.
        Dim I_max As Integer = CInt(AppUtilities.FileSizeBytes)
        Dim numbers() As Single
        Dim labs() As String
        Dim TAB_TOPs As DataTable
        Dim TOT_docs_by_top As Double
        Dim add() As Single
        Dim CumplessID_off_Set As Integer
        Dim TAB As DataTable
        Dim n_o_r_m() As Single
        Dim TOP As String
        Dim adapter As SqlDataAdapter
        Dim SQL_cnt, TOPs_cnt As Integer
        Dim StartY_graph, StartX_graph, bottomGraph, rightGraph As Short

        ' A count above 20 becomes 20 minus FileIndex, so 35 rows with FileIndex 3 give 17 points;
        ' a count of 20 or fewer keeps all rows and ignores FileIndex.
        If I_max > 20 Then I_max = 20 - AppUtilities.FileIndex

        ' Arrays run 0 to 50. Index 0 stays unused, so array slot i always matches chart point i -
        ' 1.
        ReDim add(50)
        ReDim n_o_r_m(50)
        ReDim numbers(50)
        ReDim labs(50)
        For k = 1 To 50
            add(k) = 0
            n_o_r_m(k) = 0
            numbers(k) = 0
            labs(k) = String.Empty
        Next

        adapter = New SqlDataAdapter(AppUtilities.CommandText, AppUtilities.Connection)
        TAB_TOPs = New DataTable
        adapter.Fill(TAB_TOPs)
        TOT_docs_by_top = 0
        ' Column 1 of the first row is the total only when it exceeds 1. Otherwise the total stays
        ' 0, which later switches the second subset and the Y maximum to the fraction case.
        If TAB_TOPs.Rows.Count > 0 AndAlso TAB_TOPs.Rows(0).Item(1) > 1 Then
            TOT_docs_by_top = TAB_TOPs.Rows(0).Item(1)
        End If

        ' This loop expects the table to hold at least I_max rows, since it reads rows 0 through
        ' I_max - 1.
        For i = 1 To I_max
            labs(i) = TAB_TOPs.Rows(i - 1).Item(0)
            add(i) = TAB_TOPs.Rows(i - 1).Item(1)
            n_o_r_m(i) = add(i)
            numbers(i) = add(i)
        Next

        '    _______________riempo pegoTable_1:

        TitledChart.PeData.Subsets = 2 : TitledChart.PeData.Points = I_max
        '   
        TitledChart.PeString.SubsetLabels(0) = "TOP SELECTION"
        TitledChart.PeString.SubsetLabels(1) = "REMAINING CLASSES"

        For cnt = 1 To I_max
            TitledChart.PeString.PointLabels(cnt - 1) = labs(cnt)
            TitledChart.PeData.Y(0, cnt - 1) = numbers(cnt)

            ' With a total of 120 and a count of 45, the second subset gets 75.
            If TOT_docs_by_top > 1 Then
                TitledChart.PeData.Y(1, cnt - 1) = CSng(TOT_docs_by_top - numbers(cnt))
            Else
                ' With no usable total, values are treated as fractions, so 0.3 leaves 0.7.
                TitledChart.PeData.Y(1, cnt - 1) = 1 - numbers(cnt)
            End If

        Next

        AppUtilities.ApplyStyleSetting(TitledChart)
        ChartHelpers.ApplyChartDefaults(TitledChart)



        '___________________ASSEGNO  GRAFICO

        TitledChart.PeFunction.Reinitialize() : TitledChart.PeFunction.ReinitializeResetImage()

        TitledChart.PePlot.Method = CType(18, GraphPlottingMethod)

        TitledChart.PeLegend.Style = LegendStyle.OneLine

        TitledChart.PeLegend.Location = LegendLocation.Top

        TitledChart.PeConfigure.ImageAdjustBottom = 50


        TitledChart.PeString.YAxisLabel = "number of docs"

        TitledChart.PeString.YAxisLabel = "number of docs"

        TitledChart.PeColor.QuickStyle = CType(4, QuickStyle)


        TitledChart.PeGrid.LineControl = GridLineControl.None


        ' SQL_cnt comes from TotalBytes after ExecuteScalarInt, and TOPs_cnt from a fresh row
        ' count below.
        AppUtilities.CommandText = "SELECT * FROM SEL_fn_statw WHERE 1"
        AppUtilities.TotalBytes = 0
        AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
        SQL_cnt = CInt(AppUtilities.TotalBytes)

        AppUtilities.CommandText = "SELECT * FROM tbl_name"
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        TOPs_cnt = CInt(AppUtilities.FileSizeBytes)
        ' The same row count also serves as the offset after which extra labels are stored.
        CumplessID_off_Set = CInt(AppUtilities.FileSizeBytes)

        ' qui rileggo i TOP entro il segmento selezionato in WORD
        Dim adapter2 As SqlDataAdapter
        Try
            ' Extra labels are read only when the scalar count is larger than the row count.
            If SQL_cnt > TOPs_cnt Then
                TOP = AppUtilities.Messages(1456) & "number of docs" & LCase(AppUtilities.Messages(601))
                AppUtilities.CommandText = "SELECT * FROM CorpusW WHERE 1"
                adapter2 = New SqlDataAdapter(AppUtilities.CommandText, AppUtilities.Connection)
                TAB = New DataTable
                adapter2.Fill(TAB)

                For n = 0 To TAB.Rows.Count - 1
                    ' This guard keeps the highest index written at 50. With an offset of 48, n =
                    ' 0 writes slot 49, n = 1 writes slot 50, and n = 2 exits.
                    If CumplessID_off_Set + n >= 50 Then Exit For
                    labs(CumplessID_off_Set + n + 1) = TAB.Rows(n).Item(0)
                    TOP = TOP & " " & labs(CumplessID_off_Set + n + 1)
                Next
            End If
        Catch ex As SqlException
            ' A SqlException is shown to the user, and chart setup then carries on with the labels
            ' it already has.
            MessageBox.Show(ex.Message)
        End Try


        TitledChart.PeUserInterface.Cursor.PromptTracking = False

        TitledChart.PeGrid.InFront = False

        '-------------------------------


        'Imposta il punto di inizio della tabella(Table.y and Table.x)-----------------------------------------------------

        '  prende le coordinate del nostro rettangolo che traccia bordo del grafico corrente altrimenti non accessibili
        Dim rectGraph As Rectangle = TitledChart.PeFunction.GetRectGraph()
        ' The graph rectangle is read only after the data has been loaded and the chart
        ' reinitialized, as the comments above require.
        StartY_graph = rectGraph.Top
        StartX_graph = rectGraph.Left
        rightGraph = rectGraph.Right
        bottomGraph = rectGraph.Bottom

        ' The annotation table sits 150 pixels left of the graph's right edge and 25 below its
        ' top.
        TitledChart.PeAnnotation.Table.X = rightGraph - 150
        TitledChart.PeAnnotation.Table.Y = StartY_graph + 25
        'Annotazioni dipendenti  dalle coordinate grafico e internamente modificabili alla risoluzione finale in Pixel con ImageAdjust.
        'impossibile settare i commenti prima che il grafico sia stato riempito coi dati

        TitledChart.PeUserInterface.HotSpot.Point = True '         questo comando permette il funzionare del tasto destro


        ' Alpha values of 200 and 100 make the top selection more opaque than the remaining
        ' classes.
        TitledChart.PeColor.SubsetColors(0) = Color.FromArgb(200, 255, 0, 0)
        TitledChart.PeColor.SubsetColors(1) = Color.FromArgb(100, 173, 255, 47)


        TitledChart.PeString.MainTitle = UCase(AppUtilities.Labels(4)) & " " & UCase(AppUtilities.Messages(218)) & " caratt="


        TitledChart.PePlot.Option.GradientBars = 8


        TitledChart.PePlot.DataShadows = DataShadows.ThreeDimensional


        TitledChart.PeGrid.Configure.ManualScaleControlY = ManualScaleControl.Max
        ' This second assignment replaces Max with MinMax, so the Y axis is fixed at both ends.
        TitledChart.PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax
        TitledChart.PeGrid.Configure.ManualMinY = 0.0
        ' The Y maximum follows the same rule as the second subset: the total when there is one,
        ' otherwise just under 1.
        If TOT_docs_by_top > 1 Then
            TitledChart.PeGrid.Configure.ManualMaxY = TOT_docs_by_top
        Else
            TitledChart.PeGrid.Configure.ManualMaxY = 0.999
        End If


        TitledChart.PeFont.MainTitle.Font = "Microsoft Sans Serif"

        TitledChart.PeFont.MainTitle.Bold = True

        TitledChart.PeUserInterface.Allow.Customization = True

        TitledChart.PeUserInterface.Menu.DataPrecision = MenuControl.Hide

        TitledChart.PeUserInterface.Menu.MarkDataPoints = MenuControl.Hide

        TitledChart.PeUserInterface.Menu.ShowLegend = MenuControl.Hide

        TitledChart.PeUserInterface.Menu.GraphPlusTable = MenuControl.Hide

        TitledChart.PeColor.Desk = Color.FromArgb(255, 255, 255, 204)

        TitledChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 204)

        TitledChart.PeFont.SizeTitleCntl = 0.9

        ' The chart is hidden, reinitialized and refreshed with a pale yellow background, then
        ' switched to white, shown and refreshed again.
        CustomMenuChart.Visible = False

        TitledChart.Visible = False

        TitledChart.PeFunction.Reinitialize()

        TitledChart.Refresh()

        TitledChart.PeColor.Desk = Color.White

        TitledChart.PeColor.GraphBackground = Color.White
        TitledChart.Visible = True
        TitledChart.Refresh()


        ' The default cursor is restored once the chart has been drawn.
        Cursor.Current = Cursors.Default

        AppUtilities.RunConditionalUpdate("")

    End Sub

End Class
