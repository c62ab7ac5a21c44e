Partial Module ChartHelpers

    ''' <summary>
    ''' Loads one subset of points into a scatter or bubble chart: point p (from 0) takes its x, y,
    ''' bubble size and label from index firstPoint + p of the 1-based arrays, so with firstPoint 1
    ''' and pointCount 3 the chart gets entries 1 to 3. subsetLabel names the subset. The chart is
    ''' reached late-bound, like ApplyChartDefaults, and the caller sets the look afterwards.
    ''' Returns the number of points loaded.
    ''' </summary>
    Public Function PlotLabeledPoints(ByRef chart As Object, ByRef labels As String(), ByRef xValues As Double(), ByRef yValues As Double(), ByRef sizes As Double(), ByVal pointCount As Integer, ByVal firstPoint As Integer, ByVal subsetLabel As String) As Short
        Dim p As Integer
        ' Each call writes only subset 0, so every loaded point goes into index 0 of the X, Y and
        ' Z tables.
        chart.PeData.Subsets = 1
        ' The loop below writes exactly this many points, at chart indices 0 to pointCount - 1.
        chart.PeData.Points = pointCount
        chart.PeString.SubsetLabels(0) = subsetLabel
        ' p is the chart's 0-based point index and firstPoint + p is the source array index. For
        ' example, firstPoint 4 and pointCount 2 read entries 4 and 5 into chart points 0 and 1.
        ' When pointCount is 0 or less the loop is skipped and nothing is written.
        For p = 0 To pointCount - 1
            ' All four arrays are read at the same index, so they must line up entry by entry and
            ' each must reach index firstPoint + pointCount - 1. If one is shorter, an
            ' IndexOutOfRangeException stops the loop and leaves the points already written in
            ' place.
            chart.PeData.X(0, p) = xValues(firstPoint + p)
            chart.PeData.Y(0, p) = yValues(firstPoint + p)
            chart.PeData.Z(0, p) = sizes(firstPoint + p)
            ' The label goes to the same 0-based position p as the values, not to the source
            ' index.
            chart.PeString.PointLabels(p) = labels(firstPoint + p)
        Next
        ' The count is returned unchanged, even when it is 0 or less and nothing was loaded. Above
        ' 32767, CShort throws an OverflowException, but only after every point has been written.
        Return CShort(pointCount)
    End Function

    ' The names below are the same routine as it is called from the other charts.

    Public Function ConfigureScatterChart(ByRef chart As Object, ByRef labels As String(), ByRef xValues As Double(), ByRef yValues As Double(), ByRef sizes As Double(), ByVal pointCount As Integer, ByVal firstPoint As Integer, ByVal subsetLabel As String) As Short
        ' Every argument is passed straight through, so the points land on the caller's chart and
        ' the return value is the same.
        Return PlotLabeledPoints(chart, labels, xValues, yValues, sizes, pointCount, firstPoint, subsetLabel)
    End Function

    Public Function SetupScatterPlot(ByRef chart As Object, ByRef labels As String(), ByRef xValues As Double(), ByRef yValues As Double(), ByRef sizes As Double(), ByVal pointCount As Integer, ByVal firstPoint As Integer, ByVal subsetLabel As String) As Short
        Return PlotLabeledPoints(chart, labels, xValues, yValues, sizes, pointCount, firstPoint, subsetLabel)
    End Function

    Public Function PassBubbleData(ByRef chart As Object, ByRef labels As String(), ByRef xValues As Double(), ByRef yValues As Double(), ByRef sizes As Double(), ByVal pointCount As Integer, ByVal firstPoint As Integer, ByVal subsetLabel As String) As Short
        Return PlotLabeledPoints(chart, labels, xValues, yValues, sizes, pointCount, firstPoint, subsetLabel)
    End Function

    Public Function SetupScatterChart(ByRef chart As Object, ByRef labels As String(), ByRef xValues As Double(), ByRef yValues As Double(), ByRef sizes As Double(), ByVal pointCount As Integer, ByVal firstPoint As Integer, ByVal subsetLabel As String) As Short
        Return PlotLabeledPoints(chart, labels, xValues, yValues, sizes, pointCount, firstPoint, subsetLabel)
    End Function

    Public Function LoadPointSeries(ByRef chart As Object, ByRef labels As String(), ByRef xValues As Double(), ByRef yValues As Double(), ByRef sizes As Double(), ByVal pointCount As Integer, ByVal firstPoint As Integer, ByVal subsetLabel As String) As Short
        Return PlotLabeledPoints(chart, labels, xValues, yValues, sizes, pointCount, firstPoint, subsetLabel)
    End Function

    Public Function PlotScatterSeries(ByRef chart As Object, ByRef labels As String(), ByRef xValues As Double(), ByRef yValues As Double(), ByRef sizes As Double(), ByVal pointCount As Integer, ByVal firstPoint As Integer, ByVal subsetLabel As String) As Short
        Return PlotLabeledPoints(chart, labels, xValues, yValues, sizes, pointCount, firstPoint, subsetLabel)
    End Function

    Public Function Load_Axlabels(ByRef chart As Object, ByRef labels As String(), ByRef xValues As Double(), ByRef yValues As Double(), ByRef sizes As Double(), ByVal pointCount As Integer, ByVal firstPoint As Integer, ByVal subsetLabel As String) As Short
        Return PlotLabeledPoints(chart, labels, xValues, yValues, sizes, pointCount, firstPoint, subsetLabel)
    End Function

    Public Function PlotWeightedPoints(ByRef chart As Object, ByRef labels As String(), ByRef xValues As Double(), ByRef yValues As Double(), ByRef sizes As Double(), ByVal pointCount As Integer, ByVal firstPoint As Integer, ByVal subsetLabel As String) As Short
        Return PlotLabeledPoints(chart, labels, xValues, yValues, sizes, pointCount, firstPoint, subsetLabel)
    End Function

    Public Function PlotPoints(ByRef chart As Object, ByRef labels As String(), ByRef xValues As Double(), ByRef yValues As Double(), ByRef sizes As Double(), ByVal pointCount As Integer, ByVal firstPoint As Integer, ByVal subsetLabel As String) As Short
        Return PlotLabeledPoints(chart, labels, xValues, yValues, sizes, pointCount, firstPoint, subsetLabel)
    End Function

    Public Function FillBubbleChart(ByRef chart As Object, ByRef labels As String(), ByRef xValues As Double(), ByRef yValues As Double(), ByRef sizes As Double(), ByVal pointCount As Integer, ByVal firstPoint As Integer, ByVal subsetLabel As String) As Short
        Return PlotLabeledPoints(chart, labels, xValues, yValues, sizes, pointCount, firstPoint, subsetLabel)
    End Function

    Public Function BuildScatterChart(ByRef chart As Object, ByRef labels As String(), ByRef xValues As Double(), ByRef yValues As Double(), ByRef sizes As Double(), ByVal pointCount As Integer, ByVal firstPoint As Integer, ByVal subsetLabel As String) As Short
        Return PlotLabeledPoints(chart, labels, xValues, yValues, sizes, pointCount, firstPoint, subsetLabel)
    End Function

    Public Function TABLE_3D_FOCUS(ByRef chart As Object, ByRef labels As String(), ByRef xValues As Double(), ByRef yValues As Double(), ByRef sizes As Double(), ByVal pointCount As Integer, ByVal firstPoint As Integer, ByVal subsetLabel As String) As Short
        Return PlotLabeledPoints(chart, labels, xValues, yValues, sizes, pointCount, firstPoint, subsetLabel)
    End Function

    Public Function PE_Map(ByRef chart As Object, ByRef labels As String(), ByRef xValues As Double(), ByRef yValues As Double(), ByRef sizes As Double(), ByVal pointCount As Integer, ByVal firstPoint As Integer, ByVal subsetLabel As String) As Short
        Return PlotLabeledPoints(chart, labels, xValues, yValues, sizes, pointCount, firstPoint, subsetLabel)
    End Function

    Public Function DrawMap(ByRef chart As Object, ByRef labels As String(), ByRef xValues As Double(), ByRef yValues As Double(), ByRef sizes As Double(), ByVal pointCount As Integer, ByVal firstPoint As Integer, ByVal subsetLabel As String) As Short
        Return PlotLabeledPoints(chart, labels, xValues, yValues, sizes, pointCount, firstPoint, subsetLabel)
    End Function

    Public Function DrawLabeledScatter(ByRef chart As Object, ByRef labels As String(), ByRef xValues As Double(), ByRef yValues As Double(), ByRef sizes As Double(), ByVal pointCount As Integer, ByVal firstPoint As Integer, ByVal subsetLabel As String) As Short
        Return PlotLabeledPoints(chart, labels, xValues, yValues, sizes, pointCount, firstPoint, subsetLabel)
    End Function

    Public Function PlotMapPoints(ByRef chart As Object, ByRef labels As String(), ByRef xValues As Double(), ByRef yValues As Double(), ByRef sizes As Double(), ByVal pointCount As Integer, ByVal firstPoint As Integer, ByVal subsetLabel As String) As Short
        Return PlotLabeledPoints(chart, labels, xValues, yValues, sizes, pointCount, firstPoint, subsetLabel)
    End Function

    Public Function FillBubble(ByRef chart As Object, ByRef labels As String(), ByRef xValues As Double(), ByRef yValues As Double(), ByRef sizes As Double(), ByVal pointCount As Integer, ByVal firstPoint As Integer, ByVal subsetLabel As String) As Short
        Return PlotLabeledPoints(chart, labels, xValues, yValues, sizes, pointCount, firstPoint, subsetLabel)
    End Function

End Module
