''' <summary>
''' Swedish Stemmer
''' </summary>
Public NotInheritable Class SwedishStemmer : Inherits WordBreaker

    ''' <summary>
    ''' Characters tested against the one just before the word's final letter when deciding whether
    ''' to drop that final letter.
    ''' </summary>
    Private ReadOnly consonants As Char()

    ''' <summary>
    ''' Suffixes tried in array order; the first match is removed whole, so an earlier entry wins
    ''' over a later one that also matches.
    ''' </summary>
    Private ReadOnly step1Suffixes As String()
    ''' <summary>
    ''' Any match here removes only the last character of the remainder, whatever the suffix's
    ''' length.
    ''' </summary>
    Private ReadOnly step2Suffixes As String()
    Private ReadOnly step3Suffixes As String()

    ''' <summary>
    ''' Sets the vowel delimiters that FindRegionOne uses to place the region boundary, then fills
    ''' the three suffix tables.
    ''' </summary>
    Public Sub New()

        _delimiters = New Char() {"a"c, "e"c, "i"c, "o"c, "u"c, "y"c, "ä"c, "å"c, "ö"c}
        consonants = New Char() {"b"c, "c"c, "d"c, "f"c, "g"c, "h"c, "j"c, "k"c, "l"c, "m"c, "n"c, "o"c, "p"c, "r"c, "t"c, "v"c, "y"c}

        step1Suffixes = New String() {
                    EnvironmentProbe.dgh(-353466483),
                    EnvironmentProbe.dgh(-353466477),
                    EnvironmentProbe.dgh(-353466464),
                    EnvironmentProbe.dgh(-353466444),
                    EnvironmentProbe.dgh(-353466440),
                    EnvironmentProbe.dgh(-353466548),
                    EnvironmentProbe.dgh(-353466544),
                    EnvironmentProbe.dgh(-353466524),
                    EnvironmentProbe.dgh(-353466520),
                    EnvironmentProbe.dgh(-353466500),
                    EnvironmentProbe.dgh(-353466624),
                    EnvironmentProbe.dgh(-353466604),
                    EnvironmentProbe.dgh(-353466593),
                    EnvironmentProbe.dgh(-353466590),
                    EnvironmentProbe.dgh(-353466571),
                    EnvironmentProbe.dgh(-353466568),
                    EnvironmentProbe.dgh(-353466685),
                    EnvironmentProbe.dgh(-353466666),
                    EnvironmentProbe.dgh(-353466663),
                    EnvironmentProbe.dgh(-353466644),
                    EnvironmentProbe.dgh(-353466633),
                    EnvironmentProbe.dgh(-353466631),
                    EnvironmentProbe.dgh(-353466749),
                    EnvironmentProbe.dgh(-353466731),
                    EnvironmentProbe.dgh(-353466721),
                    EnvironmentProbe.dgh(-353466719),
                    EnvironmentProbe.dgh(-353466709),
                    EnvironmentProbe.dgh(-354304910),
                    EnvironmentProbe.dgh(-353466692),
                    EnvironmentProbe.dgh(-353466811),
                    EnvironmentProbe.dgh(-353466802),
                    EnvironmentProbe.dgh(-353466793),
                    EnvironmentProbe.dgh(-354307566),
                    EnvironmentProbe.dgh(-353466792),
                    EnvironmentProbe.dgh(-353466783),
                    EnvironmentProbe.dgh(-353466775)
        }

        step2Suffixes = New String() {
                    EnvironmentProbe.dgh(-353466767),
                    EnvironmentProbe.dgh(-353466758),
                    EnvironmentProbe.dgh(-353466877),
                    EnvironmentProbe.dgh(-353466860),
                    EnvironmentProbe.dgh(-353466851),
                    EnvironmentProbe.dgh(-353466842),
                    EnvironmentProbe.dgh(-353466833)
        }

        step3Suffixes = New String() {
                    EnvironmentProbe.dgh(-353466832),
                    EnvironmentProbe.dgh(-353466822),
                    EnvironmentProbe.dgh(-353465908)
        }
    End Sub

    ''' <summary>
    ''' Returns a new array of the same length, normalizing each word in place of splitting it; a
    ''' Nothing array or element throws.
    ''' </summary>
    Public Overrides Function Split(words() As String) As String()
        Dim ret(words.Length - 1) As String
        For i As Integer = 0 To words.Length - 1
            ret(i) = Normalize(words(i))
        Next
        Return ret
    End Function

    ''' <summary>
    ''' Splits the lowercased word at the region boundary and applies three suffix steps to the
    ''' remainder only, so the first r1 characters always survive unchanged.
    ''' </summary>
    Public Overrides Function Normalize(word As String) As String
        word = word.ToLowerInvariant()

        Dim chars As Char() = word.ToCharArray()

        Dim first As String = String.Empty

        Dim rest As String = String.Empty

        Dim r1 As Integer = FindRegionOne(chars)

        ' A word no longer than r1 goes whole into first, leaving rest empty.
        If r1 < chars.Length Then
            first = word.Substring(0, r1)
            rest = word.Substring(r1)
        Else
            first = word
        End If

        ' Stays True only when no step-1 suffix was removed, which gates the single-letter removal
        ' below.
        Dim lastSuffix As Boolean = True
        For i As Int32 = 0 To step1Suffixes.Length - 1
            If rest.EndsWith(step1Suffixes(i)) Then
                rest = rest.Remove(rest.Length - step1Suffixes(i).Length)
                lastSuffix = False
                Exit For
            End If
        Next
        If lastSuffix AndAlso rest.EndsWith(EnvironmentProbe.dgh(-354315603)) Then

            ' preLast is taken from the whole word, not the remainder, so it can be a character
            ' from first.
            word = first + rest
            Dim preLast As Char = If(word.Length > 1, word(word.Length - 2), Char.MinValue)

            ' Drops one final letter of rest only when preLast appears in the consonants array.
            For i2 As Int32 = 0 To consonants.Length - 1
                If preLast = consonants(i2) Then
                    rest = rest.Remove(rest.Length - 1)
                    Exit For
                End If
            Next
        End If

        For i As Int32 = 0 To step2Suffixes.Length - 1
            If rest.EndsWith(step2Suffixes(i)) Then
                rest = rest.Remove(rest.Length - 1)
                Exit For
            End If
        Next

        ' Either of these two endings loses only its last character, and step 3 is then skipped.
        If rest.EndsWith(EnvironmentProbe.dgh(-353465899)) OrElse rest.EndsWith(EnvironmentProbe.dgh(-353465895)) Then
            rest = rest.Remove(rest.Length - 1)
        Else

            ' Otherwise the first matching step-3 suffix is removed whole.
            For i As Int32 = 0 To step3Suffixes.Length - 1
                If rest.EndsWith(step3Suffixes(i)) Then
                    rest = rest.Remove(rest.Length - step3Suffixes(i).Length)
                    Exit For
                End If
            Next
        End If

        Return first + rest
    End Function

    ''' <summary>
    ''' The boundary sits one past the first non-delimiter that follows a delimiter, with a floor of
    ''' 3; for "bilar", index 2 ('l' after 'i') gives 3.
    ''' </summary>
    Public Function FindRegionOne(chars As Char()) As Integer

        Dim len As Int32 = chars.Length
        ' If no such pair exists, the boundary stays at the array length before the floor is
        ' applied.
        Dim r1 As Int32 = len

        For i As Int32 = 1 To len - 1
            If Not IsDelimiter(chars(i)) AndAlso IsDelimiter(chars(i - 1)) Then
                r1 = i + 1
                Exit For
            End If
        Next

        ' Even for an empty array the result is 3, so the caller keeps short words whole.
        If r1 < 3 Then
            r1 = 3
        End If

        Return r1
    End Function
End Class
