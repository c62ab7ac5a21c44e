''' <summary>
''' Runs Dijkstra's shortest-path search over an adjacency matrix in which zero means no edge, then
''' stores the mean distance from the source in AppUtilities.Threshold. ComputeShortestPaths drives
''' the search and calls MinDistanceIndex once per round to pick the next vertex. Both read the
''' shared VertexCount, which must be set before the call.
''' </summary>
Public NotInheritable Class ShortestPathSolver
    ''' <summary>
    ''' Set by the caller to the number of vertices of the graph to use.
    ''' </summary>
    Public Shared VertexCount As Integer = 0

    Public Function MinDistanceIndex(distances As Integer(), visited As Boolean()) As Integer
        Dim minValue As Integer = Integer.MaxValue
        Dim minIndex As Integer = -1
        ' The shared field itself is the loop counter. The bound is taken once at the start, so
        ' the loop covers 0 to VertexCount - 1 and leaves the field back at its starting value.
        ' Because the test uses <=, an unreachable vertex still at Integer.MaxValue can be picked,
        ' so -1 comes back only when all vertices are visited.
        For VertexCount = 0 To VertexCount - 1
            If Not visited(VertexCount) AndAlso distances(VertexCount) <= minValue Then
                minValue = distances(VertexCount)
                minIndex = VertexCount
            End If
        Next
        Return minIndex
    End Function

    Public Sub ComputeShortestPaths(graph As Integer(,), source As Integer)
        Dim distances(VertexCount - 1) As Integer
        Dim u, i, j As Integer
        Dim visited(VertexCount - 1) As Boolean
        Dim total As Double
        Dim count As Integer
        For j = 0 To VertexCount - 1
            distances(j) = Integer.MaxValue
            visited(j) = False
        Next
        distances(source) = 0
        Try
            For count = 0 To VertexCount - 1 - 1
                u = MinDistanceIndex(distances, visited)
                visited(u) = True
                For v As Integer = 0 To VertexCount - 1
                    ' Skipping relaxation from a vertex still at Integer.MaxValue keeps the sum
                    ' from overflowing.
                    If Not visited(v) AndAlso graph(u, v) <> 0 AndAlso distances(u) <> Integer.MaxValue AndAlso distances(u) + graph(u, v) < distances(v) Then
                        distances(v) = distances(u) + graph(u, v)
                    End If
                Next
            Next
        Catch ex As Exception
            ' On failure the method returns without updating Threshold.
            MessageBox.Show(ex.Message)
            AppUtilities.LastErrorCode = 999
            Exit Sub
        End Try
        total = 0
        ' Unreachable vertices count as distance 0 in the average. For example, three vertices
        ' with edge 0-1 of weight 4 and edge 1-2 of weight 3, searched from source 0, give
        ' distances 0, 4 and 7, so Threshold is 11 / 3, about 3.67.
        For i = 0 To VertexCount - 1
            If distances(i) = Integer.MaxValue Then
                distances(i) = 0
            End If
            total += distances(i)
        Next
        AppUtilities.Threshold = total / VertexCount
    End Sub
End Class
