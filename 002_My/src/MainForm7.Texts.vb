Partial Friend NotInheritable Class MainForm7

    ' The hidden texts of MainForm7, each given as an encoded argument. The texts are not part of
    ' the project: Dictionary_GH returns its argument as it is and decodes nothing.
    Private Function Dictionary_GH(ByVal encodedText As String) As String
        Return encodedText
    End Function

    ' Texts that the code names by number only (help topics and messages of the word menus); they
    ' are not part of the project either, and each holds its own number.
    Private ReadOnly s268 As String = "268", s269 As String = "269", s273 As String = "273", s287 As String = "287"
    Private ReadOnly s372 As String = "372", s423 As String = "423", s429 As String = "429", s698 As String = "698"

End Class
