Partial Friend NotInheritable Class ChartForm3

    ' The hidden texts of ChartForm3 (de, pk and logs). The texts are not part of the project:
    ' each returns its key's own digits, so the same key gives the same value and no text is
    ' decoded.
    Private ReadOnly de As New de

    Private Function pk(ByVal key As Integer) As String
        Return key.ToString()
    End Function

    Private Function logs(ByVal table As Integer, ByVal key As Integer) As String
        Return table.ToString() & "." & key.ToString()
    End Function

End Class
