''' <summary>
''' Wait window shown while a job runs; the callers reach its parts through these functions,
''' set the state text, hide the options and close it when done.
''' </summary>
Friend Class ibe

    Public Function __n5ef16b7d41bfa8723b5cca28() As System.Windows.Forms.Label
        Return TitleLabel
    End Function

    Public Function __ne32a8395107665959f759b29() As System.Windows.Forms.Label
        Return StatusLabel
    End Function

    Public Function __n70e96b4c6a3d97e19388cd10() As System.Windows.Forms.RadioButton
        Return OptionControl1
    End Function

    Public Function __n15ea603190bd27f755247e2e() As System.Windows.Forms.RadioButton
        Return OptionControl2
    End Function

    Public Function __n449bea6a839edf2dde0158b0() As System.Windows.Forms.RadioButton
        Return OptionControl3
    End Function

    Public Function __n1a89a461dd864662a853299f() As System.Windows.Forms.RadioButton
        Return OptionControl4
    End Function

    Public Function __n683fd703d04e5205942f5b86() As System.Windows.Forms.RadioButton
        Return OptionControl5
    End Function

    Public Function __ned56f3586d941bf28d3c4f39() As System.Windows.Forms.PictureBox
        Return WaitPicture
    End Function

End Class
