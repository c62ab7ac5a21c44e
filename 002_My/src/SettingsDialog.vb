''' <summary>
''' Shows a year-count spinner, limited to 3–20 and seeded from AppUtilities.FileIndex, then reports
''' the choice through AppUtilities.LastErrorCode: the spinner value on one button, a fixed 1 on the
''' other.
''' </summary>
Friend Class SettingsDialog
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
    End Sub

    Private Sub Forma_SOLO_PARAMETRI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NumericUpDownELENCO_ANNI.Maximum = 20
        NumericUpDownELENCO_ANNI.Minimum = 3
        ' The limits must be set before Value, since NumericUpDown rejects any value outside
        ' Minimum–Maximum.
        NumericUpDownELENCO_ANNI.Value = CInt(AppUtilities.FileIndex)
        NumericUpDownELENCO_ANNI.Increment = 1

        Call AppUtilities.ApplyTheme(Me)
    End Sub


    Private Sub BTN_Aborts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Aborts.Click
        AppUtilities.LastErrorCode = CShort(NumericUpDownELENCO_ANNI.Value)
        Close()
    End Sub
    Private Sub BTN_FULL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_FULL.Click
        ' 1 is below the spinner's minimum of 3, so no spinner choice can produce it.
        AppUtilities.LastErrorCode = 1
        Close()
    End Sub

End Class
