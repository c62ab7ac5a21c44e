''' <summary>
''' The program's hidden texts. Each function stands for one of the program's own string
''' tables; the texts themselves are not part of the project. Each returns the key's own
''' digits (GetString of a named key returns the name), so the same key always gives the same
''' value, different keys give different values, and no text is decoded.
''' </summary>
Friend NotInheritable Class EnvironmentProbe

    Public Shared Function dgh(ByVal key As Integer) As String
        Return key.ToString()
    End Function

    Public Shared Function GetString(ByVal key As Integer) As String
        Return key.ToString()
    End Function

    Public Shared Function GetString(ByVal key As String) As String
        Return key
    End Function

    Public Shared Function GetText(ByVal key As Integer) As String
        Return key.ToString()
    End Function

    Public Shared Function DecodeString(ByVal key As Integer) As String
        Return key.ToString()
    End Function

    Public Shared Function DecodeText(ByVal key As Integer) As String
        Return key.ToString()
    End Function

    Public Shared Function DecryptString(ByVal key As Integer) As String
        Return key.ToString()
    End Function

    Public Shared Function Decode(ByVal key As Integer) As String
        Return key.ToString()
    End Function

    Public Shared Function Txt(ByVal key As Integer) As String
        Return key.ToString()
    End Function

End Class
