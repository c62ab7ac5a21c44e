''' <summary>
''' How a preliminary replacement of HtmlEntityDecoder is applied: [Char] replaces the text as it
''' stands, Normal treats it as a regular expression, ignoring case.
''' </summary>
Friend Enum ak
    Normal
    [Char]
End Enum

''' <summary>
''' One preliminary replacement of HtmlEntityDecoder: fct is replaced by fcu in the way fcv gives.
''' </summary>
Friend Structure ff
    Public fct As String
    Public fcu As String
    Public fcv As ak

    Public Sub New(ByVal pattern As String, ByVal replacement As String, ByVal kind As ak)
        fct = pattern
        fcu = replacement
        fcv = kind
    End Sub
End Structure
