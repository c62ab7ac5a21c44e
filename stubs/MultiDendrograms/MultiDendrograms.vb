' Stands in for the multidendrograms clustering library (an Ada library built for .NET, with its
' elaboration package ada_multidendrograms_pkg): the proximity, node and plot records, the error
' it raises, and multidendrograms_pkg.hierarchical_clustering / hierarchical_clustering_plot.
' It clusters for real: agglomerative hierarchical clustering of the proximities handed in, where
' pairs tied at the closest level are joined in one step into one node with several children.
'
' The seven arguments of both functions, as the program's callers use them:
'   prox, n          the proximity records (index1, index2, value) and how many of them to use;
'                    elements are numbered 1 to elements, a pair given twice keeps its last value,
'                    a pair of an element with itself is not clustered
'   elements         the number of elements (the largest index in the records)
'   proximityType    1 = distances (smaller is closer), 2 = similarities (larger is closer; a pair
'                    with no record has similarity 0). The callers hand co-occurrence weights, 2.
'   method           1 single linkage, 2 complete linkage, 3 unweighted average, 4 weighted
'                    average, 5 unweighted centroid, 6 weighted centroid, 7 joint between-within
'                    (the mean of all the distances inside the joined group, between and within
'                    its parts). The callers use 2 and 7.
'   precision        decimal digits kept of every proximity, 0 to 15; values equal at that
'                    precision are tied (the callers use 8)
'   tolerance        proximities no farther than this from the closest one are tied too (0)
' Similarities s are clustered as distances top - s, where top is the largest similarity handed
' in (at least 0); heights are given back as similarities again. Leaves stand at top for
' similarities and at 0 for distances.
'
' Node ids: the leaves are the elements 1 to elements; the joined nodes follow from elements + 1
' on in the order they are made; the root's parent_id is 0. hierarchical_clustering gives one
' record for each node, the root first, each node before its children and the children in the
' order of the plot. hierarchical_clustering_plot gives the leaves, left to right, as kind 2
' (id = element, position1 = position2 = 1, 2, 3, ..., height1 = the leaves' height, height2 =
' the height of the node that joins the leaf), then the lines as kind 1: for each joined node the
' bar over its children (position1 = first child, position2 = last child, both heights the node's
' height) and, except for the root, its stem up to its parent (one position, height1 = the node's
' height, height2 = the parent's). A joined node stands midway between its first and last child.

Namespace multidendrograms

    Public Class proximity_record
        Public index1 As Integer
        Public index2 As Integer
        Public value As Double
    End Class

    Public Class dendrogram_node_record
        Public node_id As Integer
        Public parent_id As Integer
    End Class

    Public Class dendrogram_plot_record
        Public kind As Integer
        Public id As Integer
        Public position1 As Double
        Public position2 As Double
        Public height1 As Double
        Public height2 As Double
    End Class

    Public Class hierarchical_clustering_error
        Inherits Exception

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    ''' <summary>
    ''' The library's start and end. This replacement holds nothing between calls, so there is
    ''' nothing to set up or to free.
    ''' </summary>
    Public Module ada_multidendrograms_pkg
        Public Sub adainit()
        End Sub

        Public Sub adafinal()
        End Sub
    End Module

    Public Module multidendrograms_pkg

        Public Function hierarchical_clustering(ByVal prox() As proximity_record, ByVal n As Integer, ByVal elements As Integer, ByVal proximityType As Integer, ByVal method As Integer, ByVal precision As Integer, ByVal tolerance As Double) As dendrogram_node_record()
            Dim parents() As Integer = Nothing
            Dim heights() As Double = Nothing
            Dim children() As List(Of Integer) = Nothing
            Dim leafHeight As Double
            Dim root As Integer = BuildTree(prox, n, elements, proximityType, method, precision, tolerance, parents, heights, children, leafHeight)
            Dim order As List(Of Integer) = PreOrder(root, children)
            Dim nodes(order.Count - 1) As dendrogram_node_record
            For k As Integer = 0 To order.Count - 1
                nodes(k) = New dendrogram_node_record()
                nodes(k).node_id = order(k)
                nodes(k).parent_id = parents(order(k))
            Next
            Return nodes
        End Function

        Public Function hierarchical_clustering_plot(ByVal prox() As proximity_record, ByVal n As Integer, ByVal elements As Integer, ByVal proximityType As Integer, ByVal method As Integer, ByVal precision As Integer, ByVal tolerance As Double) As dendrogram_plot_record()
            Dim parents() As Integer = Nothing
            Dim heights() As Double = Nothing
            Dim children() As List(Of Integer) = Nothing
            Dim leafHeight As Double
            Dim root As Integer = BuildTree(prox, n, elements, proximityType, method, precision, tolerance, parents, heights, children, leafHeight)
            Dim order As List(Of Integer) = PreOrder(root, children)
            Dim positions(parents.Length - 1) As Double
            Dim records As New List(Of dendrogram_plot_record)
            Dim leafCount As Integer = 0
            Dim node As Integer

            ' Leaves take the positions 1, 2, 3, ... from left to right.
            For Each node In order
                If node <= elements Then
                    leafCount = leafCount + 1
                    positions(node) = leafCount
                    records.Add(New dendrogram_plot_record With {.kind = 2, .id = node, .position1 = leafCount, .position2 = leafCount,
                                .height1 = leafHeight, .height2 = If(parents(node) = 0, leafHeight, heights(parents(node)))})
                End If
            Next
            ' Children come after their parent in order, so going backwards places them first.
            For k As Integer = order.Count - 1 To 0 Step -1
                node = order(k)
                If node > elements Then
                    positions(node) = (positions(children(node)(0)) + positions(children(node)(children(node).Count - 1))) / 2
                End If
            Next
            For Each node In order
                If node > elements Then
                    records.Add(New dendrogram_plot_record With {.kind = 1, .id = node, .position1 = positions(children(node)(0)),
                                .position2 = positions(children(node)(children(node).Count - 1)), .height1 = heights(node), .height2 = heights(node)})
                    If parents(node) <> 0 Then
                        records.Add(New dendrogram_plot_record With {.kind = 1, .id = node, .position1 = positions(node), .position2 = positions(node),
                                    .height1 = heights(node), .height2 = heights(parents(node))})
                    End If
                End If
            Next
            Return records.ToArray()
        End Function

        ''' <summary>
        ''' Clusters the elements and returns the root's id. parents, heights and children are
        ''' indexed by node id (leaves 1 to elements, joined nodes after them).
        ''' </summary>
        Private Function BuildTree(ByVal prox() As proximity_record, ByVal n As Integer, ByVal elements As Integer, ByVal proximityType As Integer, ByVal method As Integer, ByVal precision As Integer, ByVal tolerance As Double,
                                   ByRef parents() As Integer, ByRef heights() As Double, ByRef children() As List(Of Integer), ByRef leafHeight As Double) As Integer
            Dim d(,) As Double
            Dim known(,) As Boolean
            Dim within() As Double = Nothing
            Dim between(,) As Double = Nothing
            Dim sizes() As Integer
            Dim nodeOf() As Integer
            Dim active() As Boolean
            Dim group() As Integer
            Dim top As Double = 0
            Dim a, b, k, i, j As Integer

            If elements < 1 Then Throw New hierarchical_clustering_error("There is no element to cluster.")
            If n < 0 OrElse n > If(prox Is Nothing, 0, prox.Length) Then Throw New hierarchical_clustering_error("There are fewer proximity records than " & n & ".")
            If proximityType <> 1 And proximityType <> 2 Then Throw New hierarchical_clustering_error("Unknown proximity type " & proximityType & ".")
            If method < 1 Or method > 7 Then Throw New hierarchical_clustering_error("Unknown clustering method " & method & ".")
            If precision < 0 Or precision > 15 Then Throw New hierarchical_clustering_error("The precision must be 0 to 15 digits, not " & precision & ".")
            If tolerance < 0 Then Throw New hierarchical_clustering_error("The tolerance can't be negative.")

            ReDim d(elements, elements)
            ReDim known(elements, elements)
            For k = 0 To n - 1
                i = prox(k).index1
                j = prox(k).index2
                If i < 1 Or i > elements Or j < 1 Or j > elements Then
                    Throw New hierarchical_clustering_error("Proximity record " & k & " names element " & i & " and " & j & ", outside 1 to " & elements & ".")
                End If
                If Double.IsNaN(prox(k).value) OrElse Double.IsInfinity(prox(k).value) Then
                    Throw New hierarchical_clustering_error("Proximity record " & k & " has no finite value.")
                End If
                If Math.Round(prox(k).value, precision) > top Then top = Math.Round(prox(k).value, precision)
                If i <> j Then
                    d(i, j) = Math.Round(prox(k).value, precision)
                    d(j, i) = d(i, j)
                    known(i, j) = True
                    known(j, i) = True
                End If
            Next
            ' Similarities become distances from the top; a missing similarity is 0.
            For i = 1 To elements
                For j = 1 To elements
                    If i <> j Then
                        If proximityType = 2 Then
                            d(i, j) = Math.Round(top - d(i, j), precision)
                        ElseIf Not known(i, j) Then
                            Throw New hierarchical_clustering_error("There is no distance between element " & i & " and " & j & ".")
                        End If
                    End If
                Next
            Next
            leafHeight = If(proximityType = 2, top, 0)

            ReDim parents(2 * elements)
            ReDim heights(2 * elements)
            ReDim children(2 * elements)
            ReDim sizes(elements)
            ReDim nodeOf(elements)
            ReDim active(elements)
            ReDim group(elements)
            If method = 7 Then
                ReDim within(elements)
                between = CType(d.Clone(), Double(,))
            End If
            For i = 1 To elements
                sizes(i) = 1
                nodeOf(i) = i
                active(i) = True
                heights(i) = 0
            Next

            Dim nextId As Integer = elements + 1
            Dim activeCount As Integer = elements
            Do While activeCount > 1
                ' The closest pair, then every pair tied with it: tied pairs that share a cluster
                ' chain their clusters into one group.
                Dim best As Double = Double.MaxValue
                For a = 1 To elements
                    If active(a) Then
                        For b = a + 1 To elements
                            If active(b) AndAlso d(a, b) < best Then best = d(a, b)
                        Next
                    End If
                Next
                For a = 1 To elements
                    group(a) = a
                Next
                For a = 1 To elements
                    If active(a) Then
                        For b = a + 1 To elements
                            If active(b) AndAlso d(a, b) <= best + tolerance Then
                                ' Join the two groups under the smaller of their first clusters.
                                i = GroupOf(group, a)
                                j = GroupOf(group, b)
                                If i < j Then group(j) = i
                                If j < i Then group(i) = j
                            End If
                        Next
                    End If
                Next

                For a = 1 To elements
                    If Not active(a) OrElse GroupOf(group, a) <> a Then Continue For
                    Dim members As New List(Of Integer)
                    For b = a To elements
                        If active(b) AndAlso GroupOf(group, b) = a Then members.Add(b)
                    Next
                    If members.Count < 2 Then Continue For

                    ' The new node stands at its group's closest pair.
                    Dim level As Double = Double.MaxValue
                    Dim total As Integer = 0
                    For i = 0 To members.Count - 1
                        total = total + sizes(members(i))
                        For j = i + 1 To members.Count - 1
                            If d(members(i), members(j)) < level Then level = d(members(i), members(j))
                        Next
                    Next
                    Dim id As Integer = nextId
                    nextId = nextId + 1
                    heights(id) = level
                    children(id) = New List(Of Integer)
                    For Each b In members
                        children(id).Add(nodeOf(b))
                        parents(nodeOf(b)) = id
                    Next

                    ' Proximities of the new cluster (kept in slot a) to every other cluster.
                    For k = 1 To elements
                        If Not active(k) OrElse members.Contains(k) Then Continue For
                        Dim value As Double = 0
                        Select Case method
                            Case 1, 2
                                value = d(members(0), k)
                                For Each b In members
                                    If method = 1 Then value = Math.Min(value, d(b, k)) Else value = Math.Max(value, d(b, k))
                                Next
                            Case 3
                                For Each b In members
                                    value = value + sizes(b) * d(b, k) / total
                                Next
                            Case 4
                                For Each b In members
                                    value = value + d(b, k) / members.Count
                                Next
                            Case 5, 6
                                ' The distance to the joined centroid: the weighted distances to
                                ' the parts less the weighted distances between the parts.
                                For i = 0 To members.Count - 1
                                    value = value + Weight(method, sizes(members(i)), total, members.Count) * d(members(i), k)
                                    For j = i + 1 To members.Count - 1
                                        value = value - Weight(method, sizes(members(i)), total, members.Count) * Weight(method, sizes(members(j)), total, members.Count) * d(members(i), members(j))
                                    Next
                                Next
                            Case 7
                                Dim sum As Double = within(k)
                                For Each b In members
                                    sum = sum + within(b) + between(b, k)
                                Next
                                For i = 0 To members.Count - 1
                                    For j = i + 1 To members.Count - 1
                                        sum = sum + between(members(i), members(j))
                                    Next
                                Next
                                value = sum / ((total + sizes(k)) * (total + sizes(k) - 1) / 2)
                        End Select
                        d(k, a) = Math.Round(value, precision)
                    Next
                    If method = 7 Then
                        For i = 1 To members.Count - 1
                            within(a) = within(a) + within(members(i))
                        Next
                        For i = 0 To members.Count - 1
                            For j = i + 1 To members.Count - 1
                                within(a) = within(a) + between(members(i), members(j))
                            Next
                        Next
                        For k = 1 To elements
                            If Not active(k) OrElse members.Contains(k) Then Continue For
                            For i = 1 To members.Count - 1
                                between(a, k) = between(a, k) + between(members(i), k)
                            Next
                            between(k, a) = between(a, k)
                        Next
                    End If
                    For k = 1 To elements
                        If active(k) AndAlso Not members.Contains(k) Then d(a, k) = d(k, a)
                    Next
                    sizes(a) = total
                    nodeOf(a) = id
                    For i = 1 To members.Count - 1
                        active(members(i)) = False
                    Next
                    activeCount = activeCount - members.Count + 1
                Next
            Loop

            ' Heights as the caller's proximities: similarities count down from the top.
            For k = 1 To nextId - 1
                If k <= elements Then
                    heights(k) = leafHeight
                ElseIf proximityType = 2 Then
                    heights(k) = Math.Round(top - heights(k), precision)
                End If
            Next
            For a = 1 To elements
                If active(a) Then
                    parents(nodeOf(a)) = 0
                    Return nodeOf(a)
                End If
            Next
            Return 0
        End Function

        Private Function GroupOf(ByVal group() As Integer, ByVal slot As Integer) As Integer
            Do While group(slot) <> slot
                slot = group(slot)
            Loop
            Return slot
        End Function

        ''' <summary>
        ''' A part's share in a centroid: its size over the total (unweighted) or one over the
        ''' number of parts (weighted).
        ''' </summary>
        Private Function Weight(ByVal method As Integer, ByVal size As Integer, ByVal total As Integer, ByVal parts As Integer) As Double
            If method = 5 Then Return size / total
            Return 1 / parts
        End Function

        ''' <summary>
        ''' The node ids under root, each before its children, the children in their order.
        ''' </summary>
        Private Function PreOrder(ByVal root As Integer, ByVal children() As List(Of Integer)) As List(Of Integer)
            Dim order As New List(Of Integer)
            Dim pending As New Stack(Of Integer)
            pending.Push(root)
            Do While pending.Count > 0
                Dim node As Integer = pending.Pop()
                order.Add(node)
                If children(node) IsNot Nothing Then
                    For k As Integer = children(node).Count - 1 To 0 Step -1
                        pending.Push(children(node)(k))
                    Next
                End If
            Loop
            Return order
        End Function

    End Module

End Namespace
