Partial Friend NotInheritable Class ItemTable

    ' The hidden end-marker label of ItemTable. The texts are not part of the project: each constant
    ' holds its own name, so different names stay different and no text is decoded.
    Private Const FIN As String = "FIN"

End Class
