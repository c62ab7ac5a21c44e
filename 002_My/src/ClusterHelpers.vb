''' <summary>
''' Hierarchical clustering of the units in a 1-based data matrix, built on the agglomeration of
''' HierarchicalClustering.RunAgglomeration.
''' </summary>
Friend Module ClusterHelpers

    ''' <summary>
    ''' Clusters units 1 to unitCount of data (columns 1 to variableCount) with the given
    ''' Lance-Williams rule (1 is Ward). On return:
    ''' - partitions(u, c) is unit u's cluster, numbered 1, 2, ... in unit order, in the partition
    '''   with c + 1 clusters, for c from 1 to 19;
    ''' - mergeDistances(c) is the merge level at which the partition with c + 1 clusters formed,
    '''   for c from 1 to unitCount - 2, and 0 beyond;
    ''' - suggestedCount is the number of clusters, from 2 to 20, before the largest jump in merge
    '''   level.
    ''' Ward, median and centroid work on squared Euclidean distances, the other rules on plain
    ''' Euclidean distances.
    ''' </summary>
    Public Sub HierarchicalCluster(ByVal unitCount As Integer, ByVal variableCount As Integer, ByRef data As Double(,), ByRef suggestedCount As Integer, ByRef partitions As Integer(,), ByRef mergeDistances As Double(), ByVal method As Integer)
        Dim n As Integer = unitCount
        Dim proximities(CInt(CLng(n) * (n - 1) \ 2)) As Double
        Dim lowIds(n), highIds(n) As Short
        Dim levels(n), sizes(n), partners(n), partnerLevels(n) As Double
        Dim active(n) As Boolean
        Dim owner(n) As Integer
        Dim numbers(n) As Integer
        Dim i, j, v, c, m, root, nextNumber As Integer
        Dim sum, jump, bestJump As Double

        For i = 1 To n - 1
            For j = i + 1 To n
                sum = 0
                For v = 1 To variableCount
                    sum = sum + (data(i, v) - data(j, v)) ^ 2
                Next
                If method <> 1 And method <> 6 And method <> 7 Then sum = Math.Sqrt(sum)
                proximities(CInt(HierarchicalClustering.CondensedIndex(n, i, j))) = sum
            Next
        Next

        If n > 1 Then
            HierarchicalClustering.RunAgglomeration(n, method, lowIds, highIds, levels, sizes, partners, partnerLevels, active, proximities)
        End If

        ' Merge m joins highIds(m) into lowIds(m); after merges 1 to n - c, c clusters are left.
        ReDim partitions(n, 19)
        For c = 1 To 19
            For i = 1 To n
                owner(i) = i
            Next
            For m = 1 To n - (c + 1)
                owner(highIds(m)) = lowIds(m)
            Next
            ReDim numbers(n)
            nextNumber = 0
            For i = 1 To n
                root = i
                Do While owner(root) <> root
                    root = owner(root)
                Loop
                If numbers(root) = 0 Then
                    nextNumber = nextNumber + 1
                    numbers(root) = nextNumber
                End If
                partitions(i, c) = numbers(root)
            Next
        Next

        ReDim mergeDistances(Math.Max(n, 20))
        For c = 1 To n - 2
            mergeDistances(c) = levels(n - c - 1)
        Next

        suggestedCount = 2
        bestJump = -1
        For c = 2 To Math.Min(20, n - 1)
            jump = levels(n - c + 1) - levels(n - c)
            If jump > bestJump Then
                bestJump = jump
                suggestedCount = c
            End If
        Next
    End Sub

End Module
