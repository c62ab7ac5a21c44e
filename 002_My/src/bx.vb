''' <summary>
''' The hidden texts of OptionsForm2. The texts are not part of the project: cfb returns the
''' key's own digits, so the same key gives the same value and no text is decoded.
''' </summary>
Friend NotInheritable Class bx

    Public Shared Function cfb(ByVal key As Integer) As String
        Return key.ToString()
    End Function

End Class
