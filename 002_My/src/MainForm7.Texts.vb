Partial Friend NotInheritable Class MainForm7

    ' The hidden texts of MainForm7, each given as an encoded argument. The texts are not part of
    ' the project: Dictionary_GH returns its argument as it is and decodes nothing.
    Private Function Dictionary_GH(ByVal encodedText As String) As String
        Return encodedText
    End Function

End Class
