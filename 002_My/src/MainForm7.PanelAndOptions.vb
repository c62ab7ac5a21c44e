' Manages an expandable multi-line text panel and two toolbar actions. The expand icon toggles the
' panel: a height under 30 counts as collapsed. Other handlers switch to a fixed mode with data
' reload, or pass a choice dialog's shared result to Statistics.
Partial Friend NotInheritable Class MainForm7
    Inherits System.Windows.Forms.Form

    Private Sub CollapsePanel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Height 20 stays under TogglePanel's threshold of 30, so the next click expands the panel
        ' again.
        _TextBox_Ribbon_MultiLine.Height = 20
        Me._TextBox.TextBox.Text = String.Empty
        _TextBox_Ribbon_MultiLine.Visible = False
        Me.ArrangeLayout(Me, New System.EventArgs)
    End Sub

    Private Sub TogglePanel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _TextBox_Icon_Expand.Click
        If _TextBox_Ribbon_MultiLine.Height < 30 Then
            OnFormLoad(Me, New System.EventArgs)
            _TextBox_Icon_Expand.Image = Resources2.ResourceBitmap69()
        Else
            Call CollapsePanel(Me, New System.EventArgs)
            _TextBox_Icon_Expand.Image = Resources2.ResourceBitmap61()
        End If
    End Sub

    Private Sub ResetView(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridModeOption.Click
        _Button_1940.Checked = True
        Me.OnThirdModeChecked(Nothing, Nothing)
        Me.ResetAndReloadData(Nothing, Nothing)
        _ComboBox_Options.Enabled = False
    End Sub

    Private Sub ShowOptionsDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModeControl.Click
        Dim vo As New ChoiceDialog3
        ChoiceDialog3.ShowDialog(Me)
        ' EndIndex is shared state read after the dialog closes; 15 returns early, which also
        ' skips the reset to 0 below.
        If AppUtilities.EndIndex = 15 Then Exit Sub
        Dim Value As Integer = CountUpDown.Value
        Select Case AppUtilities.EndIndex
            Case Else
                ' Case Else catches every remaining index, so VOStat receives the index and the
                ' spinner value.
                Call Statistics.VOStat(AppUtilities.EndIndex, Value)
        End Select
        AppUtilities.EndIndex = 0
    End Sub
End Class
