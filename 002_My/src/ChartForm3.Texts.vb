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

    ' The names and SQL texts of LoadGrid2 (ChartForm3.ConceptSentencesGrid.vb). Each constant holds its own name,
    ' so different names stay different and no text is decoded.
    Private Const rs_Concepts As String = "rs_Concepts"
    Private Const rs_Sentences As String = "rs_Sentences"
    Private Const rs_select_sentences_codes As String = "rs_select_sentences_codes"
    Private Const rs_select_sentences_code As String = "rs_select_sentences_code"
    Private Const rs_conclude As String = "rs_conclude"

End Class
