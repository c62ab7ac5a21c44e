''' <summary>
''' Abstract base for splitting text around a configurable set of delimiter characters; subclasses
''' supply Split and Normalize. IsBreakAt tests a character and its neighbours through IsDelimiter,
''' and EndsWithBreak applies it to a word's second-to-last character when no next token follows.
''' </summary>
Public MustInherit Class WordBreaker

    Public _delimiters() As Char = {}

#Region "SPLIT"
    Public MustOverride Function Split(ByVal tokens As String()) As String()


    Public MustOverride Function Normalize(ByVal puncTokens As String) As String

    Public Overridable Function IsDelimiter(ByVal _char As Char) As Boolean


        Dim addmore As Boolean = False
        ' With the default empty array no character matches, so IsBreakAt always returns False.
        For Each s As Char In _delimiters
            If _char = s Then
                addmore = True
            End If
        Next

        IsDelimiter = addmore
    End Function
#End Region


#Region "CHAR_INDEX"



    Public Overridable Function IsBreakAt(ByVal cString() As Char, ByVal currIndex As Integer) As Boolean
        Dim plusOneIndex As Integer = currIndex + 1
        Dim minusOneIndex As Integer = currIndex - 1

        Dim isPunc As Boolean = False

        If currIndex = 0 AndAlso cString.Length > 1 AndAlso IsDelimiter(cString(currIndex)) AndAlso (Not IsDelimiter(cString(plusOneIndex))) Then
            isPunc = True
        ElseIf (minusOneIndex > -1) AndAlso (plusOneIndex < cString.Length) AndAlso _
            IsDelimiter(cString(currIndex)) AndAlso (Not IsDelimiter(cString(plusOneIndex))) AndAlso _
            (cString(plusOneIndex) <> "w"c) AndAlso (cString(plusOneIndex) <> "x"c) AndAlso (cString(plusOneIndex) <> "Y"c) AndAlso _
            (Not IsDelimiter(cString(minusOneIndex))) Then

            isPunc = True
        End If


        IsBreakAt = isPunc
    End Function


    Public Overridable Function EndsWithBreak(ByVal word As String, ByVal nextTokenStart As String) As Boolean
        Dim isAbrv As Boolean = False

        ' Example with '.' as delimiter: "ab.c" checks index 2, whose neighbours are not
        ' delimiters, giving True; words under two characters yield False.
        If nextTokenStart = String.Empty AndAlso (IsBreakAt(word.ToCharArray(), word.Length - 2)) Then
            isAbrv = True
        End If

        EndsWithBreak = isAbrv
    End Function
#End Region


End Class
