' Shows a help dialog whose message and title depend on AppUtilities.FileTypeCode, registers a
' Nevron license when it loads, and writes a registry value when it closes.
Imports Nevron
Imports Nevron.UI

NotInheritable Class LicenseForm

    Private Sub LicenseForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Sets the license on the shared Nevron manager, then locks it.
        Dim license As New Nevron.NLicense("")
        NLicenseManager.Instance.SetLicense(license)
        NLicenseManager.Instance.LockLicense = True

        MessageLabel.Text = String.Empty

        ' Codes 1 to 4 select help for the lexical, specificity, crosstable and chronological
        ' series windows.
        If AppUtilities.FileTypeCode = 1 Then 'help finestra analisi lessicale
            MessageLabel.Text = AppUtilities.helpbox_LST_01
            Me.Text = AppUtilities.helpbox_LST_02
        ElseIf AppUtilities.FileTypeCode = 2 Then 'help finestra specificità
            MessageLabel.Text = AppUtilities.helpbox_SPE_01
            Me.Text = AppUtilities.helpbox_SPE_02
        ElseIf AppUtilities.FileTypeCode = 3 Then 'help finestra crosstables
            MessageLabel.Text = AppUtilities.helpbox_CRO_01
            Me.Text = AppUtilities.helpbox_CRO_02
        ElseIf AppUtilities.FileTypeCode = 4 Then 'help finestra Chronological Series
            MessageLabel.Text = AppUtilities.helpbox_SER_01
            Me.Text = AppUtilities.helpbox_SER_02
        Else
            ' Any other code shows a generic message but reuses the lexical-analysis title.
            MessageLabel.Text = AppUtilities.Help_box_MSG1001
            Me.Text = AppUtilities.helpbox_LST_02
        End If

        CloseButton.Text = AppUtilities.Messages(1457)
    End Sub

    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click

        Me.Close()

    End Sub

    Private Sub LicenseForm_Closing(sender As Object, e As ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Runs on every close, whether from CloseButton or the window frame, storing DataValue as
        ' a string.
        My.Computer.Registry.SetValue(RegKeyName, RegValueName1, DataValue, Microsoft.Win32.RegistryValueKind.String)

    End Sub

End Class
