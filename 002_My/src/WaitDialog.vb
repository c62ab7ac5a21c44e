''' <summary>
''' Wait window shown while a job runs; the callers reach its parts through these functions,
''' set the state text, hide the options and close it when done.
''' </summary>
Friend Class WaitDialog

    Public Function GetTitleLabel() As System.Windows.Forms.Label
        Return TitleLabel
    End Function

    Public Function GetStatusLabel() As System.Windows.Forms.Label
        Return StatusLabel
    End Function

    Public Function GetOptionControl1() As System.Windows.Forms.RadioButton
        Return OptionControl1
    End Function

    Public Function GetOptionControl2() As System.Windows.Forms.RadioButton
        Return OptionControl2
    End Function

    Public Function GetOptionControl3() As System.Windows.Forms.RadioButton
        Return OptionControl3
    End Function

    Public Function GetOptionControl4() As System.Windows.Forms.RadioButton
        Return OptionControl4
    End Function

    Public Function GetOptionControl5() As System.Windows.Forms.RadioButton
        Return OptionControl5
    End Function

    Public Function GetWaitPicture() As System.Windows.Forms.PictureBox
        Return WaitPicture
    End Function

End Class
