Partial Friend NotInheritable Class MainForm9

    ' The hidden texts of MainForm9 come from the same table as EnvironmentProbe.GetText.
    Private Function GetText(ByVal key As Integer) As String
        Return EnvironmentProbe.GetText(key)
    End Function

End Class
