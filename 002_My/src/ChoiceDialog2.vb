' Shows a four-option choice and reports the result through shared AppUtilities fields: OK stores
' the picked option number (1 to 4) in RetryCount and sets LastErrorCode to 2, while Cancel sets
' LastErrorCode to 3.
Option Strict Off
Option Explicit On

Friend NotInheritable Class ChoiceDialog2
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub Form25_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The prompt is message 1658 from the shared message table, shown upper-cased.
        PromptLabel.Text = UCase(AppUtilities.Messages(1658))

        Call AppUtilities.ApplyTheme(Me)

    End Sub

    Private Sub OK_Button_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OkButton.Click
        ' If no option is checked, OK does nothing: the form stays open and neither field changes.
        If OptionOneRadio.Checked = True Then
            AppUtilities.RetryCount = 1
            AppUtilities.LastErrorCode = 2
            Me.Close()
        ElseIf OptionTwoRadio.Checked = True Then
            AppUtilities.RetryCount = 2
            AppUtilities.LastErrorCode = 2
            Me.Close()
        ElseIf OptionThreeRadio.Checked = True Then
            AppUtilities.RetryCount = 3
            AppUtilities.LastErrorCode = 2
            Me.Close()
        ElseIf OptionFourRadio.Checked = True Then
            AppUtilities.RetryCount = 4
            AppUtilities.LastErrorCode = 2
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton.Click
        ' RetryCount keeps whatever value it held before, so code 3 is what marks a cancelled
        ' choice.
        AppUtilities.LastErrorCode = 3
        Me.Close()
    End Sub

End Class
