''' <summary>
''' Word segmentation for Traditional Chinese text, the corpus kind that
''' DatabaseInstaller.SegmentLine handles (Simplified Chinese goes through PanGu in SegmentText).
''' With no dictionary for it, each Han character is taken as a word of its own; runs of letters or
''' digits stay whole, and every other visible character stands alone.
''' </summary>
Friend NotInheritable Class SegmentBuilder

    ''' <summary>
    ''' Rewrites text in place as its words separated by single spaces. For example two Han
    ''' characters followed by "abc, 12" give the two characters, "abc", "," and "12", each
    ''' followed by a space except the last.
    ''' </summary>
    Public Sub ProcessText(ByRef text As String)
        Dim words As New System.Text.StringBuilder()
        Dim current As New System.Text.StringBuilder()
        Dim ch As Char

        For Each ch In text
            If Char.IsLetterOrDigit(ch) And Not IsHan(ch) Then
                current.Append(ch)
            Else
                If current.Length > 0 Then
                    If words.Length > 0 Then words.Append(" "c)
                    words.Append(current.ToString())
                    current.Clear()
                End If
                If Not Char.IsWhiteSpace(ch) And Not Char.IsControl(ch) Then
                    If words.Length > 0 Then words.Append(" "c)
                    words.Append(ch)
                End If
            End If
        Next
        If current.Length > 0 Then
            If words.Length > 0 Then words.Append(" "c)
            words.Append(current.ToString())
        End If
        text = words.ToString()
    End Sub

    ''' <summary> CJK unified ideographs, their extension A and the compatibility block. </summary>
    Private Function IsHan(ByVal ch As Char) As Boolean
        Dim code As Integer = Convert.ToInt32(ch)
        Return (code >= &H4E00 And code <= &H9FFF) Or (code >= &H3400 And code <= &H4DBF) Or (code >= &HF900 And code <= &HFAFF)
    End Function

End Class
