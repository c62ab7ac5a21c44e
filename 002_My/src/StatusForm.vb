''' <summary>
''' Hands out eight of the form's labels through one getter each; every getter returns the field's
''' own Label object, so whatever a caller changes through it, such as its text or visibility, acts
''' on this form's label.
''' </summary>
Friend NotInheritable Class StatusForm

    Friend Function GetTitleLabel() As Label
        Return TitleLabel
    End Function

    Friend Function GetMessageLabel() As Label
        Return MessageLabel
    End Function

    Friend Function GetControl3() As Label
        Return Control3
    End Function

    Friend Function GetControl4() As Label
        Return Control4
    End Function

    Friend Function GetControl5() As Label
        Return Control5
    End Function

    Friend Function GetControl6() As Label
        Return Control6
    End Function

    Friend Function GetControl7() As Label
        Return Control7
    End Function

    Friend Function GetControl8() As Label
        Return Control8
    End Function

End Class
