''' <summary>
''' How a preliminary replacement of HtmlEntityDecoder is applied: [Char] replaces the text as it
''' stands, Normal treats it as a regular expression, ignoring case.
''' </summary>
Friend Enum ReplacementKind
    Normal
    [Char]
End Enum

''' <summary>
''' One preliminary replacement of HtmlEntityDecoder: Pattern is replaced by Replacement in the way
''' Kind gives.
''' </summary>
Friend Structure TextReplacement
    Public Pattern As String
    Public Replacement As String
    Public Kind As ReplacementKind

    Public Sub New(ByVal pattern As String, ByVal replacement As String, ByVal kind As ReplacementKind)
        Me.Pattern = pattern
        Me.Replacement = replacement
        Me.Kind = kind
    End Sub
End Structure
