''' <summary>
''' K-means on the units that ReportExporter2.RunClustering writes to its data file under
''' NetworkTimeText: a header line "units, variables" and then one line per unit, each value
''' followed by the separator. Centroid arrays are 1-based: centroids(cluster, variable), with row
''' and column 0 unused.
''' </summary>
Friend Module KMeansEngine

    ''' <summary>
    ''' Clusters the units of the data file into clusterCount groups and returns the final centres.
    ''' </summary>
    Public Sub InitializeCentroids(ByVal clusterCount As Short, ByRef centroids As Double(,))
        Dim points(,) As Double = Nothing
        Dim labels() As Integer = Nothing
        Dim unitCount, variableCount As Integer
        ReadUnits(points, unitCount, variableCount)
        Cluster(points, unitCount, variableCount, clusterCount, centroids, labels)
    End Sub

    ''' <summary>
    ''' Clusters the units as InitializeCentroids does and stores each unit's cluster (1 to
    ''' clusterCount) in the same cluster table that the HDBSCAN branch of RunClustering fills, so
    ''' the queries that follow find it there.
    ''' </summary>
    Public Sub RunKMeans(ByVal clusterCount As Short, ByRef centroids As Double(,))
        Dim points(,) As Double = Nothing
        Dim labels() As Integer = Nothing
        Dim unitCount, variableCount, i As Integer
        Dim clusterNumbers As DataTable
        Dim row As DataRow

        ReadUnits(points, unitCount, variableCount)
        Cluster(points, unitCount, variableCount, clusterCount, centroids, labels)

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354153385))
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354297446)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        clusterNumbers = New DataTable()
        clusterNumbers.Columns.Add(EnvironmentProbe.DecodeString(-354061972))
        clusterNumbers.Columns.Add(EnvironmentProbe.DecodeString(-354115373))
        For i = 1 To unitCount
            row = clusterNumbers.NewRow()
            row(EnvironmentProbe.DecodeString(-354061972)) = i
            row(EnvironmentProbe.DecodeString(-354115373)) = Trim(Str(labels(i)))
            clusterNumbers.Rows.Add(row)
        Next
        AppUtilities.BulkCopyValue(clusterNumbers, EnvironmentProbe.DecodeString(-354153385))
    End Sub

    ''' <summary>
    ''' Reads the data file into points(unit, variable), both 1-based. Val reads each value, so the
    ''' decimal point is the one RunClustering writes.
    ''' </summary>
    Private Sub ReadUnits(ByRef points(,) As Double, ByRef unitCount As Integer, ByRef variableCount As Integer)
        Dim separator As String = EnvironmentProbe.DecodeString(-354032587)
        Dim lines() As String = IO.File.ReadAllLines(AppUtilities.NetworkTimeText & EnvironmentProbe.DecodeString(-354015604))
        Dim fields() As String
        Dim i, j As Integer

        fields = Split(lines(0), separator)
        unitCount = CInt(Val(fields(0)))
        variableCount = CInt(Val(fields(1)))
        ReDim points(unitCount, variableCount)
        For i = 1 To unitCount
            fields = Split(lines(i), separator)
            For j = 1 To variableCount
                points(i, j) = Val(fields(j - 1))
            Next
        Next
    End Sub

    ''' <summary>
    ''' Lloyd's k-means. The first centre is a unit drawn with Rnd and each further one is drawn
    ''' with a chance proportional to its squared distance from the nearest centre so far
    ''' (k-means++). Units then go to their nearest centre and centres move to the mean of their
    ''' units until no unit changes cluster. A cluster left empty keeps its centre.
    ''' </summary>
    Private Sub Cluster(ByVal points(,) As Double, ByVal unitCount As Integer, ByVal variableCount As Integer, ByVal clusterCount As Integer, ByRef centroids As Double(,), ByRef labels() As Integer)
        Dim centres(clusterCount, variableCount) As Double
        Dim nearest(unitCount) As Double
        Dim sizes(clusterCount) As Integer
        Dim sums(,) As Double
        Dim i, j, c, chosen, pass As Integer
        Dim distance, total, draw As Double
        Dim changed As Boolean

        ReDim labels(unitCount)
        If unitCount < 1 Or clusterCount < 1 Then Exit Sub

        chosen = CInt(Int(Rnd() * unitCount)) + 1
        For j = 1 To variableCount
            centres(1, j) = points(chosen, j)
        Next
        For c = 2 To clusterCount
            total = 0
            For i = 1 To unitCount
                nearest(i) = Double.MaxValue
                For chosen = 1 To c - 1
                    distance = SquaredDistance(points, i, centres, chosen, variableCount)
                    If distance < nearest(i) Then nearest(i) = distance
                Next
                total = total + nearest(i)
            Next
            draw = Rnd() * total
            chosen = unitCount
            For i = 1 To unitCount
                draw = draw - nearest(i)
                If draw < 0 Then
                    chosen = i
                    Exit For
                End If
            Next
            For j = 1 To variableCount
                centres(c, j) = points(chosen, j)
            Next
        Next

        For pass = 1 To 1000
            changed = False
            For i = 1 To unitCount
                chosen = 1
                nearest(i) = SquaredDistance(points, i, centres, 1, variableCount)
                For c = 2 To clusterCount
                    distance = SquaredDistance(points, i, centres, c, variableCount)
                    If distance < nearest(i) Then
                        nearest(i) = distance
                        chosen = c
                    End If
                Next
                If labels(i) <> chosen Then
                    labels(i) = chosen
                    changed = True
                End If
            Next
            If Not changed Then Exit For
            ReDim sizes(clusterCount)
            ReDim sums(clusterCount, variableCount)
            For i = 1 To unitCount
                sizes(labels(i)) = sizes(labels(i)) + 1
                For j = 1 To variableCount
                    sums(labels(i), j) = sums(labels(i), j) + points(i, j)
                Next
            Next
            For c = 1 To clusterCount
                If sizes(c) > 0 Then
                    For j = 1 To variableCount
                        centres(c, j) = sums(c, j) / sizes(c)
                    Next
                End If
            Next
        Next

        ' The caller's array may be sized for fewer or more variables than the file holds.
        For c = 1 To Math.Min(clusterCount, centroids.GetUpperBound(0))
            For j = 1 To Math.Min(variableCount, centroids.GetUpperBound(1))
                centroids(c, j) = centres(c, j)
            Next
        Next
    End Sub

    Private Function SquaredDistance(ByVal points(,) As Double, ByVal unit As Integer, ByVal centres(,) As Double, ByVal centre As Integer, ByVal variableCount As Integer) As Double
        Dim j As Integer
        Dim sum As Double = 0
        For j = 1 To variableCount
            sum = sum + (points(unit, j) - centres(centre, j)) ^ 2
        Next
        Return sum
    End Function

End Module
