' Stands in for the HdbscanSharp clustering library (HDBSCAN, density-based clustering), which no
' package source here serves: HdbscanRunner.Run with its parameters and result, and the cosine
' distance the program hands it. It is a plain stand-in and clusters nothing: every point comes
' back with label 0, the label of points that belong to no cluster, and an outlier score of 0.
' The program then finds fewer than three clusters and says so.

Namespace HdbscanSharp.Distance

    Public Interface IDistanceCalculator(Of T)
    End Interface

    Public Class CosineSimilarity
        Implements IDistanceCalculator(Of Double())
    End Class

End Namespace

Namespace HdbscanSharp.Runner

    Public Class HdbscanParameters
        Public Property DataSet As Double()()
        Public Property DistanceFunction As Distance.IDistanceCalculator(Of Double())
        Public Property MinClusterSize As Integer
        Public Property MinPoints As Integer
    End Class

    ''' <summary>
    ''' Labels and OutliersScore hold one entry per point of the data set, in its order.
    ''' </summary>
    Public Class HdbscanResult
        Public Property Labels As Integer()
        Public Property OutliersScore As OutlierScore()
    End Class

    Public Class OutlierScore
        Public Property Id As Integer
        Public Property Score As Double
    End Class

    Public Class HdbscanRunner
        Public Shared Function Run(ByVal parameters As HdbscanParameters) As HdbscanResult
            Dim count As Integer = parameters.DataSet.Length
            Dim result As New HdbscanResult
            result.Labels = New Integer(count - 1) {}
            result.OutliersScore = New OutlierScore(count - 1) {}
            For i As Integer = 0 To count - 1
                result.OutliersScore(i) = New OutlierScore With {.Id = i, .Score = 0}
            Next
            Return result
        End Function
    End Class

End Namespace
