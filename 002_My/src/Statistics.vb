' Declares state shared across this partial module: chart options, labels, data and result arrays,
' and one Random.
Partial Module Statistics

    Private activeChartOptions As ChartOptions
    Private itemLabels() As String
    Private dataVectors()() As Double
    Private resultVectors()() As Double

    Public RandomSource As New Random()

End Module
