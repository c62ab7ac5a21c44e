''' <summary>
''' Leading singular values and vectors of a sparse matrix. The matrix comes packed by rows: row r
''' holds the entries at positions rowStart(r) to the next row's start - 1 of columnIndex (0-based
''' column numbers) and values. For a symmetric matrix that is not negative definite, such as a
''' correspondence cross matrix, these are its eigenvalues and eigenvectors.
''' </summary>
Friend Module DistanceCalculator

    ''' <summary>
    ''' Fills singularValues(0..k-1) in falling order and vectors(f, c) with component f of column
    ''' c, where k is AppUtilities.ErrorCount (at most columnCount). A row whose start is negative
    ''' has no entries; the row before it ends at the next start that is not negative.
    ''' </summary>
    Public Sub ComputeEigenvectors(ByVal rowCount As Integer, ByVal columnCount As Integer, ByVal entryCount As Long, ByRef columnIndex As Integer(), ByRef rowStart As Integer(), ByRef values As Double(), ByRef singularValues As Double(), ByRef vectors As Double(,))
        Dim k As Integer = AppUtilities.ErrorCount
        Dim n As Integer = columnCount
        Dim rowFirst(rowCount - 1), rowLast(rowCount - 1) As Integer
        Dim r, q, i, j, f, p, iteration As Integer
        Dim blockSize As Integer
        Dim basis(,), product(,), ritz(,), ritzProduct(,), small(,), rotation(,) As Double
        Dim theta() As Double
        Dim residual, worst, length As Double
        Dim order() As Integer

        If k > n Then k = n
        If k < 1 Or n < 1 Then Exit Sub

        ' Row r covers rowFirst(r) to rowLast(r); an empty row gets rowLast < rowFirst.
        For r = 0 To rowCount - 1
            rowFirst(r) = rowStart(r)
            rowLast(r) = rowStart(r) - 1
            If rowStart(r) >= 0 Then
                rowLast(r) = CInt(entryCount) - 1
                For q = r + 1 To rowCount
                    If rowStart(q) >= 0 Then
                        rowLast(r) = rowStart(q) - 1
                        Exit For
                    End If
                Next
            End If
        Next

        ' Subspace iteration on the transpose times the matrix, with a few spare vectors to speed
        ' it up; with as many vectors as columns one pass gives the exact result.
        blockSize = Math.Min(n, 2 * k + 5)
        ReDim basis(n - 1, blockSize - 1)
        For j = 0 To blockSize - 1
            For i = 0 To n - 1
                basis(i, j) = Rnd() - 0.5
            Next
        Next
        Orthonormalize(basis, n, blockSize)

        ReDim theta(blockSize - 1)
        ReDim ritz(n - 1, blockSize - 1)
        ReDim ritzProduct(n - 1, blockSize - 1)
        For iteration = 1 To 1000
            product = MultiplyNormal(basis, n, blockSize, rowCount, rowFirst, rowLast, columnIndex, values)
            ' Rayleigh-Ritz: the small matrix basis' * product and its eigenvectors rotate the basis.
            ReDim small(blockSize - 1, blockSize - 1)
            For i = 0 To blockSize - 1
                For j = 0 To blockSize - 1
                    For p = 0 To n - 1
                        small(i, j) = small(i, j) + basis(p, i) * product(p, j)
                    Next
                Next
            Next
            For i = 0 To blockSize - 1
                For j = i + 1 To blockSize - 1
                    small(i, j) = (small(i, j) + small(j, i)) / 2
                    small(j, i) = small(i, j)
                Next
            Next
            rotation = JacobiEigen(small, blockSize, theta)
            order = Enumerable.Range(0, blockSize).OrderByDescending(Function(x) theta(x)).ToArray()
            ReDim ritz(n - 1, blockSize - 1)
            ReDim ritzProduct(n - 1, blockSize - 1)
            For j = 0 To blockSize - 1
                For p = 0 To n - 1
                    For i = 0 To blockSize - 1
                        ritz(p, j) = ritz(p, j) + basis(p, i) * rotation(i, order(j))
                        ritzProduct(p, j) = ritzProduct(p, j) + product(p, i) * rotation(i, order(j))
                    Next
                Next
            Next
            ' Stops once every wanted vector v satisfies |Bv - theta v| <= 1E-10 times the largest
            ' theta.
            worst = 0
            For j = 0 To k - 1
                residual = 0
                For p = 0 To n - 1
                    residual = residual + (ritzProduct(p, j) - theta(order(j)) * ritz(p, j)) ^ 2
                Next
                residual = Math.Sqrt(residual)
                If residual > worst Then worst = residual
            Next
            If worst <= 0.0000000001 * Math.Max(Math.Abs(theta(order(0))), 1.0E-300) Or blockSize = n Then Exit For
            basis = ritzProduct
            Orthonormalize(basis, n, blockSize)
        Next

        For f = 0 To k - 1
            If theta(order(f)) > 0 Then singularValues(f) = Math.Sqrt(theta(order(f))) Else singularValues(f) = 0
            ' Sign: the components add up to a positive number, or, if they cancel, the largest one
            ' is positive.
            length = 0
            worst = 0
            For p = 0 To n - 1
                length = length + ritz(p, f)
                If Math.Abs(ritz(p, f)) > Math.Abs(worst) Then worst = ritz(p, f)
            Next
            If Math.Abs(length) < 0.000000001 Then length = worst
            For p = 0 To n - 1
                If length < 0 Then vectors(f, p) = -ritz(p, f) Else vectors(f, p) = ritz(p, f)
            Next
        Next
    End Sub

    ''' <summary> The same routine; groups are the rows and items the columns. </summary>
    Public Sub ComputeDistances(ByVal groupCount As Integer, ByVal itemCount As Integer, ByVal valueCount As Long, ByRef itemIndex As Integer(), ByRef groupStart As Integer(), ByRef itemValues As Double(), ByRef weights As Double(), ByRef factors As Double(,))
        ComputeEigenvectors(groupCount, itemCount, valueCount, itemIndex, groupStart, itemValues, weights, factors)
    End Sub

    ''' <summary> Returns M' * (M * basis) for the packed matrix M. </summary>
    Private Function MultiplyNormal(ByVal basis(,) As Double, ByVal n As Integer, ByVal blockSize As Integer, ByVal rowCount As Integer, ByVal rowFirst() As Integer, ByVal rowLast() As Integer, ByVal columnIndex() As Integer, ByVal values() As Double) As Double(,)
        Dim result(n - 1, blockSize - 1) As Double
        Dim r, v, j As Integer
        Dim rowSum As Double
        For j = 0 To blockSize - 1
            For r = 0 To rowCount - 1
                rowSum = 0
                For v = rowFirst(r) To rowLast(r)
                    rowSum = rowSum + values(v) * basis(columnIndex(v), j)
                Next
                If rowSum <> 0 Then
                    For v = rowFirst(r) To rowLast(r)
                        result(columnIndex(v), j) = result(columnIndex(v), j) + values(v) * rowSum
                    Next
                End If
            Next
        Next
        Return result
    End Function

    ''' <summary>
    ''' Gram-Schmidt, run twice for accuracy. A column that vanishes is replaced by a Rnd column
    ''' made orthogonal to the others.
    ''' </summary>
    Private Sub Orthonormalize(ByRef basis(,) As Double, ByVal n As Integer, ByVal blockSize As Integer)
        Dim i, j, p, pass, tries As Integer
        Dim dot, length As Double
        For j = 0 To blockSize - 1
            tries = 0
            Do
                For pass = 1 To 2
                    For i = 0 To j - 1
                        dot = 0
                        For p = 0 To n - 1
                            dot = dot + basis(p, i) * basis(p, j)
                        Next
                        For p = 0 To n - 1
                            basis(p, j) = basis(p, j) - dot * basis(p, i)
                        Next
                    Next
                Next
                length = 0
                For p = 0 To n - 1
                    length = length + basis(p, j) ^ 2
                Next
                length = Math.Sqrt(length)
                If length > 0.000000000001 Or tries > 5 Then Exit Do
                For p = 0 To n - 1
                    basis(p, j) = Rnd() - 0.5
                Next
                tries = tries + 1
            Loop
            If length > 0 Then
                For p = 0 To n - 1
                    basis(p, j) = basis(p, j) / length
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Cyclic Jacobi for a small symmetric matrix: returns the eigenvectors as columns and puts the
    ''' eigenvalues in eigenvalues.
    ''' </summary>
    Private Function JacobiEigen(ByVal matrix(,) As Double, ByVal size As Integer, ByRef eigenvalues() As Double) As Double(,)
        Dim a(,) As Double = CType(matrix.Clone(), Double(,))
        Dim v(size - 1, size - 1) As Double
        Dim i, j, p, sweep As Integer
        Dim offDiagonal, tau, t, c, s, apj, aqj, vip, viq As Double
        For i = 0 To size - 1
            v(i, i) = 1
        Next
        For sweep = 1 To 100
            offDiagonal = 0
            For i = 0 To size - 1
                For j = i + 1 To size - 1
                    offDiagonal = offDiagonal + a(i, j) ^ 2
                Next
            Next
            If offDiagonal < 1.0E-30 Then Exit For
            For i = 0 To size - 2
                For j = i + 1 To size - 1
                    If a(i, j) <> 0 Then
                        tau = (a(j, j) - a(i, i)) / (2 * a(i, j))
                        If tau >= 0 Then
                            t = 1 / (tau + Math.Sqrt(1 + tau * tau))
                        Else
                            t = -1 / (-tau + Math.Sqrt(1 + tau * tau))
                        End If
                        c = 1 / Math.Sqrt(1 + t * t)
                        s = t * c
                        For p = 0 To size - 1
                            apj = a(p, i)
                            aqj = a(p, j)
                            a(p, i) = c * apj - s * aqj
                            a(p, j) = s * apj + c * aqj
                        Next
                        For p = 0 To size - 1
                            apj = a(i, p)
                            aqj = a(j, p)
                            a(i, p) = c * apj - s * aqj
                            a(j, p) = s * apj + c * aqj
                        Next
                        For p = 0 To size - 1
                            vip = v(p, i)
                            viq = v(p, j)
                            v(p, i) = c * vip - s * viq
                            v(p, j) = s * vip + c * viq
                        Next
                    End If
                Next
            Next
        Next
        For i = 0 To size - 1
            eigenvalues(i) = a(i, i)
        Next
        Return v
    End Function

End Module
