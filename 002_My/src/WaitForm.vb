''' <summary>
''' The wait window shown while a job runs. The caller sets the caption and message texts, hides
''' the parts it does not need, and closes the window when the job ends.
''' </summary>
Friend Class WaitForm

    ''' <summary>
    ''' Returns the form's own Label object rather than a copy, so setting its Text through the
    ''' result changes what this window shows.
    ''' </summary>
    Public Function GetCaptionLabel() As System.Windows.Forms.Label
        Return CaptionLabel
    End Function

    Public Function GetMessageLabel() As System.Windows.Forms.Label
        Return MessageLabel
    End Function

    Public Function GetDetailLabel() As System.Windows.Forms.Label
        Return DetailLabel
    End Function

    ''' <summary>
    ''' Nothing here links the percent label to the progress bar, so a caller that uses both must
    ''' set each one separately.
    ''' </summary>
    Public Function GetPercentLabel() As System.Windows.Forms.Label
        Return PercentLabel
    End Function

    ''' <summary>
    ''' Each of the five option labels has its own getter, numbered like its field, so a caller
    ''' picks a label by calling the matching getter.
    ''' </summary>
    Public Function GetOptionLabel1() As System.Windows.Forms.Label
        Return OptionLabel1
    End Function

    Public Function GetOptionLabel2() As System.Windows.Forms.Label
        Return OptionLabel2
    End Function

    Public Function GetOptionLabel3() As System.Windows.Forms.Label
        Return OptionLabel3
    End Function

    Public Function GetOptionLabel4() As System.Windows.Forms.Label
        Return OptionLabel4
    End Function

    Public Function GetOptionLabel5() As System.Windows.Forms.Label
        Return OptionLabel5
    End Function

    Public Function GetProgressBar() As System.Windows.Forms.ProgressBar
        Return ProgressBar
    End Function

    Public Function GetAnimationBox() As System.Windows.Forms.PictureBox
        Return AnimationBox
    End Function

    Public Function GetProgressImage() As System.Windows.Forms.PictureBox
        Return ProgressImage
    End Function

    ''' <summary>
    ''' The buttons come back as Button objects, so a caller can hide them or attach its own Click
    ''' handlers.
    ''' </summary>
    Public Function GetOkButton() As System.Windows.Forms.Button
        Return OkButton
    End Function

    Public Function GetCancelButton() As System.Windows.Forms.Button
        Return CancelButton
    End Function

End Class
