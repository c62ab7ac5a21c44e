' Collects a project name, a target folder and a language or group option, checks them, builds the
' project folder and its text file, and passes the result to the rest of the program through
' shared AppUtilities values. The constructor localizes the captions and fills the group combo,
' and the Load handler then sets the default folder and a caption chosen by
' AppUtilities.FileTypeCode. While the user types, TextChanged flags invalid characters and strips
' leading spaces, and the radio handlers enable the combo only for RadioButton4. Button2_Click
' runs the checks in a fixed order and, on success, sets LastErrorCode to 999 before closing the
' form.
Imports System.Text
Imports Nevron.UI.WinForm.Controls

Public NotInheritable Class SaveDialog
    ''' <summary>
    ''' Holds the entries for OptionCombo. It is sized to 41 slots, and the constructor fills and
    ''' lists indexes 0 through 38.
    ''' </summary>
    Dim vardialog03 As String()

    Private file_father As MainForm3

    Public Sub New(form_father_file As MainForm3)
        file_father = form_father_file

        ' Chiamata richiesta da progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Dim lic As New Nevron.NLicense("YOUR-NEVRON-LICENSE-KEY")
        ' The Load handler repeats this same license setup.
        Nevron.NLicenseManager.Instance.SetLicense(lic)
        Nevron.NLicenseManager.Instance.LockLicense = True


        ' Each caption comes from the resource lookup in GetLocalizedText, and its second argument
        ' is shown only if that lookup throws.
        Me.Label5.Text = GetLocalizedText(bih.ieh, bih.igs)
        Me.lbl_group.Text = GetLocalizedText(bih.igp, bih.inn)
        Me.Label2.Text = GetLocalizedText(bih.ifp, bih.ifq)
        Me.Text = GetLocalizedText(bih.igz, bih.iha)
        Me.GroupBox2.Text = GetLocalizedText(bih.ihx, bih.inn)
        Me.Button1.Text = GetLocalizedText(bih.ijh, bih.iij)
        Me.Button2.Text = GetLocalizedText(bih.iks, bih.ikh)
        Me.RadioButton1.Text = GetLocalizedText(bih.ila, bih.ikr)
        Me.RadioButton5.Text = GetLocalizedText(bih.imd, bih.iid)
        Me.RadioButton6.Text = GetLocalizedText(bih.ime, bih.imy)
        Me.RadioButton7.Text = GetLocalizedText(bih.inq, bih.ing)
        Me.RadioButton8.Text = GetLocalizedText(bih.ioq, bih.inv)
        Me.RadioButton9.Text = GetLocalizedText(bih.iqx, bih.iql)

        ' Index 0 becomes the selected default entry. Button2_Click compares OptionCombo.Text with
        ' bih.hui, the value stored here, to detect that no group was picked.
        ReDim vardialog03(40)
        vardialog03(0) = bih.hui
        vardialog03(1) = bih.hos
        vardialog03(2) = bih.hoy
        vardialog03(3) = bih.hpf
        vardialog03(4) = bih.hpm
        vardialog03(5) = bih.hpn
        ' Entries 6 and 20 hold bih.nil and bih.nim. Button2_Click checks for these two profiles
        ' before it asks to keep the text found by FindLongToken2.
        vardialog03(6) = bih.nil
        vardialog03(7) = bih.opo
        vardialog03(8) = bih.hpq
        vardialog03(9) = bih.hpr
        vardialog03(10) = bih.oqk
        vardialog03(11) = bih.hpw
        vardialog03(12) = bih.hqm
        vardialog03(13) = bih.hqn
        vardialog03(14) = bih.hpx
        vardialog03(15) = bih.hqp
        vardialog03(16) = bih.hpz
        vardialog03(17) = bih.hqa
        vardialog03(18) = bih.hqc
        vardialog03(19) = bih.hqo
        vardialog03(20) = bih.nim
        vardialog03(21) = bih.hqq
        vardialog03(22) = bih.hot
        vardialog03(23) = bih.hqt
        vardialog03(24) = bih.hpj
        vardialog03(25) = bih.hqe
        vardialog03(26) = bih.nin
        vardialog03(27) = bih.hqi
        vardialog03(28) = bih.hqy
        vardialog03(29) = bih.huw
        vardialog03(30) = bih.hrc
        vardialog03(31) = bih.hrf
        vardialog03(32) = bih.hrg
        vardialog03(33) = bih.nij
        vardialog03(34) = bih.hrk
        vardialog03(35) = bih.hry
        vardialog03(36) = bih.hse
        vardialog03(37) = bih.hpb
        vardialog03(38) = bih.hsg
        ' Adds one NListBoxItem per entry, 39 in total, so combo index n shows vardialog03(n).
        For idind As Integer = 0 To 38
            Dim listBoxItem001 As New NListBoxItem()
            listBoxItem001.Text = vardialog03(idind).ToString()
            Me.OptionCombo.Items.Add(listBoxItem001)
        Next
        ' Setting the index while the combo may still be disabled raises no visible change,
        ' because OptionCombo_SelectedIndexChanged returns early for a disabled combo.
        Me.OptionCombo.SelectedIndex = 0
        Me.RadioButton4.Text = GetLocalizedText(bih.hsr, bih.hss)

    End Sub


    ''' <summary>
    ''' ShowWindowAsync posts the new show state to the target window and returns without waiting
    ''' for that window to process it.
    ''' </summary>
    Private Declare Function ShowWindowAsync Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal nCmdShow As Integer) As Boolean
    Public Declare Function FindWindow Lib "user32.dll" (ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr

    ''' <summary>
    ''' Looks up a top-level window by its title, bih.hps, and shows it maximized. Returns True when
    ''' a window was found. If none is found it sets LastErrorCode to 998 and returns False, and any
    ''' exception also gives False.
    ''' </summary>
    Private Shared Function ActivateExistingWindow() As Boolean
        Dim activated As Boolean
        Try
            Dim windowHandle As IntPtr = FindWindow(Nothing, bih.hps)
            If Not windowHandle.Equals(IntPtr.Zero) Then
                ' 3 is the Win32 SW_SHOWMAXIMIZED show command.
                ShowWindowAsync(windowHandle, 3)
                activated = True
            Else
                AppUtilities.LastErrorCode = 998
            End If

        Catch ex As Exception
            activated = False
        End Try
        Return activated
    End Function


    ''' <summary>
    ''' The radio buttons are tested in a fixed order and the first checked one decides the result.
    ''' The group option yields bih.hsx only when a combo entry other than index 0 is selected. An
    ''' empty result means no language was chosen, and Button2_Click then refuses to create the
    ''' project.
    ''' </summary>
    Private Function GetSelectedLanguage() As String
        Dim optionstring As String
        If Me.RadioButton1.Checked = True Then
            optionstring = bih.hoi
        ElseIf Me.RadioButton5.Checked = True Then
            optionstring = bih.hoj 'ENG
        ElseIf Me.RadioButton6.Checked = True Then
            optionstring = bih.hsa 'FRA
        ElseIf Me.RadioButton7.Checked = True Then
            optionstring = bih.hsb 'POR
        ElseIf Me.RadioButton8.Checked = True Then
            optionstring = bih.hsc 'RUS
        ElseIf Me.RadioButton9.Checked = True Then
            optionstring = bih.hsd 'GRC
        ElseIf Me.RadioButton4.Checked = True Then   'GROUP 
            If OptionCombo.SelectedIndex = 0 Then
                optionstring = String.Empty
            Else
                optionstring = bih.hsx
            End If
        Else
            optionstring = String.Empty
        End If
        Return optionstring
    End Function


    ''' <summary>
    ''' Checks run in this order: first character, invalid characters, length, existing name,
    ''' existing folder, language and profile, found text, final name validation. Each failure shows
    ''' a message and leaves the form open, so nothing on disk is created before the folder step.
    ''' The caller learns of success only through LastErrorCode = 999 and the AppUtilities values
    ''' set at the end.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.TextBox_projectName.Text = Trim(Me.TextBox_projectName.Text)
        Dim firstCharacter As String = Microsoft.VisualBasic.Left(Me.TextBox_projectName.Text, 1)
        ' AppUtilities.IsConnected serves here as the output flag of TryParseByte. A True result
        ' rejects the name on its first character alone.
        AppUtilities.TryParseByte(firstCharacter, AppUtilities.IsConnected)
        If AppUtilities.IsConnected = True Then
            MsgBox(bih.ncd)
            Exit Sub
        End If

        ' PendingText is seeded with bih.flw before DetectDelimiter fills it. When the flag comes
        ' back True, PendingText is shown uppercased as the offending text.
        AppUtilities.PendingText = bih.flw
        Dim project_pre_correction As String = Me.TextBox_projectName.Text.Trim
        AppUtilities.DetectDelimiter(project_pre_correction, AppUtilities.PendingText, AppUtilities.IsConnected)
        Dim str_uc As String = Nothing
        If AppUtilities.IsConnected = True Then 'Non accetto il nome
            str_uc = UCase(AppUtilities.PendingText)
            MsgBox(bih.nqt + str_uc)
            Exit Sub
        End If
        ' Lengths are counted after trimming, so the accepted range is 3 to 25 characters. For
        ' example, "ab" (2) and a 26-character name are both rejected.
        If Len(Me.TextBox_projectName.Text.Trim) > 25 Then
            MsgBox(bih.ncv)
            Exit Sub
        End If
        If Len(Me.TextBox_projectName.Text.Trim) < 3 Then
            MsgBox(bih.npt)
            Exit Sub
        End If

        'project exist 
        Dim projectexist As Boolean = AppUtilities.FileExistsInDatabase(Me.TextBox_projectName.Text)
        If projectexist = True Then

            Me.TextBox_projectName.ForeColor = Color.Red
            Me.Label5.Text = bih.hst
            Me.Label5.Visible = True
            MsgBox(bih.hqz + UCase(Me.TextBox_projectName.Text) + bih.hte)
            Exit Sub
        End If
        ' A name whose uppercase form equals bih.nnb is refused with the same red text and message
        ' as a name already in the database.
        If Me.TextBox_projectName.Text.ToUpper = bih.nnb Then
            Me.TextBox_projectName.ForeColor = Color.Red
            Me.Label5.Text = bih.hst
            Me.Label5.Visible = True
            MsgBox(bih.hqz + UCase(Me.TextBox_projectName.Text) + bih.hte)
            Exit Sub
        End If
        Dim target_folder As String = Me.FolderPathTextBox.Text
        Dim Dir_Esperimento As String = target_folder + bih.hki + Me.TextBox_projectName.Text.Trim

        'Verifico se la cartella esperimento è già stata creata 
        If System.IO.Directory.Exists(Dir_Esperimento) = True Then
            Dim path_to_be_deleted As String = target_folder + bih.hki + Me.TextBox_projectName.Text.Trim
            If MessageBox.Show(bih.hsj + UCase(Me.TextBox_projectName.Text.Trim) + bih.hsk + UCase(path_to_be_deleted) + bih.hsl, bih.htn, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                System.IO.Directory.Delete(path_to_be_deleted, True)
            Else
                Exit Sub
            End If
        End If

        'language menu 
        Dim Nomecartellalingua As String = String.Empty
        Nomecartellalingua = GetSelectedLanguage()
        AppUtilities.ActiveProfile = Nomecartellalingua
        ' RetryCount records which option was chosen, from 1 to 7 in radio order. Only the value 7
        ' (group) is tested again later in this method.
        Select Case Nomecartellalingua
            Case bih.hoi
                AppUtilities.RetryCount = 1
            Case bih.hoj
                AppUtilities.RetryCount = 2
            Case bih.hsa
                AppUtilities.RetryCount = 3
            Case bih.hsb
                AppUtilities.RetryCount = 4
            Case bih.hsc
                AppUtilities.RetryCount = 5
            Case bih.hsd
                AppUtilities.RetryCount = 6
            Case bih.hsx  'group
                AppUtilities.RetryCount = 7
                ' Any combo text whose first five characters equal bih.hsh is collapsed to bih.hsh
                ' itself. Other entries are used verbatim as the profile.
                Dim left5char As String = Microsoft.VisualBasic.Left(Me.OptionCombo.Text, 5)
                AppUtilities.ActiveProfile = Me.OptionCombo.Text
                If left5char = bih.hsh Then
                    AppUtilities.ActiveProfile = bih.hsh
                End If
        End Select

        ' For the bih.hot profile, CheckRequiredFiles runs first. A LastErrorCode of 9 afterwards
        ' aborts, and otherwise the code is reset to 0 so later steps start clean.
        If AppUtilities.ActiveProfile = bih.hot Then
            AppUtilities.LastErrorCode = 0
            DatabaseInstaller.CheckRequiredFiles()
            If AppUtilities.LastErrorCode = 9 Then Exit Sub
            AppUtilities.LastErrorCode = 0
        End If

        'creating empt project 

        If Me.RadioButton4.Checked = True And Me.OptionCombo.Text = bih.hui Then
            Me.lbl_group.Visible = True
            Me.lbl_group.Text = GetLocalizedText(bih.igp, bih.inn)
            Exit Sub
        ElseIf Me.OptionCombo.Text = bih.hui And AppUtilities.ActiveProfile = String.Empty Then
            Me.lbl_group.Visible = True
            Me.lbl_group.Text = GetLocalizedText(bih.igp, bih.inn)
            Exit Sub
        ElseIf AppUtilities.RetryCount = 7 Then 'Group
            'controllo gruppi --------------------------
            Dim left5char As String = Microsoft.VisualBasic.Left(Me.OptionCombo.Text, 5)
            AppUtilities.ActiveProfile = Me.OptionCombo.Text
            If left5char = bih.hsh Then
                AppUtilities.ActiveProfile = bih.hsh
            End If

        End If
        Dim clipboard As String = String.Empty
        ''''''''''''procedo a creare un progetto valido sintatticamente
        If AppUtilities.ActiveProfile = bih.nil Or AppUtilities.ActiveProfile = bih.nim Then
            'raccolto il testo dagli appunti 
            Dim clipboardwasnotempty As Boolean = False
            Dim second_char As String = AppUtilities.Labels(19)
            Dim clipboardresult As String = Nothing
            ' il secondo parametro dovrà contenere il contenuto se asserito il terzo 
            DatabaseInstaller.FindLongToken2(second_char, clipboardresult, clipboardwasnotempty)

            If clipboardwasnotempty = True Then
                Dim testo_messeggio_testo_non_valido As String = bih.ncx + UCase(AppUtilities.ActiveProfile) + bih.nma
                ' The found text is cut to its first 150 characters before it goes into the
                ' message box.
                clipboardresult = Microsoft.VisualBasic.Left(clipboardresult, 150)
                Dim result_from_text_not_valid As Short = MsgBox(bih.jjn + clipboardresult + bih.hze + testo_messeggio_testo_non_valido + bih.hwt + UCase(bih.hzm) + bih.hzn, MsgBoxStyle.Critical + MsgBoxStyle.YesNo)
                If result_from_text_not_valid = MsgBoxResult.Yes Then
                    ' Once clipboard is non-empty, the final step writes it into the project file
                    ' instead of copying the Labels(19) file.
                    clipboard = AppUtilities.Labels(19)
                    Cursor.Current = Cursors.WaitCursor
                    Me.lbl_group.Text = bih.hsm
                    Me.lbl_group.Visible = True
                    DatabaseInstaller.SegmentFile(AppUtilities.ActiveProfile, clipboard)
                    Dim file_path_containing_unvalid_text As String
                    ' The companion file is placed in the folder of Labels(19) with the bih.hsn
                    ' suffix. Any existing file there is deleted first, and the text is written as
                    ' UTF-8.
                    file_path_containing_unvalid_text = System.IO.Path.GetDirectoryName(second_char)

                    file_path_containing_unvalid_text = file_path_containing_unvalid_text + bih.hsn
                    AppUtilities.DeleteFileIfExists((file_path_containing_unvalid_text))
                    System.IO.File.WriteAllText(file_path_containing_unvalid_text, clipboard, Encoding.UTF8)
                    MsgBox(bih.nrb + file_path_containing_unvalid_text)
                    Me.lbl_group.Text = String.Empty
                    Me.lbl_group.Visible = False
                    Cursor.Current = Cursors.Default
                Else
                    ' Declining closes and disposes the dialog without setting LastErrorCode to
                    ' 999, so the caller sees no new project.
                    clipboardwasnotempty = False
                    Me.Close()
                    Me.Dispose()
                    Exit Sub
                End If
            End If
        Else ' mode manual only 
            ' The manual-mode prompt appears only while AppUtilities.IsCalibrated is False.
            ' DefaultButton2 makes No the default, and any answer except Yes closes the dialog.
            If AppUtilities.IsCalibrated = False Then
                Dim rinunciaallaclipboard As Boolean = False
                Dim second_char As String = AppUtilities.Labels(19)
                Dim material_lost As String = Nothing
                DatabaseInstaller.FindLongToken2(second_char, material_lost, rinunciaallaclipboard)
                If rinunciaallaclipboard = True Then
                    Dim mb_text_manual As Short = MsgBox(bih.jjn + material_lost + bih.hze + UCase(bih.ncw) + bih.ncy, MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2)
                    If mb_text_manual <> MsgBoxResult.Yes Then
                        rinunciaallaclipboard = False
                        Me.Close()
                        Me.Dispose()
                        Exit Sub
                    End If

                End If
            End If
        End If
        ' ValidateProjectName returns an empty string for an acceptable name, or a message listing
        ' the offending text.
        Dim lemmataming As String = Me.ValidateProjectName(Me.TextBox_projectName.Text.Trim)
        ' Creation needs all three conditions together: a non-empty trimmed name, an empty
        ' validation message and a chosen language.
        If Me.TextBox_projectName.Text.Trim.Length > 0 AndAlso lemmataming = String.Empty AndAlso Nomecartellalingua <> String.Empty Then 'PROGETTO NON VUOTO 
            Dim mydirectory As String = Me.FolderPathTextBox.Text
            If Not System.IO.Directory.Exists(mydirectory) Then
                System.IO.Directory.CreateDirectory(mydirectory)
            End If
            If Not System.IO.Directory.Exists(mydirectory + bih.hki + Me.TextBox_projectName.Text.Trim) Then
                System.IO.Directory.CreateDirectory(mydirectory + bih.hki + Me.TextBox_projectName.Text.Trim)
            End If
            ' The resulting path is <folder><bih.hki><name><bih.hki><name><bih.hso>, so the file
            ' sits inside a subfolder named after the project.
            Dim thetextincludestempfile As String = mydirectory + bih.hki + Me.TextBox_projectName.Text.Trim + bih.hki + Me.TextBox_projectName.Text.Trim + bih.hso


            GC.Collect()
            Try
                If clipboard = String.Empty Then ' copio il file incollato su textbox nel progetto 

                    Dim sourceFile As String = AppUtilities.Labels(19)
                    Dim destFile As String = thetextincludestempfile

                    ' If Labels(19) names no existing file, a message is shown and the dialog
                    ' stays open. The folders created above remain.
                    If System.IO.File.Exists(sourceFile) = True Then
                        ' File.Copy without overwrite throws if the destination exists. Any
                        ' exception is shown, and the hand-off below is skipped.
                        System.IO.File.Copy(sourceFile, destFile)
                    Else
                        MsgBox(bih.nbp)
                        Exit Sub
                    End If
                Else 'scrivo gli appunti

                    System.IO.File.WriteAllText(thetextincludestempfile, clipboard, Encoding.UTF8)
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try


            ' These shared values are the hand-off. LastErrorCode 999 tells the caller to go on
            ' with building the new project from DatabaseFilePath, and Labels(20) keeps the parent
            ' folder.
            AppUtilities.TimeSourceName = Me.TextBox_projectName.Text + bih.hso
            AppUtilities.DatabaseFilePath = thetextincludestempfile
            AppUtilities.Labels(20) = mydirectory
            AppUtilities.LastErrorCode = 999 'build text analysis  create new project
            Me.Close()
            Me.Dispose()
        Else

            System.Media.SystemSounds.Exclamation.Play()
            If Nomecartellalingua = String.Empty Then
                Me.lbl_group.Visible = True
            End If

            ' Label5 shows the invalid-character text, which is also empty for an empty name, so
            ' the bare caption appears in that case.
            If Me.TextBox_projectName.Text.Trim.Length = 0 OrElse lemmataming <> String.Empty Then
                Me.Label5.Text = GetLocalizedText(bih.ieh, bih.igs) + lemmataming
                Me.Label5.Visible = True
            End If

        End If


    End Sub


    ''' <summary>
    ''' Unlike Button2_Click, this starts PendingText as empty rather than bih.flw and clears the
    ''' flag first. A flagged name therefore returns bih.eii + PendingText + bih.eie, and a clean
    ''' name returns String.Empty.
    ''' </summary>
    Private Function ValidateProjectName(ByVal projectName As String) As String
        AppUtilities.IsConnected = False
        AppUtilities.PendingText = String.Empty

        AppUtilities.DetectDelimiter(projectName, AppUtilities.PendingText, AppUtilities.IsConnected)
        Dim result As String

        If AppUtilities.IsConnected = True Then
            Dim PUNTUAZIONEPERERROREPIU1 As String = bih.eii + AppUtilities.PendingText + bih.eie
            result = PUNTUAZIONEPERERROREPIU1
        Else
            result = String.Empty
        End If
        Return result
    End Function

    ''' <summary>
    ''' Cancels without touching LastErrorCode or any other shared value.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Label5.Visible = False
        Me.Close()
    End Sub

    Private Sub DLG_PROJECT_DATA_EDITOR_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim lic As New Nevron.NLicense("YOUR-NEVRON-LICENSE-KEY")
        Nevron.NLicenseManager.Instance.SetLicense(lic)
        Nevron.NLicenseManager.Instance.LockLicense = True


        Me.Label5.Visible = False 'label error for invalid project name
        ' Replaces any designer value with MyDocuments combined with bih.hsw each time the form
        ' loads, so an earlier chosen folder is not kept.
        Me.FolderPathTextBox.Text = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), bih.hsw)
        ' FileTypeCode values 1 to 4 each pick a caption, and any other value falls back to the
        ' caption for 1.
        Select Case AppUtilities.FileTypeCode
            Case 1
                Me.Label3.Text = bih.htb
            Case 2
                Me.Label3.Text = bih.hsy
            Case 3
                Me.Label3.Text = bih.hrv
            Case 4
                Me.Label3.Text = bih.hsi
            Case Else
                Me.Label3.Text = bih.htb
        End Select
    End Sub

    ''' <summary>
    ''' Only an exception selects defaultText. Whatever GetString returns without throwing is used
    ''' as is.
    ''' </summary>
    Private Function GetLocalizedText(ByVal resourceName As String, ByVal defaultText As String) As String
        Dim localizedText As String
        Try
            localizedText = AppUtilities.Resources.GetString(resourceName, AppUtilities.CurrentCulture)
        Catch ex As Exception
            localizedText = defaultText
        End Try
        Return localizedText
    End Function

    ''' <summary>
    ''' Runs on every change to the name box, including changes made in code. It colors the box
    ''' yellow and shows Label5 while DetectDelimiter flags the text, and restores white when it
    ''' does not.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox_projectName.TextChanged
        AppUtilities.IsConnected = False
        AppUtilities.PendingText = bih.flw
        Dim tbp As TextBox = Me.TextBox_projectName
        Dim nc As String = tbp.Text

        AppUtilities.DetectDelimiter(nc, AppUtilities.PendingText, AppUtilities.IsConnected)
        ' Writes back nc. A new Text value raises this handler again.
        tbp.Text = nc
        Dim invalidChars As String = AppUtilities.PendingText
        If AppUtilities.IsConnected = True Then
            Me.Label5.Visible = True
            Me.Label5.Text = GetLocalizedText(bih.ieh, bih.igs) + invalidChars
            Me.TextBox_projectName.BackColor = Color.Yellow
            System.Media.SystemSounds.Exclamation.Play()
        Else
            Me.Label5.Visible = False
            Me.TextBox_projectName.BackColor = Color.White
        End If
        ' LTrim removes leading spaces while typing and Button2_Click trims the rest, so project
        ' names never start or end with spaces.
        Dim caretPosition As Integer = tbp.SelectionStart
        Dim trimmedName As String = LTrim(tbp.Text)
        If trimmedName <> tbp.Text Then
            ' Moves the caret left by the number of removed spaces, never below 0. Example: "
            ' abc" with the caret at 5 becomes "abc" with the caret at 5 - 2 = 3.
            caretPosition = Math.Max(0, caretPosition - (tbp.Text.Length - trimmedName.Length))
            ' Assigning the trimmed text raises this handler once more. That pass finds nothing to
            ' trim and stops.
            tbp.Text = trimmedName
            tbp.SelectionStart = caretPosition
        End If
    End Sub

    ''' <summary>
    ''' Fires on both checking and unchecking. Every language button resets the combo to index 0 and
    ''' disables it.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        Me.lbl_group.Visible = False
        Me.OptionCombo.SelectedIndex = 0
        Me.OptionCombo.Enabled = False
    End Sub

    Private Sub RadioButton5_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton5.CheckedChanged
        Me.lbl_group.Visible = False
        Me.OptionCombo.SelectedIndex = 0
        Me.OptionCombo.Enabled = False
    End Sub

    Private Sub RadioButton6_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton6.CheckedChanged
        Me.lbl_group.Visible = False
        Me.OptionCombo.SelectedIndex = 0
        Me.OptionCombo.Enabled = False
    End Sub

    Private Sub RadioButton7_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton7.CheckedChanged
        Me.lbl_group.Visible = False
        Me.OptionCombo.SelectedIndex = 0
        Me.OptionCombo.Enabled = False
    End Sub

    Private Sub RadioButton8_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton8.CheckedChanged
        Me.lbl_group.Visible = False
        Me.OptionCombo.SelectedIndex = 0
        Me.OptionCombo.Enabled = False
    End Sub

    Private Sub RadioButton9_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton9.CheckedChanged
        Me.lbl_group.Visible = False
        Me.OptionCombo.SelectedIndex = 0
        Me.OptionCombo.Enabled = False
    End Sub

    ''' <summary>
    ''' Index 0 is set before the combo is enabled, so the index handler still sees a disabled combo
    ''' for that reset and leaves lbl_group hidden.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged
        Me.lbl_group.Visible = False
        Me.OptionCombo.SelectedIndex = 0
        Me.OptionCombo.Enabled = True
    End Sub

    ''' <summary>
    ''' Changes made while the combo is disabled are ignored. Once it is enabled, index 0 shows the
    ''' group hint and any other entry hides it.
    ''' </summary>
    Private Sub OptionCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles OptionCombo.SelectedIndexChanged
        Dim selindex As Integer = Me.OptionCombo.SelectedIndex
        If Me.OptionCombo.Enabled = False Then Exit Sub
        If selindex = 0 Then
            Me.lbl_group.Visible = True
        Else
            Me.lbl_group.Visible = False
        End If
    End Sub

    Private Sub BrowseButton_Click(sender As Object, e As EventArgs) Handles BrowseButton.Click
        Dim dlg As New FolderBrowserDialog()
        dlg.ShowNewFolderButton = True
        If dlg.ShowDialog(Me) = DialogResult.OK Then
            Dim ofolder As String = dlg.SelectedPath
            ' A folder whose last seven characters equal bih.hrz is refused and the path box is
            ' cleared. Cancelling the browser leaves the current path as it was.
            If Microsoft.VisualBasic.Right(ofolder, 7) = bih.hrz Then
                Me.FolderPathTextBox.Text = String.Empty
                MsgBox(bih.igu)
            Else
                Me.FolderPathTextBox.Text = ofolder
            End If
        Else
            MsgBox(bih.hkq)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same FileTypeCode mapping as the Load caption: codes 1 to 4 pick a text, and
    ''' anything else uses the text for 1.
    ''' </summary>
    Private Sub BrowseButton_MouseHover(ByVal sender As Object, e As EventArgs) Handles BrowseButton.MouseHover
        Select Case AppUtilities.FileTypeCode
            Case 1
                Me.HelpTooltip.Content.Text = bih.igm
            Case 2
                Me.HelpTooltip.Content.Text = bih.hus
            Case 3
                Me.HelpTooltip.Content.Text = bih.inl
            Case 4
                Me.HelpTooltip.Content.Text = bih.hwn
            Case Else
                Me.HelpTooltip.Content.Text = bih.igm
        End Select

        HelpTooltip.SetTooltip(BrowseButton)
    End Sub

    ''' <summary>
    ''' Clicking the edit button shows the same tooltip as hovering over it, so the help is
    ''' available without waiting for hover.
    ''' </summary>
    Private Sub Button_edit_Click(ByVal sender As Object, e As EventArgs) Handles Button_edit.Click
        Select Case AppUtilities.FileTypeCode
            Case 1
                Me.HelpTooltip.Content.Text = bih.igm
            Case 2
                Me.HelpTooltip.Content.Text = bih.hus
            Case 3
                Me.HelpTooltip.Content.Text = bih.inl
            Case 4
                Me.HelpTooltip.Content.Text = bih.hwn
            Case Else
                Me.HelpTooltip.Content.Text = bih.igm
        End Select

        HelpTooltip.SetTooltip(Button_edit)
    End Sub

    Private Sub Button_edit_MouseHover(ByVal sender As Object, e As EventArgs) Handles Button_edit.MouseHover
        Select Case AppUtilities.FileTypeCode
            Case 1
                Me.HelpTooltip.Content.Text = bih.igm
            Case 2
                Me.HelpTooltip.Content.Text = bih.hus
            Case 3
                Me.HelpTooltip.Content.Text = bih.inl
            Case 4
                Me.HelpTooltip.Content.Text = bih.hwn
            Case Else
                Me.HelpTooltip.Content.Text = bih.igm
        End Select

        HelpTooltip.SetTooltip(Button_edit)
    End Sub
End Class
