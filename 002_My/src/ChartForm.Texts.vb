Partial Public NotInheritable Class ChartForm

    ' The hidden texts of ChartForm. The texts are not part of the project: c returns the key's
    ' own digits, so the same key gives the same value and no text is decoded.
    Private Function c(ByVal key As Integer) As String
        Return key.ToString()
    End Function

End Class
