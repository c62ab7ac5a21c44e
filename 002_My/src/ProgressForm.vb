''' <summary>
''' The progress window that long jobs show while they run. Each caller writes its own texts into
''' the labels, hides the parts it does not need, moves ImportProgressBar, and closes the window
''' when the job ends.
''' </summary>
Friend Class ProgressForm

    ''' <summary>
    ''' Each getter returns a reference to the form's own control, not a copy, so a caller's changes
    ''' to text, visibility or position appear on this window directly.
    ''' </summary>
    Public Function GetCaptionLabel() As System.Windows.Forms.Label
        Return CaptionLabel
    End Function

    Public Function GetCountLabel() As System.Windows.Forms.Label
        Return CountLabel
    End Function

    Public Function GetStatusLabel() As System.Windows.Forms.Label
        Return StatusLabel
    End Function

    Public Function GetTitleLabel() As System.Windows.Forms.Label
        Return TitleLabel
    End Function

    ''' <summary>
    ''' The four extra labels and the five extra radio buttons are known only by their number, and
    ''' nothing here gives any of them a fixed role.
    ''' </summary>
    Public Function GetExtraLabel1() As System.Windows.Forms.Label
        Return ExtraLabel1
    End Function

    Public Function GetExtraLabel2() As System.Windows.Forms.Label
        Return ExtraLabel2
    End Function

    Public Function GetExtraLabel3() As System.Windows.Forms.Label
        Return ExtraLabel3
    End Function

    Public Function GetExtraLabel4() As System.Windows.Forms.Label
        Return ExtraLabel4
    End Function

    ''' <summary>
    ''' Because these come back typed as RadioButton, callers can read or set Checked without a
    ''' cast.
    ''' </summary>
    Public Function GetExtraControl1() As System.Windows.Forms.RadioButton
        Return ExtraControl1
    End Function

    Public Function GetExtraControl2() As System.Windows.Forms.RadioButton
        Return ExtraControl2
    End Function

    Public Function GetExtraControl3() As System.Windows.Forms.RadioButton
        Return ExtraControl3
    End Function

    Public Function GetExtraControl4() As System.Windows.Forms.RadioButton
        Return ExtraControl4
    End Function

    Public Function GetExtraControl5() As System.Windows.Forms.RadioButton
        Return ExtraControl5
    End Function

    ''' <summary>
    ''' Callers move the job forward by setting Value on this bar, and a Value outside Minimum to
    ''' Maximum throws.
    ''' </summary>
    Public Function GetProgressControl() As System.Windows.Forms.ProgressBar
        Return ProgressControl
    End Function

    Public Function GetProgressPicture() As System.Windows.Forms.PictureBox
        Return ProgressPicture
    End Function

    ''' <summary>
    ''' The button closes the window through the normal Close path, so any FormClosing handlers
    ''' still run.
    ''' </summary>
    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

End Class
