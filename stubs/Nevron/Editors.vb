' Stand-in for the Nevron library: namespace Nevron.Editors (the font style editor, shown as
' the Windows Forms font dialog).
Imports Nevron.GraphicsCore

Namespace Nevron.Editors

    Public Class NFontStyleTypeEditor

        ''' <summary>
        ''' Lets the user pick a font starting from current; on OK gives the picked one in result
        ''' and returns True, else leaves result as Nothing and returns False.
        ''' </summary>
        Public Shared Function Edit(ByVal current As NFontStyle, ByVal allowEffects As Boolean, ByRef result As NFontStyle) As Boolean
            result = Nothing
            Using dialog As New FontDialog()
                dialog.ShowEffects = allowEffects
                If current IsNot Nothing Then
                    dialog.Font = New Font(current.Name, Math.Max(1.0F, current.EmSize), current.Style)
                End If
                If dialog.ShowDialog() <> DialogResult.OK Then Return False
                result = New NFontStyle(dialog.Font.Name, dialog.Font.Size, dialog.Font.Style)
                Return True
            End Using
        End Function

    End Class

End Namespace
