''' <summary>
''' Computes the diameter of an undirected graph whose vertices are numbered 0 to n - 1 and stored
''' as adjacency lists. Callers add edges with AddEdge, then call ComputeDiameter, which runs a
''' breadth-first search from every vertex and returns the largest eccentricity found.
''' </summary>
Public NotInheritable Class GraphDiameter
    Private vertexCount As Integer
    Private adjacency As List(Of Integer)()

    Public Sub New(ByVal n As Integer)
        vertexCount = n
        adjacency = New List(Of Integer)(n - 1) {}
        For v As Integer = 0 To n - 1
            adjacency(v) = New List(Of Integer)()
        Next
    End Sub

    '*********   This function adds an edge to an undirected graph
    Public Sub AddEdge(ByVal na1 As Integer, na2 As Integer)

        ' Both directions are stored; a repeated edge adds duplicate entries, which the visited
        ' check makes harmless.
        adjacency(na1).Add(na2)
        adjacency(na2).Add(na1)
    End Sub

    Public Function ComputeDiameter() As Integer
        Dim maxEcc As Integer = 0
        For iele As Integer = 0 To vertexCount - 1
            ' One full search per vertex, so the cost is V searches of O(V + E).
            maxEcc = Math.Max(maxEcc, Eccentricity(iele))
        Next
        Return maxEcc
    End Function

    Private Function Eccentricity(ByVal u As Integer) As Integer
        Dim len As Integer
        Dim vis As Boolean() = New Boolean(vertexCount - 1) {}

        Dim dist As Integer() = New Integer(vertexCount - 1) {}
        Dim pending As New Queue(Of Integer)()

        vis(u) = True
        dist(u) = 0
        pending.Enqueue(u)

        While pending.Count > 0
            Dim node As Integer = pending.Dequeue()

            For Each iel As Integer In Me.adjacency(node)

                ' Marking a vertex when it is queued puts each vertex in the queue once; the first
                ' level that reaches it is its shortest hop distance.
                If Not vis(iel) Then
                    vis(iel) = True
                    dist(iel) = dist(node) + 1
                    pending.Enqueue(iel)

                End If
            Next
        End While

        Dim maxDist As Integer = 0

        ' Vertices this search cannot reach keep distance 0, so a disconnected graph yields the
        ' largest distance inside any component.
        For iele As Integer = 0 To vertexCount - 1
            maxDist = Math.Max(maxDist, dist(iele))
        Next

        len = maxDist
        Return len
    End Function

End Class
