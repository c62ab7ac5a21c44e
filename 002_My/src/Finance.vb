''' <summary>
''' Chi-square distribution for the keyness tables: the callers pass 1 degree of freedom and a
''' chi-square or log-likelihood value and keep 1 minus the result, its p-value.
''' </summary>
Friend Module Finance

    ''' <summary>
    ''' P(X &lt;= value) for X chi-square with degreesOfFreedom degrees of freedom, the regularized
    ''' lower incomplete gamma function P(df / 2, value / 2). For 1 degree of freedom, 3.84 gives
    ''' 0.95 and 6.63 gives 0.99. A value of 0 or less gives 0.
    ''' </summary>
    Public Function CumulativeProbability(ByVal degreesOfFreedom As Double, ByVal value As Double) As Double
        Dim a As Double = degreesOfFreedom / 2
        Dim x As Double = value / 2
        Dim term, sum, b, c, d, h, an, factor As Double
        Dim n As Integer

        If value <= 0 Then Return 0
        factor = Math.Exp(a * Math.Log(x) - x - LogGamma(a))
        If x < a + 1 Then
            ' Series: P = factor * sum of x^n / (a (a+1) ... (a+n)).
            term = 1 / a
            sum = term
            For n = 1 To 1000
                term = term * x / (a + n)
                sum = sum + term
                If Math.Abs(term) < Math.Abs(sum) * 1.0E-15 Then Exit For
            Next
            Return sum * factor
        Else
            ' Continued fraction for Q = 1 - P (modified Lentz).
            b = x + 1 - a
            c = 1.0E+300
            d = 1 / b
            h = d
            For n = 1 To 1000
                an = -n * (n - a)
                b = b + 2
                d = an * d + b
                If Math.Abs(d) < 1.0E-300 Then d = 1.0E-300
                c = b + an / c
                If Math.Abs(c) < 1.0E-300 Then c = 1.0E-300
                d = 1 / d
                h = h * d * c
                If Math.Abs(d * c - 1) < 1.0E-15 Then Exit For
            Next
            Return 1 - factor * h
        End If
    End Function

    ''' <summary> Natural log of the gamma function (Lanczos approximation, g = 7). </summary>
    Private Function LogGamma(ByVal z As Double) As Double
        Dim coefficients() As Double = {0.99999999999980993, 676.5203681218851, -1259.1392167224028, 771.32342877765313,
                                        -176.61502916214059, 12.507343278686905, -0.13857109526572012,
                                        0.0000099843695780195716, 0.00000015056327351493116}
        Dim sum, t As Double
        Dim i As Integer
        If z < 0.5 Then
            ' Reflection: Gamma(z) Gamma(1 - z) = pi / sin(pi z).
            Return Math.Log(Math.PI / Math.Abs(Math.Sin(Math.PI * z))) - LogGamma(1 - z)
        End If
        z = z - 1
        sum = coefficients(0)
        For i = 1 To 8
            sum = sum + coefficients(i) / (z + i)
        Next
        t = z + 7.5
        Return 0.5 * Math.Log(2 * Math.PI) + (z + 0.5) * Math.Log(t) - t + Math.Log(sum)
    End Function

End Module
