' Lets a user accept a licence text and continue, or load a key file that replaces the stored
' licence key. On load it sets captions by AppUtilities.FileTypeCode and AppUtilities.Messages,
' reads the registry UserName value to choose which of two control groups to show, and fills four
' code boxes from AppUtilities.BackupPath; ContinueButton_Click then swaps from the first group to
' the second. LoadButton_Click, ExitButton_Click and FullOptionRadio_CheckedChanged each ask for
' confirmation, open a file through openFileDialog and compare a checksum with a stored value. On
' a match they copy the file under the ApplicationData folder, write PasswordKey in the registry,
' delete the source file and exit the application. State passes between these handlers through
' shared AppUtilities fields such as BackupPath, ErrorMessages, IsVerbose and IsTrialMode.
Partial Friend NotInheritable Class ActivationForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to zero each time the form loads.
    ''' </summary>
    Private wc As Short
    Private CurrKey As String

    ''' <summary>
    ''' Mirrors TrialRadio_CheckedChanged: choosing the licence option turns off the register button
    ''' and turns on continue. sender.Checked is resolved by late binding, so this file relies on
    ''' Option Strict being off.
    ''' </summary>
    Private Sub LicenseRadio_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles licenseRadio.CheckedChanged
        If sender.Checked Then
            registerButton.Enabled = False
            continueButton.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Any mouse press on the radio enables continue. MouseDown is raised before the click changes
    ''' Checked.
    ''' </summary>
    Private Sub LicenseRadio_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles licenseRadio.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        continueButton.Enabled = True
    End Sub

    ''' <summary>
    ''' The clipboard gets three lines: a labelled user name, the upper-cased Messages(268) caption,
    ''' and a labelled code. The code is the four boxes joined with no separators, so "ABCDE",
    ''' "FGHIJ", "KLMNO" and "PQRST" give "ABCDEFGHIJKLMNOPQRST".
    ''' </summary>
    Private Sub CopyButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles copyButton.Click
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText("GALLEFEN user name: " & nameTextBox.Text & vbCrLf &
                UCase(AppUtilities.Messages(268)) & vbCrLf &
                "GALLEFEN licence code: " & codePartOneTextBox.Text & codePartTwoTextBox.Text & codePartThreeTextBox.Text & codePartFourTextBox.Text)
    End Sub

    ''' <summary>
    ''' The register button is enabled only while trialRadio is checked. End stops the program at
    ''' once, without raising the form's closing events.
    ''' </summary>
    Private Sub RegisterButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles registerButton.Click
        End
    End Sub

    Private Sub LoadButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles loadButton.Click
        Dim Message As String
        ' Any runtime error jumps to L0, which shows the description and falls back to the trial
        ' option with IsVerbose cleared.
        On Error GoTo L0
        ' BackupPath is read again here, and ExpectedToken is derived from it. Here the file's
        ' checksum must match ExpectedToken, whereas ExitButton_Click and
        ' FullOptionRadio_CheckedChanged compare it with BackupPath itself.
        AppUtilities.BackupPath = MachineKeyProvider.vx("SerialNumber")
        AppUtilities.ExpectedToken = MachineKeyProvider.vw(AppUtilities.BackupPath)
        Dim checksum As String

        ' FileTypeCode 1 to 4 selects English, French, German or Spanish text. The same selection
        ' is repeated for every message in this form.
        Select Case AppUtilities.FileTypeCode
            Case 1
                Message = "Please confirm if you want to change the registry key"
            Case 2
                Message = "Confirmez vous que vous voulez modifier la clé du registre ?"
            Case 3
                Message = "Bitte bestätigen Sie, dass Sie den Registrierungsschlüssel ändern möchten"
            Case 4
                Message = "Por favor confirme que quiere modificar la llave del registro"
        End Select

        ' Answering No checks the trial option, which clears IsVerbose through
        ' TrialOptionRadio_CheckedChanged once IsTrialMode is set. It then reports the abort and
        ' leaves without touching files or the registry.
        If MsgBox(Message, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            fullOptionRadio.Checked = False
            trialOptionRadio.Checked = True
            Select Case AppUtilities.FileTypeCode
                Case 1
                    MsgBox("Operation aborted, no change in registry")
                Case 2
                    MsgBox("Opération annulée, aucune modification dans le registre")
                Case 3
                    MsgBox("Vorgang abgebrochen, keine Änderung im Register")
                Case 4
                    MsgBox("Operación nula, no cambia en el registry")
            End Select
            Exit Sub
        End If

        openFileDialog.Title = "Open .th file contains a valid REGISTRY KEY "
        ' The dialog starts with the expected file name filled in. Cancelling leaves the method
        ' with nothing changed.
        openFileDialog.FileName = "GalleFen-LabApp.th"
        If openFileDialog.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If

        If Err.Number = 2 Then
            Exit Sub
        ElseIf Err.Number Then
            MsgBox("ERROR-code: " & Format(Err.Number) & " - " & Err.Description)
            Exit Sub
        End If

        ' Compares the last 18 characters of the chosen path, the length of the preset name, in
        ' upper case, so "C:\keys\" followed by that name in any case passes. Any other file falls
        ' to the final Else, which checks the trial option and clears LicenseChecked without any
        ' message.
        If UCase(Strings.Right(openFileDialog.FileName, 18)) = UCase("GalleFen-LabApp.th") Then

            Dim iniFile As New IniFile(openFileDialog.FileName)
            ' Each key defaults to "" when missing. All four values stay in
            ' AppUtilities.ErrorMessages, but only the first is used for the checksum here.
            AppUtilities.ErrorMessages(0) = iniFile.hco("Section1", "Key1", "")
            AppUtilities.ErrorMessages(1) = iniFile.hco("Section2", "Key2", "")
            AppUtilities.ErrorMessages(2) = iniFile.hco("Section3", "Key3", "")
            AppUtilities.ErrorMessages(3) = iniFile.hco("Section4", "Key4", "")
            checksum = ChecksumHelper.evn(AppUtilities.ErrorMessages(0), "<checksum-key>")

            ' Both sides are upper-cased, so the comparison ignores case.
            If UCase(checksum) = UCase(AppUtilities.ExpectedToken) Then
                ' The old .tlb file and the stored .th copy are removed before the new copy is
                ' written. FileCopy does not create folders, so a missing My_Registry folder
                ' raises an error that is handled at L0.
                Dim targetPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\GALLEFEN\GalleFen-LabApp.tlb"
                AppUtilities.DeleteFileIfExists(targetPath)
                targetPath = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\GALLEFEN\My_Registry\GalleFen-LabApp.th"
                AppUtilities.DeleteFileIfExists(targetPath)

                FileCopy(openFileDialog.FileName, System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\GALLEFEN\My_Registry\GalleFen-LabApp.th")
                AppUtilities.IsVerbose = True
                ' PasswordKey under HKEY_CURRENT_USER receives the upper-cased BackupPath that the
                ' checksum was matched against.
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\GALLEFEN\Licence", "PasswordKey", UCase(AppUtilities.BackupPath), Microsoft.Win32.RegistryValueKind.String)
                targetPath = openFileDialog.FileName
                ' Deleting the chosen file after the copy leaves the copy under ApplicationData as
                ' the only one.
                AppUtilities.DeleteFileIfExists(targetPath)
                MsgBox(AppUtilities.Messages(611) & vbCrLf & AppUtilities.Messages(1459), MsgBoxStyle.Information)
                Me.Close()
                AppUtilities.LicenseChecked = True

                ' Application.Exit ends the message loop, so a successful load ends the
                ' application rather than returning to a caller form.
                System.Windows.Forms.Application.Exit()
            Else
                ' On a mismatch, LicenseChecked is cleared, the trial option is checked and
                ' IsDebugMode is set.
                AppUtilities.LicenseChecked = False
                trialOptionRadio.Checked = True
                MsgBox("Specified file is not valid")
                AppUtilities.IsDebugMode = True
            End If
        Else
            AppUtilities.LicenseChecked = False
            trialOptionRadio.Checked = True
        End If
        Exit Sub
' Reached only through On Error. It resets the trial option and IsVerbose, the same fallback used
' for a rejected file.
L0:
        MsgBox(Err.Description)
        trialOptionRadio.Checked = True
        AppUtilities.IsVerbose = False
    End Sub

    ''' <summary>
    ''' Stops the program at once, like the register button.
    ''' </summary>
    Private Sub QuitButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles quitButton.Click
        End
    End Sub

    Private Sub BuyButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles buyButton.Click
        ' A user name is required. Because the box is filled from the registry and disabled, an
        ' empty box means no UserName value was stored.
        If nameTextBox.Text = String.Empty Then
            MsgBox(AppUtilities.Messages(583), MsgBoxStyle.Critical, "")
        Else
            Me.Hide()

            ' ReDim without Preserve discards anything AppUtilities.Labels held before. Slots 19
            ' and 20 serve as scratch space for the subject and body and are emptied again
            ' afterwards.
            ReDim AppUtilities.Labels(20)
            AppUtilities.Labels(19) = "Subject: GalleFen licence for " & nameTextBox.Text & ", licence request"
            AppUtilities.Labels(20) = "GalleFen licence code for " & nameTextBox.Text & ": " & codePartOneTextBox.Text & codePartTwoTextBox.Text & codePartThreeTextBox.Text & codePartFourTextBox.Text

            Dim vTo As String = "support@licensing.example"
            Try
                ' OpenLink returns False only when starting the mail handler throws. The Try block
                ' shows any other exception in full.
                If Not OpenLink(vTo, AppUtilities.Labels(19), AppUtilities.Labels(20)) Then
                    MsgBox("The e-mail client could not be started.")
                End If
            Catch ex As Exception
                MessageBox.Show(ex.ToString)
            End Try

            AppUtilities.Labels(19) = String.Empty
            AppUtilities.Labels(20) = String.Empty
            ' IsDebugMode is set whether or not the mail client opened, and then the form closes.
            AppUtilities.IsDebugMode = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Builds a mailto URI and hands it to Process.Start, which opens the system's default mail
    ''' handler. For "a@b", "S" and "B" the result is "mailto:a@b?subject=S&amp;body=B"; with no
    ''' subject it is "mailto:a@b?body=B". Subject and body are appended as they are.
    ''' </summary>
    Public Function OpenLink(ByVal destination As String, ByVal subject As String, ByVal body As String) As Boolean
        ' apre il programma client del sistema per la posta elettronica
        ' e pre compila i campi :

        ' destination destinatario del messaggio (il support by default)
        ' subject oggetto del messaggio 
        ' body testo del messaggio

        Dim res As Boolean = True ' porto a TRUE per assumere
        ' condizione ottimale

        If LCase(Strings.Left(destination, 7)) <> "mailto:" Then destination = "mailto:" & destination
        ' An empty subject adds nothing, so the query string may start with body instead.
        If subject <> "" Then destination = destination & "?subject=" & subject
        If body <> "" Then
            ' A "?" opens the query string only if no subject was added; otherwise "&" joins body
            ' to the subject.
            destination = destination & IIf(subject = "", "?", "&")
            destination = destination & "body=" & body
        End If
        Try
            System.Diagnostics.Process.Start(destination)

        Catch
            ' Any failure to start the handler becomes False instead of an exception.
            res = False
        End Try

        Return res

    End Function

    Private Sub ActivationForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Captions come from AppUtilities.Messages by fixed index, so the message table must be
        ' loaded before this form is shown.
        Me.Text = AppUtilities.Messages(1108)
        licenseRadio.Text = AppUtilities.Messages(159)
        quitButton.Text = AppUtilities.Messages(174)
        toolTip.SetToolTip(quitButton, AppUtilities.Messages(175))
        continueButton.Text = AppUtilities.Messages(225)
        codeLabel.Text = "If you press the NO button, the prompt will be displayed you next  time you launch GALLEFEN"
        trialLabel.Text = AppUtilities.Messages(268)
        nameLabel.Text = AppUtilities.Messages(321)
        registerButton.Text = AppUtilities.Messages(465)
        buyButton.Text = AppUtilities.Messages(591)
        promptNoteLabel.Text = AppUtilities.Messages(653)
        toolTip.SetToolTip(buyButton, AppUtilities.Messages(817))
        trialRadio.Text = AppUtilities.Messages(872)

        '25_01_2017
        Dim pathFile As String = Application.StartupPath & "\EN_txt\for develop\change_licence_key.rtf"
        ' If the licence text file is missing, a warning is shown and Close is called. Close does
        ' not leave this method, so the rest of Load still runs.
        If System.IO.File.Exists(pathFile) Then
            licenseTextBox.LoadFile(pathFile)
        Else
            MessageBox.Show("TEXT not available.", "WARNING", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End If

        ' FileTypeCode selects the language for the option and button captions. A value outside 1
        ' to 4 leaves the designer captions in place.
        Select Case AppUtilities.FileTypeCode
            Case 1
                trialOptionRadio.Text = "Note: ""familiar"" level"
                fullOptionRadio.Text = "Note: ""compact"" setting"
                copyButton.Text = "Change password"
                loadButton.Text = "Note: ""familiar"" level"
                exitButton.Text = "Note: ""compact"" setting"
            Case 2
                trialOptionRadio.Text = "Note: ""familiar"" setting"
                fullOptionRadio.Text = "Note: niveau ""compact"""
                copyButton.Text = "Changer le mot de passe"
                loadButton.Text = "Note: ""familiar"" setting"
                exitButton.Text = "Note: niveau ""compact"""
            Case 3
                trialOptionRadio.Text = "Note: ""familie"""
                fullOptionRadio.Text = "Note: ""compacte"""
                copyButton.Text = "Ändern Sie das Passwort "
                loadButton.Text = "Note: ""familie"""
                exitButton.Text = "Note: ""compacte"""
            Case 4
                trialOptionRadio.Text = "Note: Nivel ""familiar"""
                fullOptionRadio.Text = "Note: Nivel ""compacto"""
                copyButton.Text = "Cambiar la clave"
                loadButton.Text = "Note: Nivel ""familiar"""
                exitButton.Text = "Note: Nivel ""compacto"""
        End Select

        Select Case AppUtilities.FileTypeCode
            Case 1
                infoLabel.Text = "A password is required to start GALLEFEN; this password is expressly linked to our " & UCase("Scientific Advising Contract") & " for GALLEFEN Academic or Commercial " & "licence/s. If you want to change the password, please use a .th file containing a new registry key previously created in our laboratory"
            Case 2
                infoLabel.Text = "GALLEFEN requires the use of a mot de passe, valable uniquement pour les licences Academic ou Commercial de GALLEFEN, qui doivent être accompagnées d'un " & UCase("Contract d'Etudes") & " . Si vous voulez changer le mot de passe, veuillez utiliser un .th fichier créé dans notre laboratoire contenant une nouvelle clé de registre"
            Case 3
                infoLabel.Text = UCase("GALLEFEN") & " erfordert die Verwendung eines Passwortes, gültig nure für Academic oder fur Commercial Lizenzen der GALLEFEN, geliefert im Rahmen eines Vertrages über Wissenschaftliche Beratung. Zur Veränderung Ihres Passworts verwenden Sie bitte ein von unserem Labor erstelltes .th Datei, die einen neuen Registrierungsschlüssel enthalten wird, oder die " & UCase("Bausteine") & " wiederherstellen."
            Case 4
                infoLabel.Text = "GALLEFEN requiere el uso de una clave, válido solo para las licencia académicas o comerciales de GALLEFEN, que estará suministrado en el contexto de un " & UCase("Contrato de Consulta Cientifica") & "Para cambiar la clave, por favor use un  .th archivo creado en nuestro laboratorio conteniendo una nueva llave del registro."
        End Select

        Dim Val_Old_Password_in_file As String

        wc = 0

        ' Registry.GetValue returns Nothing when the key or value is absent. VB string comparison
        ' treats Nothing as "", so a missing UserName and an empty one both take the Else branch.
        Val_Old_Password_in_file = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\GALLEFEN\Licence", "UserName", Nothing))

        ' When a user name is stored, only the licence-text group is shown, and the key-loading
        ' group is reached later through ContinueButton_Click.
        If Val_Old_Password_in_file <> String.Empty Then
            promptNoteLabel.Visible = True
            nameLabel.Visible = True
            licenseTextBox.Visible = True
            licenseRadio.Visible = True
            trialRadio.Visible = True
            continueButton.Visible = True

            loadButton.Visible = False
            exitButton.Visible = False
            quitButton.Visible = False
            buyButton.Visible = False
            copyButton.Visible = False
            infoLabel.Visible = False
            trialLabel.Visible = False
            codeLabel.Visible = False
            fileLabel.Visible = False
            codePartOneTextBox.Visible = False
            codePartTwoTextBox.Visible = False
            codePartThreeTextBox.Visible = False
            codePartFourTextBox.Visible = False
            nameTextBox.Visible = False
        Else
            promptNoteLabel.Visible = False
            nameLabel.Visible = False
            licenseTextBox.Visible = False
            licenseRadio.Visible = False
            trialRadio.Visible = False
            continueButton.Visible = False

            loadButton.Visible = True
            exitButton.Visible = True
            quitButton.Visible = True
            buyButton.Visible = True
            copyButton.Visible = True
            infoLabel.Visible = True
            trialLabel.Visible = True
            codeLabel.Visible = True
            fileLabel.Visible = True
            codePartOneTextBox.Visible = True
            codePartTwoTextBox.Visible = True
            codePartThreeTextBox.Visible = True
            codePartFourTextBox.Visible = True
            nameTextBox.Visible = True

            registerButton.Enabled = False
            registerButton.Visible = False

        End If

        Val_Old_Password_in_file = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\GALLEFEN\Licence", "UserName", Nothing))

        ' Trim turns Nothing into "". The box is disabled so the name can only come from the
        ' registry.
        nameTextBox.Text = Trim(Val_Old_Password_in_file)
        nameTextBox.Enabled = False
        ' The licence code is shown as four groups of five characters. For a 20-character
        ' BackupPath, the groups are characters 1-5, 6-10, 11-15 and 16-20. If the value is
        ' shorter, the Mid$ parts come back short or empty, and Right may repeat characters
        ' already shown. The key is read here as LoadButton_Click reads it: only the licence check
        ' at the start sets it otherwise, and it does not run without a licence file.
        AppUtilities.BackupPath = MachineKeyProvider.vx("SerialNumber")
        Dim Ds1 = Strings.Left(AppUtilities.BackupPath, 5)
        codePartOneTextBox.Text = Ds1

        Dim Ds2 = Microsoft.VisualBasic.Mid$(AppUtilities.BackupPath, 6, 5)
        codePartTwoTextBox.Text = Ds2

        Dim Ds3 = Microsoft.VisualBasic.Mid$(AppUtilities.BackupPath, 11, 5)
        codePartThreeTextBox.Text = Ds3

        Dim Ds4 = Strings.Right(AppUtilities.BackupPath, 5)
        codePartFourTextBox.Text = Ds4

        ' FormScaler.FitToScreen takes height first, then width.
        Dim PrimaryScreenWidth As Int32 = Screen.PrimaryScreen.Bounds.Width ' laptop= 1280X800 ; desktop pc26" wide =1920x1080
        Dim PrimaryScreenHeight As Int32 = Screen.PrimaryScreen.Bounds.Height ' laptop= 1280X800 ; desktop pc26" wide =1920x1080

        Dim formResizer As New FormScaler
        formResizer.FitToScreen(Me, PrimaryScreenHeight, PrimaryScreenWidth)

        ' Until this flag is set, both trial radio handlers return at once. Setting it last
        ' enables them only after the captions and visibility are in place.
        AppUtilities.IsTrialMode = True

    End Sub

    Private Sub ContinueButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles continueButton.Click
        ' Continuing with the trial radio selected ends the program at once.
        If trialRadio.Checked Then
            End
        End If

        ' Applies the same visibility as the empty-name branch of Load, swapping the licence-text
        ' group for the key-loading group.
        registerButton.Enabled = False
        registerButton.Visible = False
        promptNoteLabel.Visible = False
        nameLabel.Visible = False
        licenseTextBox.Visible = False
        licenseRadio.Visible = False
        trialRadio.Visible = False
        continueButton.Visible = False

        loadButton.Visible = True
        exitButton.Visible = True
        quitButton.Visible = True
        buyButton.Visible = True
        copyButton.Visible = True
        infoLabel.Visible = True
        trialLabel.Visible = True
        codeLabel.Visible = True
        fileLabel.Visible = True
        codePartOneTextBox.Visible = True
        codePartTwoTextBox.Visible = True
        codePartThreeTextBox.Visible = True
        codePartFourTextBox.Visible = True
        nameTextBox.Visible = True
    End Sub

    ''' <summary>
    ''' Runs on every change of Checked but acts only when the radio becomes checked. Unchecking it
    ''' in code from the other handlers does nothing here.
    ''' </summary>
    Private Sub FullOptionRadio_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles fullOptionRadio.CheckedChanged
        Dim Message As String
        If sender.Checked Then
            On Error GoTo L0
            If Not fullOptionRadio.Checked Then
                AppUtilities.IsVerbose = False
                Exit Sub
            End If
            Dim checksum As String

            Select Case AppUtilities.FileTypeCode
                Case 1
                    Message = "Please confirm if you want to change the registry key"
                Case 2
                    Message = "Confirmez vous que vous voulez modifier la clé du registre ?"
                Case 3
                    Message = "Bitte bestätigen Sie, dass Sie den Registrierungsschlüssel ändern möchten"
                Case 4
                    Message = "Por favor confirme que quiere modificar la llave del registro"
            End Select

            If MsgBox(Message, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                fullOptionRadio.Checked = False
                trialOptionRadio.Checked = True
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        MsgBox("Operation aborted, no change in registry")
                    Case 2
                        MsgBox("Opération annulée, aucune modification dans le registre")
                    Case 3
                        MsgBox("Vorgang abgebrochen, keine Änderung im Register")
                    Case 4
                        MsgBox("Operación nula, no cambia en el registry")
                End Select
                Exit Sub
            End If

            openFileDialog.Title = "Open .th file contains a valid REGISTRY KEY "
            openFileDialog.ShowDialog()

            If Err.Number = 2 Then
                Exit Sub
            ElseIf Err.Number Then
                MsgBox("ERROR-code: " & Format(Err.Number) & " - " & Err.Description)
                Exit Sub
            End If

            ' Accepts a path whose last 15 characters match "Accessories.txt" in any case. Any
            ' other file checks the trial option and clears IsVerbose.
            If UCase(Strings.Right(openFileDialog.FileName, 15)) = UCase("Accessories.txt") Then
                Dim iniFile As New IniFile(openFileDialog.FileName)
                ' The checksum uses ErrorMessages(0) as AppUtilities already holds it and is
                ' compared with BackupPath as it was last set, for example by ActivationForm_Load.
                checksum = ChecksumHelper.evn(AppUtilities.ErrorMessages(0), "<checksum-key>")

                If UCase(checksum) = UCase(AppUtilities.BackupPath) Then
                    Dim targetPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\GALLEFEN\GalleFen-LabApp.tlb"
                    AppUtilities.DeleteFileIfExists(targetPath)
                    ' The accepted file is copied to the .tlb path under ApplicationData, not to
                    ' the My_Registry folder used by LoadButton_Click.
                    FileCopy(openFileDialog.FileName, System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\GALLEFEN\GalleFen-LabApp.tlb")
                    AppUtilities.IsVerbose = True
                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\GALLEFEN\Licence", "PasswordKey", UCase(AppUtilities.BackupPath), Microsoft.Win32.RegistryValueKind.String)
                    targetPath = openFileDialog.FileName
                    AppUtilities.DeleteFileIfExists(targetPath)
                    ' FinishActivation completes the activation, because IsVerbose was set to True
                    ' just before the call.
                    FinishActivation()
                Else
                    AppUtilities.IsVerbose = False
                    trialOptionRadio.Checked = True
                    MsgBox("Specified file is not valid")
                    AppUtilities.IsDebugMode = True
                End If
            Else
                AppUtilities.IsVerbose = False
                trialOptionRadio.Checked = True
            End If
            Exit Sub
L0:
            MsgBox(Err.Description)
            trialOptionRadio.Checked = True
            AppUtilities.IsVerbose = False
        End If
    End Sub

    ''' <summary>
    ''' currentKey is never assigned, so it is Nothing, and the If branch is empty. The completion
    ''' in Else runs whenever IsVerbose is True, or when BackupPath is empty, since Nothing equals
    ''' "". Both callers set IsVerbose to True just before, so after a checksum match this always
    ''' shows the success message, sets IsEncrypted and exits the application.
    ''' </summary>
    Private Sub FinishActivation()
        Dim currentKey As String
        If currentKey <> AppUtilities.BackupPath And Not AppUtilities.IsVerbose Then
        Else
            AppUtilities.IsEncrypted = True
            MsgBox(AppUtilities.Messages(611) & vbCrLf & AppUtilities.Messages(1459), MsgBoxStyle.Information)
            Me.Close()
            System.Windows.Forms.Application.Exit()
        End If
    End Sub

    Private Sub TrialOptionRadio_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles trialOptionRadio.CheckedChanged
        ' Ignores events raised before ActivationForm_Load has finished.
        If Not AppUtilities.IsTrialMode Then
            Exit Sub
        End If

        ' Checking the trial option, whether by the user or by the failure paths, clears
        ' IsVerbose.
        If sender.Checked Then
            AppUtilities.IsVerbose = False
        End If

    End Sub

    ''' <summary>
    ''' Reverse of LicenseRadio_CheckedChanged: the trial choice enables the register button, which
    ''' ends the program, and disables continue.
    ''' </summary>
    Private Sub TrialRadio_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles trialRadio.CheckedChanged
        If Not AppUtilities.IsTrialMode Then
            Exit Sub
        End If

        If sender.Checked Then
            registerButton.Enabled = True
            continueButton.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Enables continue on any mouse press, so ContinueButton_Click can run and end the program
    ''' when trialRadio is checked.
    ''' </summary>
    Private Sub TrialRadio_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles trialRadio.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000

        continueButton.Enabled = True
    End Sub

    ''' <summary>
    ''' Filters typed keys to backspace, digits and letters. Codes 8 and 48 to 57 pass, anything
    ''' else below 65 is rejected, and 65 to 90 pass. Codes 97 to 122 lose 32 and become upper case,
    ''' so "b" (98) becomes "B" (66); higher codes are rejected. Text set in code, as in
    ''' ActivationForm_Load, is not filtered.
    ''' </summary>
    Private Sub CodePartTwoTextBox_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles codePartTwoTextBox.KeyPress
        Dim KeyAscii As Short = AscW(eventArgs.KeyChar)
        If KeyAscii = 8 Then
            GoTo EventExitSub
        ElseIf KeyAscii > 47 And KeyAscii < 58 Then
            GoTo EventExitSub
        ElseIf KeyAscii < Asc("A") Then
            KeyAscii = 0
        Else
            If KeyAscii > Asc("@") And KeyAscii < Asc("[") Then ' Uppercase A-Z
                GoTo EventExitSub
            ElseIf KeyAscii > Asc("`") And KeyAscii < Asc("{") Then  ' Lowercase A-z
                KeyAscii = KeyAscii - 32
            Else
                KeyAscii = 0
            End If
        End If
' The possibly upper-cased character is written back. A rejected key becomes character 0, and
' Handled set to True stops the box from inserting it.
EventExitSub:
        eventArgs.KeyChar = ChrW(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Same key filter as CodePartTwoTextBox_KeyPress, applied to the first code box.
    ''' </summary>
    Private Sub CodePartOneTextBox_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles codePartOneTextBox.KeyPress
        Dim KeyAscii As Short = AscW(eventArgs.KeyChar)
        If KeyAscii = 8 Then
            GoTo EventExitSub
        ElseIf KeyAscii > 47 And KeyAscii < 58 Then
            GoTo EventExitSub
        ElseIf KeyAscii < Asc("A") Then
            KeyAscii = 0
        Else
            If KeyAscii > Asc("@") And KeyAscii < Asc("[") Then ' Uppercase A-Z
                GoTo EventExitSub
            ElseIf KeyAscii > Asc("`") And KeyAscii < Asc("{") Then  ' Lowercase A-z
                KeyAscii = KeyAscii - 32
            Else
                KeyAscii = 0
            End If
        End If
EventExitSub:
        eventArgs.KeyChar = ChrW(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Same key filter as CodePartTwoTextBox_KeyPress, applied to the third code box.
    ''' </summary>
    Private Sub CodePartThreeTextBox_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles codePartThreeTextBox.KeyPress
        Dim KeyAscii As Short = AscW(eventArgs.KeyChar)
        If KeyAscii = 8 Then
            GoTo EventExitSub
        ElseIf KeyAscii > 47 And KeyAscii < 58 Then
            GoTo EventExitSub
        ElseIf KeyAscii < Asc("A") Then
            KeyAscii = 0
        Else
            If KeyAscii > Asc("@") And KeyAscii < Asc("[") Then ' Uppercase A-Z
                GoTo EventExitSub
            ElseIf KeyAscii > Asc("`") And KeyAscii < Asc("{") Then  ' Lowercase A-z
                KeyAscii = KeyAscii - 32
            Else
                KeyAscii = 0
            End If
        End If
EventExitSub:
        eventArgs.KeyChar = ChrW(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Same key filter as CodePartTwoTextBox_KeyPress, applied to the fourth code box.
    ''' </summary>
    Private Sub CodePartFourTextBox_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles codePartFourTextBox.KeyPress
        Dim KeyAscii As Short = AscW(eventArgs.KeyChar)
        If KeyAscii = 8 Then
            GoTo EventExitSub
        ElseIf KeyAscii > 47 And KeyAscii < 58 Then
            GoTo EventExitSub
        ElseIf KeyAscii < Asc("A") Then
            KeyAscii = 0
        Else
            If KeyAscii > Asc("@") And KeyAscii < Asc("[") Then ' Uppercase A-Z
                GoTo EventExitSub
            ElseIf KeyAscii > Asc("`") And KeyAscii < Asc("{") Then  ' Lowercase A-z
                KeyAscii = KeyAscii - 32
            Else
                KeyAscii = 0
            End If
        End If
EventExitSub:
        eventArgs.KeyChar = ChrW(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Follows LoadButton_Click except that it accepts an "Accessories.txt" file, does not read
    ''' BackupPath again, compares the checksum with BackupPath rather than ExpectedToken, copies
    ''' the file to the .tlb path, and ends through FinishActivation.
    ''' </summary>
    Private Sub ExitButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles exitButton.Click
        Dim Message As String
        On Error GoTo L0
        Dim checksum As String

        Select Case AppUtilities.FileTypeCode
            Case 1
                Message = "Please confirm if you want to change the registry key"
            Case 2
                Message = "Confirmez vous que vous voulez modifier la clé du registre ?"
            Case 3
                Message = "Bitte bestätigen Sie, dass Sie den Registrierungsschlüssel ändern möchten"
            Case 4
                Message = "Por favor confirme que quiere modificar la llave del registro"
        End Select

        If MsgBox(Message, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            fullOptionRadio.Checked = False
            trialOptionRadio.Checked = True
            Select Case AppUtilities.FileTypeCode
                Case 1
                    MsgBox("Operation aborted, no change in registry")
                Case 2
                    MsgBox("Opération annulée, aucune modification dans le registre")
                Case 3
                    MsgBox("Vorgang abgebrochen, keine Änderung im Register")
                Case 4
                    MsgBox("Operación nula, no cambia en el registry")
            End Select
            Exit Sub
        End If

        openFileDialog.Title = "Open .th file contains a valid REGISTRY KEY "
        If openFileDialog.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If

        If Err.Number = 2 Then
            Exit Sub
        ElseIf Err.Number Then
            MsgBox("ERROR-code: " & Format(Err.Number) & " - " & Err.Description)
            Exit Sub
        End If

        ' Only the last 15 characters of the path are compared, in upper case. Any other file
        ' checks the trial option with no message.
        If UCase(Strings.Right(openFileDialog.FileName, 15)) = UCase("Accessories.txt") Then

            Dim iniFile As New IniFile(openFileDialog.FileName)
            AppUtilities.ErrorMessages(0) = iniFile.hco("Section1", "Key1", "")
            AppUtilities.ErrorMessages(1) = iniFile.hco("Section2", "Key2", "")
            AppUtilities.ErrorMessages(2) = iniFile.hco("Section3", "Key3", "")
            AppUtilities.ErrorMessages(3) = iniFile.hco("Section4", "Key4", "")
            checksum = ChecksumHelper.evn(AppUtilities.ErrorMessages(0), "<checksum-key>")

            ' BackupPath here is the value ActivationForm_Load set when filling the code boxes,
            ' unless another handler has changed it since.
            If UCase(checksum) = UCase(AppUtilities.BackupPath) Then
                Dim targetPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\GALLEFEN\GalleFen-LabApp.tlb"
                AppUtilities.DeleteFileIfExists(targetPath)
                ' The stored .th copy in My_Registry is deleted even though the new file goes only
                ' to the .tlb path.
                targetPath = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\GALLEFEN\My_Registry\GalleFen-LabApp.th"
                AppUtilities.DeleteFileIfExists(targetPath)

                FileCopy(openFileDialog.FileName, System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\GALLEFEN\GalleFen-LabApp.tlb")
                AppUtilities.IsVerbose = True
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\GALLEFEN\Licence", "PasswordKey", UCase(AppUtilities.BackupPath), Microsoft.Win32.RegistryValueKind.String)

                targetPath = openFileDialog.FileName
                AppUtilities.DeleteFileIfExists(targetPath)
                ' IsVerbose was set to True above, so FinishActivation always takes its completion
                ' branch here.
                FinishActivation()
            Else
                AppUtilities.IsVerbose = False
                trialOptionRadio.Checked = True
                MsgBox("Specified file is not valid")
                AppUtilities.IsDebugMode = True
            End If
        Else
            AppUtilities.IsVerbose = False
            trialOptionRadio.Checked = True
        End If
        Exit Sub
L0:
        MsgBox(Err.Description)
        trialOptionRadio.Checked = True
        AppUtilities.IsVerbose = False
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only if it is attached to an event elsewhere. It then
    ''' stops the program with End.
    ''' </summary>
    Private Sub Terminate_Click(ByVal sender As Object, ByVal e As EventArgs)
        End
    End Sub
End Class
