' Asks the user at startup how to open or close the lab, records the answer in the shared
' AppUtilities.FileTypeCode, and closes. On load it sets the caption from the installed UI culture
' and clears the radio buttons. Choosing a button stores a code from 1 to 4 and closes the form.
' Closing with a code below 1 ends the application.
Imports System.Globalization

Friend Class LanguageSelectionForm
    <System.Diagnostics.DebuggerNonUserCode()> _
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub
    Private Sub fs_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = My.Forms.MainForm.Icon
        Me.Text = "knowledge_navigation"

        ' Imposta il testo dell'etichetta in base alla lingua
        Dim Lang As String
        Dim ctl As Control
        Dim MyCultureInfo As CultureInfo = System.Globalization.CultureInfo.InstalledUICulture
        ' Only the two-letter language prefix is compared, e.g. "de-CH" gives "de", then
        ' upper-cased to "DE".
        Lang = UCase(Microsoft.VisualBasic.Left(String.Format(MyCultureInfo.Name), 2))
        If Lang = "IT" Then
            CaptionLabel.Text = "Apri Gallefen e knowledge navigation lab"
        ElseIf Lang = "DE" Then
            CaptionLabel.Text = "Öffnen Sie Gallefen und das knowledge navigation lab"
        ElseIf Lang = "FR" Then
            CaptionLabel.Text = "Ouvrez Gallefen et le laboratoire de navigation de connaissances"
        ElseIf Lang = "ES" Then
            CaptionLabel.Text = "Abra Gallefen y el laboratorio de navegación del conocimiento"
        Else
            ' Any unmatched language, English included, gets the same Italian caption as "IT".
            CaptionLabel.Text = "Apri Gallefen e knowledge navigation lab"
        End If

        ' Elimina il select degli RadioButton
        For Each ctl In Controls
            If TypeOf ctl Is RadioButton Then
                Dim rb As RadioButton = TryCast(ctl, RadioButton)
                rb.Checked = False
            End If
        Next
    End Sub
    Private Sub fs_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Termina l'applicazione se non è stata fatta alcuna scelta
        If AppUtilities.FileTypeCode < 1 Then
            End
        End If
    End Sub
    Private Sub rbOpenNewNeverSave_CheckedChanged(sender As Object, e As EventArgs) Handles rbOpenNewNeverSave.CheckedChanged
        AppUtilities.FileTypeCode = 3
        Me.Close()
    End Sub
    Private Sub rbOpenNewLabAlwaysSave_CheckedChanged(sender As Object, e As EventArgs) Handles rbOpenNewLabAlwaysSave.CheckedChanged
        AppUtilities.FileTypeCode = 4
        Me.Close()
    End Sub
    Private Sub rbCloseAlwaysSave_CheckedChanged(sender As Object, e As EventArgs) Handles rbCloseAlwaysSave.CheckedChanged
        AppUtilities.FileTypeCode = 2
        Me.Close()
    End Sub
    Private Sub rbCloseNeverSave_CheckedChanged(sender As Object, e As EventArgs) Handles rbCloseNeverSave.CheckedChanged
        AppUtilities.FileTypeCode = 1
        Me.Close()
    End Sub
End Class
