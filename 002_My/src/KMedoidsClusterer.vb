''' <summary>
''' K-medoids clustering.
''' </summary>
Public NotInheritable Class KMedoidsClusterer
    ''' <summary>
    ''' Number of instances.
    ''' </summary>
    Public PointCount As Integer

    ''' <summary>
    ''' Number of attributes.
    ''' </summary>
    Public FeatureCount As Integer

    ''' <summary>
    ''' Number of clusters.
    ''' </summary>
    Private clusterCount As Integer

    ''' <summary>
    ''' The data set.
    ''' </summary>
    Private points()() As Double

    ''' <summary>
    '''  The indices of clusters.
    ''' </summary>
    Public Labels() As Integer

    ''' <summary>
    ''' The medoids.
    ''' </summary>
    Private medoids() As Integer

    ''' <summary>
    ''' The SSE of the clusters
    ''' </summary>
    Private sse As Double

    ''' <summary>
    ''' Constructor.
    ''' </summary>
    ''' <param name="data"> The data set. </param>
    ''' <param name="k"> The number of clusters to be partitioned. </param>
    Public Sub New(ByVal data()() As Double, ByVal k As Integer)
        Me.sse = Double.MaxValue
        ' Reads data(0), so empty data throws here; the array reference is kept, not copied.
        Me.FeatureCount = data(0).Length
        Me.PointCount = data.Length
        Me.clusterCount = k
        Me.points = data
    End Sub

    ''' <summary>
    ''' Get the medoids. The return array stores the indices of medoids.
    ''' </summary>
    Public Function GetMedoids() As Integer()
        ' Returns the internal array, Nothing until InitializeMedoids runs; changing it changes
        ' the medoids used.
        Return Me.medoids
    End Function

    ''' <summary>
    ''' Run the optimization.
    ''' </summary>
    ''' <returns> the indices of clusters. </returns>
    Public Function Cluster() As Integer()
        ' Fixed limits: at most 100 passes, stopping once sse changes by less than 0.0001.
        Me.Optimize(Me.ComputeDistanceMatrix(Me.points, DistanceMetric.Euclidean), Me.clusterCount, 100, 0.0001)
        Return Me.Labels
    End Function

    ''' <summary>
    ''' The medoids optimization.
    ''' </summary>
    ''' <param name="data"> The data set. </param>
    ''' <param name="k"> The number of clusters. </param>
    ''' <param name="maxIterations"> The maximum iterations. </param>
    Public Sub Optimize(ByVal data()() As Double, ByVal k As Integer, ByVal maxIterations As Integer, ByVal tol As Double)
        Me.InitializeMedoids(data)

        Dim curSse As Double
        Dim i As Integer = 0

        While True
            curSse = Me.sse
            Me.UpdateMedoids(data, k)
            i += 1
            ' Stops when sse moves by less than tol between passes, or after maxIterations passes;
            ' sse changes in SwapMedoid and UpdateMedoids.
            If System.Math.Abs(curSse - Me.sse) < tol OrElse Not (i < maxIterations) Then
                Exit While
            End If
        End While
        Me.AssignClusters(data, k)
    End Sub

    ''' <summary>
    ''' Select the instance with the least total distance as the medoid at the given position.
    ''' </summary>
    Public Sub SwapMedoid(ByVal data()() As Double, ByVal index As Integer)
        Dim curCost As Double = 0
        For i As Integer = 0 To Me.PointCount - 1
            curCost = 0
            For j As Integer = 0 To Me.PointCount - 1
                ' Position 0 costs the plain row sum; later positions take each distance as the
                ' minimum against medoids 0 to index-1. Example: row (0, 2, 5) costs 7 at position
                ' 0.
                If index = 0 Then
                    curCost += data(i)(j)
                Else
                    Dim minDist As Double = data(i)(j)
                    For m As Integer = 0 To index - 1
                        minDist = System.Math.Min(minDist, data(Me.medoids(m))(j))
                    Next
                    curCost += minDist
                End If
            Next
            ' sse starts at Double.MaxValue, so the first call always records a cost and medoid;
            ' later calls replace them only for a strictly lower cost.
            If curCost < Me.sse Then
                Me.sse = curCost
                Me.medoids(index) = i
            End If
        Next
    End Sub

    ''' <summary>
    ''' For each medoid, replace it with the non-medoid instance that has the least value of the objective function.
    ''' </summary>
    Public Sub UpdateMedoids(ByVal data()() As Double, ByVal k As Integer)
        If data Is Nothing OrElse data.Length = 0 OrElse data(0).Length = 0 Then
            Throw New ArgumentException("The data is empty or not valid.")
        End If

        Dim n As Integer = data.Length
        ' Tracks the current medoids so each position only takes an instance no other position
        ' holds, and medoids stay distinct as positions are replaced one by one.
        Dim current As New HashSet(Of Integer)(Me.medoids)

        For h As Integer = 0 To k - 1
            Dim bestIndex As Integer = Me.medoids(h)
            Dim minCost As Double = 0
            For j As Integer = 0 To n - 1
                Dim curDist As Double = Double.MaxValue
                For m As Integer = 0 To k - 1
                    curDist = System.Math.Min(curDist, data(Me.medoids(m))(j))
                Next
                minCost += curDist
            Next
            For i As Integer = 0 To n - 1
                If Not current.Contains(i) Then
                    Dim curCost As Double = 0
                    For j As Integer = 0 To n - 1
                        ' data(i)(j) is read as the distance between instances i and j, so data
                        ' must be the square n by n matrix that ComputeDistanceMatrix returns.
                        Dim minDist As Double = data(i)(j)
                        ' The cost counts every current medoid except the one at position h
                        ' being replaced.
                        For m As Integer = 0 To k - 1
                            If m <> h Then minDist = System.Math.Min(minDist, data(Me.medoids(m))(j))
                        Next
                        curCost += minDist
                    Next
                    ' Strict comparison keeps the lowest index on ties; with k equal to n no
                    ' candidate exists and the medoid stays.
                    If curCost < minCost Then
                        minCost = curCost
                        bestIndex = i
                    End If
                End If
            Next
            ' Remove comes before Add because, when no better non-medoid was found, bestIndex equals the
            ' old medoid, and this order keeps it in the set instead of dropping it.
            current.Remove(Me.medoids(h))
            current.Add(bestIndex)
            Me.medoids(h) = bestIndex
            Me.sse = minCost
        Next
    End Sub

    ''' <summary>
    ''' Replace repeated medoids with the first instances that are not yet medoids.
    ''' </summary>
    Public Sub FixDuplicateMedoids(ByVal counts As Integer)
        Dim seen As New HashSet(Of Integer)()
        For i As Integer = 0 To counts - 1
            ' Keeps the first occurrence and replaces later repeats with the lowest index not yet
            ' seen. Example: 3, 3, 0 becomes 3, 0, 1.
            If seen.Contains(Me.medoids(i)) Then
                For j As Integer = 0 To Me.PointCount - 1
                    If Not seen.Contains(j) Then
                        Me.medoids(i) = j
                        Exit For
                    End If
                Next
            End If
            seen.Add(Me.medoids(i))
        Next
    End Sub

    ''' <summary>
    ''' Check whether the given instance is a medoid or not.
    ''' </summary>
    ''' <param name="idx"> The instance to be checked. </param>
    ''' <returns> true if the instance is a medoid. </returns>
    Private Function IsMedoid(ByVal idx As Integer) As Boolean
        For i As Integer = 0 To Me.medoids.Length - 1
            If Me.medoids(i) = idx Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Make the cluster index array.
    ''' </summary>
    ''' <param name="data"> The data set. </param>
    ''' <param name="k"> The number of clusters. </param>
    Public Sub AssignClusters(ByVal data()() As Double, ByVal k As Integer)
        If data Is Nothing OrElse data.Length = 0 OrElse data(0).Length = 0 Then
            Throw New ArgumentException("The data is empty or not valid.")
        End If
        If Me.medoids Is Nothing OrElse Me.medoids.Length = 0 Then
            Throw New InvalidOperationException("")
        End If

        Me.Labels = New Integer(Me.PointCount - 1) {}
        Dim used As New HashSet(Of Integer)()
        For i As Integer = 0 To Me.PointCount - 1
            ' The first medoid
            Dim minDist As Double = data(Me.medoids(0))(i)
            ' Labels are positions in medoids (0 to k-1), not instance indices; ties go to the
            ' lower position.
            Me.Labels(i) = 0
            ' The rest of medoids
            For j As Integer = 1 To k - 1
                If minDist > data(Me.medoids(j))(i) Then
                    minDist = data(Me.medoids(j))(i)
                    Me.Labels(i) = j
                End If
            Next
            used.Add(Me.Labels(i))
        Next

        ' Give each empty cluster an instance
        For h As Integer = 0 To k - 1
            ' An empty cluster takes the lowest-index instance currently labelled 0, which then
            ' leaves cluster 0.
            If Not used.Contains(h) Then
                For i As Integer = 0 To Me.PointCount - 1
                    If Me.Labels(i) = 0 Then
                        Me.Labels(i) = h
                        used.Add(h)
                        Exit For
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' The medoids optimization.
    ''' </summary>
    ''' <param name="data"> The data set. </param>
    ''' <param name="k"> The number of clusters. </param>
    ''' <param name="maxIterations"> The maximum iterations. </param>
    Public Sub RunOptimization(ByVal data()() As Double, ByVal k As Integer, ByVal maxIterations As Integer, ByVal tol As Double)
        ' Same steps as Optimize.
        Me.InitializeMedoids(data)

        Dim curSse As Double
        Dim i As Integer = 0

        While True
            curSse = Me.sse
            Me.UpdateMedoids(data, k)
            i += 1
            If System.Math.Abs(curSse - Me.sse) < tol OrElse Not (i < maxIterations) Then
                Exit While
            End If
        End While
        Me.AssignClusters(data, k)
    End Sub

    ''' <summary>
    ''' Select the initial medoids: the first at random, the others with a probability
    ''' proportional to their distance from the medoids already chosen.
    ''' </summary>
    ''' <param name="data"> The data set. </param>
    Public Sub InitializeMedoids(ByVal data()() As Double)
        If data Is Nothing OrElse data.Length = 0 OrElse data(0).Length = 0 Then
            Throw New ArgumentException("The data is empty or not valid.")
        End If

        Dim n As Integer = data.Length
        ' Requires 1 <= k <= n so that k distinct instances can be drawn.
        If Me.clusterCount <= 0 OrElse Me.clusterCount > n Then
            Throw New ArgumentException("")
        End If

        Me.medoids = New Integer(Me.clusterCount - 1) {}
        ' Fixed seed: the same data and cluster count always yield the same starting medoids.
        Dim rnd As New Random(12345)
        Dim chosen As New HashSet(Of Integer)()
        Me.medoids(0) = rnd.Next(n)
        chosen.Add(Me.medoids(0))

        For num As Integer = 1 To Me.clusterCount - 1
            Dim weights(n - 1) As Double
            Dim total As Double = 0
            For i As Integer = 0 To n - 1
                If Not chosen.Contains(i) Then
                    Dim minDist As Double = Double.MaxValue
                    For t As Integer = 0 To num - 1
                        ' Seeding measures Euclidean distance between rows of data.
                        Dim dist As Double = Me.Distance(data, Me.medoids(t), i)
                        minDist = System.Math.Min(minDist, dist)
                    Next
                    ' Chosen instances keep weight 0 and are skipped when drawing, so no instance
                    ' is drawn twice.
                    weights(i) = minDist
                    total += minDist
                End If
            Next

            Dim threshold As Double = rnd.NextDouble() * total
            Dim cumulative As Double = 0
            For i As Integer = 0 To n - 1
                If Not chosen.Contains(i) Then
                    cumulative += weights(i)
                    ' With total 0 the threshold is 0 and the first unchosen instance is taken.
                    ' Example: weights 1 and 3 give total 4; a threshold of 2.5 passes 1, then
                    ' reaches 4 at the second instance.
                    If cumulative >= threshold Then
                        Me.medoids(num) = i
                        chosen.Add(i)
                        Exit For
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Get the distance between two given instances.
    ''' </summary>
    ''' <param name="data"> The data set. </param>
    ''' <param name="i"> The first instance. </param>
    ''' <param name="j"> The second instance. </param>
    ''' <returns> the distance between two given instances. </returns>
    Private Function Distance(ByVal data()() As Double, ByVal i As Integer, ByVal j As Integer) As Double
        Dim s As Double = 0
        For t As Integer = 0 To data(0).Length - 1
            s += System.Math.Pow(data(i)(t) - data(j)(t), 2)
        Next

        Return System.Math.Sqrt(s)
    End Function

    ''' <summary>
    ''' Compute the proximity matrix between instances.
    ''' </summary>
    ''' <param name="proxMat"> The type of proximity matrix. </param>
    ''' <returns> the proximity matrix.</returns>
    Public Function ComputeDistanceMatrix(ByVal data()() As Double, ByVal proxMat As DistanceMetric) As Double()()
        If data Is Nothing OrElse data.Length = 0 OrElse data(0).Length = 0 Then
            Throw New ArgumentException("The data is empty or not valid.")
        End If

        Dim nInstances As Integer = data.Length
        ' The attribute count comes from the first row; a shorter row later throws
        ' IndexOutOfRangeException.
        Dim nAttributes As Integer = data(0).Length

        Dim proximity(nInstances - 1)() As Double
        For i As Integer = 0 To nInstances - 1
            proximity(i) = New Double(nInstances - 1) {}
        Next

        ' The lower triangle, mirrored
        For i As Integer = 0 To nInstances - 1
            ' Each pair is computed once, n(n+1)/2 entries with a zero diagonal, 10 for n = 4.
            For j As Integer = 0 To i
                ' Any other DistanceMetric value leaves off-diagonal entries at 0.
                Dim prox As Double = 0.0
                If i = j Then
                    prox = 0.0
                Else
                    Select Case proxMat
                        Case DistanceMetric.Euclidean
                            Dim s As Double = 0
                            For a As Integer = 0 To nAttributes - 1
                                s += System.Math.Pow(data(i)(a) - data(j)(a), 2)
                            Next

                            prox = System.Math.Sqrt(s)
                        Case DistanceMetric.Manhattan
                            For a As Integer = 0 To nAttributes - 1
                                ' Example: (1, 2) and (4, 0) give 3 + 2 = 5.
                                prox += System.Math.Abs(data(i)(a) - data(j)(a))
                            Next
                        Case DistanceMetric.Cosine
                            Dim inner As Double = 0.0
                            Dim norm1 As Double = 0.0
                            Dim norm2 As Double = 0.0
                            For a As Integer = 0 To nAttributes - 1
                                inner += data(i)(a) * data(j)(a)
                                norm1 += System.Math.Pow(data(i)(a), 2)
                                norm2 += System.Math.Pow(data(j)(a), 2)
                            Next

                            norm1 = System.Math.Sqrt(norm1)
                            norm2 = System.Math.Sqrt(norm2)

                            ' A zero vector has no direction, so its distance is set to 1.
                            ' Example: (1, 0) to (0, 1) gives 1, (1, 0) to (2, 0) gives 0; the
                            ' range is 0 to 2.
                            If norm1 = 0.0 OrElse norm2 = 0.0 Then
                                prox = 1.0
                            Else
                                prox = 1 - inner / (norm1 * norm2)
                            End If
                    End Select
                End If

                proximity(i)(j) = prox
                proximity(j)(i) = prox
            Next
        Next

        Return proximity
    End Function

End Class
