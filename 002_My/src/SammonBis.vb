Namespace GalleFen

    ''' <summary>
    ''' Sammon's mapping: places one point per input row in outputDimension dimensions so that the
    ''' distances between the points come as close as possible to the given distances, with the
    ''' small distances weighted most. Rows and coordinates are 0-based. The start layout is drawn
    ''' with Rnd, so a caller that reseeds Rnd first gets the same map on every run.
    ''' ChartOptions is this same mapping fed with row vectors instead of distances.
    ''' </summary>
    Public Class SammonBis

        ''' <summary> Target distance between row i and row j, read as distances(i)(j). </summary>
        Private distances()() As Double
        ''' <summary> The mapped points, one row of outputDimension coordinates per input row. </summary>
        Private projection()() As Double
        Private outputDimension As Integer
        Private maxIteration As Integer
        ''' <summary> Share of the Newton step taken on each iteration (Sammon's magic factor). </summary>
        Private magicFactor As Double = 0.3
        ''' <summary> Side of the random start square, as a share of the mean target distance. </summary>
        Private startSpread As Double = 1

        ''' <summary>
        ''' distanceRows is a square matrix of distances, one row per point. Each point is placed
        ''' by its own row, so an unsymmetric matrix pulls point i by distanceRows(i)(j).
        ''' </summary>
        Public Sub New(ByVal distanceRows()() As Double, ByVal dimensionCount As Integer, ByVal iterationCount As Integer)
            outputDimension = dimensionCount
            maxIteration = iterationCount
            distances = distanceRows
            StartLayout()
        End Sub

        ''' <summary>
        ''' Settings only; the data come later through Vectors, Coordinates or LoadDistances, and
        ''' the caller runs the iterations one by one. Both settings are given in percent.
        ''' </summary>
        Protected Sub New(ByVal magicFactorPercent As Double, ByVal dimensionCount As Integer, ByVal startSpreadPercent As Double)
            outputDimension = dimensionCount
            magicFactor = magicFactorPercent / 100
            startSpread = startSpreadPercent / 100
        End Sub

        ''' <summary> Runs every iteration given to the constructor. </summary>
        Public Sub Compute()
            Dim i As Integer
            For i = 1 To maxIteration
                Iterate()
            Next
        End Sub

        Public Sub execute()
            Compute()
        End Sub

        Public Function GetProjection() As Double()()
            Return projection
        End Function

        Public Function getGaussianDataRice() As Double()()
            Return projection
        End Function

        Public Function GetCoordinates() As Double()()
            Return projection
        End Function

        Public Function Vectors() As Double()()
            Return projection
        End Function

        Public Function Coordinates() As Double()()
            Return projection
        End Function

        ''' <summary>
        ''' Takes one vector per row; the target distance of two points is the Euclidean distance
        ''' of their rows.
        ''' </summary>
        Public Sub Vectors(ByVal rows()() As Double)
            LoadVectors(rows)
        End Sub

        Public Sub Coordinates(ByVal rows()() As Double)
            LoadVectors(rows)
        End Sub

        Public Sub LoadDistances(ByVal rows()() As Double)
            LoadVectors(rows)
        End Sub

        Public Sub TrainStep()
            Iterate()
        End Sub

        Private Sub LoadVectors(ByVal rows()() As Double)
            Dim n As Integer = rows.Length
            Dim i, j, k As Integer
            Dim sum As Double
            ReDim distances(n - 1)
            For i = 0 To n - 1
                distances(i) = New Double(n - 1) {}
            Next
            For i = 0 To n - 1
                For j = i + 1 To n - 1
                    sum = 0
                    For k = 0 To Math.Min(rows(i).Length, rows(j).Length) - 1
                        sum = sum + (rows(i)(k) - rows(j)(k)) ^ 2
                    Next
                    distances(i)(j) = Math.Sqrt(sum)
                    distances(j)(i) = distances(i)(j)
                Next
            Next
            StartLayout()
        End Sub

        ''' <summary>
        ''' Draws every coordinate with Rnd inside a square whose side is startSpread times the
        ''' mean positive target distance.
        ''' </summary>
        Private Sub StartLayout()
            Dim n As Integer = distances.Length
            Dim i, j, d As Integer
            Dim total As Double = 0
            Dim count As Integer = 0
            Dim scale As Double
            For i = 0 To n - 1
                For j = 0 To n - 1
                    If i <> j And distances(i)(j) > 0 Then
                        total = total + distances(i)(j)
                        count = count + 1
                    End If
                Next
            Next
            If count > 0 Then scale = startSpread * total / count Else scale = startSpread
            ReDim projection(n - 1)
            For i = 0 To n - 1
                projection(i) = New Double(outputDimension - 1) {}
                For d = 0 To outputDimension - 1
                    projection(i)(d) = Rnd() * scale
                Next
            Next
        End Sub

        ''' <summary>
        ''' One step of Sammon's pseudo-Newton method for all points at once: each coordinate moves
        ''' by magicFactor times the first derivative of the stress over the absolute second
        ''' derivative, both taken on the layout before the step. Pairs whose target distance is 0
        ''' pull on nothing.
        ''' </summary>
        Public Sub Iterate()
            Dim n As Integer = projection.Length
            Dim moved(n - 1)() As Double
            Dim first(outputDimension - 1) As Double
            Dim second(outputDimension - 1) As Double
            Dim i, j, d As Integer
            Dim target, actual, gap, product, delta As Double

            For i = 0 To n - 1
                For d = 0 To outputDimension - 1
                    first(d) = 0
                    second(d) = 0
                Next
                For j = 0 To n - 1
                    target = distances(i)(j)
                    If j <> i And target > 0 Then
                        actual = 0
                        For d = 0 To outputDimension - 1
                            actual = actual + (projection(i)(d) - projection(j)(d)) ^ 2
                        Next
                        actual = Math.Sqrt(actual)
                        ' Two points on the same spot still push apart along no axis; a tiny
                        ' distance keeps the quotients finite.
                        If actual < 0.0000000001 Then actual = 0.0000000001
                        gap = target - actual
                        product = target * actual
                        For d = 0 To outputDimension - 1
                            delta = projection(i)(d) - projection(j)(d)
                            first(d) = first(d) + gap / product * delta
                            second(d) = second(d) + (gap - delta * delta / actual * (1 + gap / actual)) / product
                        Next
                    End If
                Next
                moved(i) = New Double(outputDimension - 1) {}
                For d = 0 To outputDimension - 1
                    If second(d) <> 0 Then
                        moved(i)(d) = projection(i)(d) + magicFactor * first(d) / Math.Abs(second(d))
                    Else
                        moved(i)(d) = projection(i)(d)
                    End If
                Next
            Next
            projection = moved
        End Sub

    End Class

End Namespace
