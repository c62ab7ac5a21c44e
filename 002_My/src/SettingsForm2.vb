''' <summary>
''' Settings dialog that fills its captions from the shared AppUtilities message table and row
''' counts, enables option radio buttons from shared state, and on confirmation writes the chosen
''' options back into AppUtilities fields before closing. Load stores a row count in psr.
''' OkButton_Click later compares psr with 3000. Every way out resets AppUtilities.EndIndex to 0,
''' and LastErrorCode records the exit: 2 for confirm, 3 for the cancel button, 1532 for the cancel
''' link. The option handlers do nothing while AppUtilities.IsTrialMode is False, and Load sets it
''' True only as its final step.
''' </summary>
Friend NotInheritable Class SettingsForm2
    Private psr As Integer
    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

    End Sub
#Region "FORM"
    ''' <summary>
    ''' Despite its name this handles the cancel button's Click, and the link label also calls it.
    ''' It keeps 1532 when the link already set it, so the link's exit code is not overwritten by
    ''' the plain cancel code 3.
    ''' </summary>
    Private Sub SettingsForm2_Closing(sender As Object, e As EventArgs) Handles CancelButton.Click
        If AppUtilities.LastErrorCode <> 1532 Then AppUtilities.LastErrorCode = 3
        '
        AppUtilities.EndIndex = 0
        Me.Close()
    End Sub
    'Libera risorse per il form chiuso
    Private Sub SettingsForm2_Closed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Runs once the form has closed, whichever path closed it, and releases the form's
        ' resources through the base class.
        MyBase.Dispose()
    End Sub
    ''' <summary>
    ''' Same name as the cancel handler but a different signature. It fires on every close,
    ''' including OK, so EndIndex ends at 0 on every exit path.
    ''' </summary>
    Private Sub SettingsForm2_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        AppUtilities.EndIndex = 0
    End Sub
    '
    Private Sub SettingsForm2_Load(sender As Object, e As EventArgs) Handles Me.Load
        '
        AppUtilities.HasUnsavedChanges = False
        ' LeftMargin 99 makes obtCheckedChanged skip one event. Resetting it here stops a value
        ' left by a previous confirm from swallowing the first option change on this form.
        AppUtilities.LeftMargin = 0
        '
        AppUtilities.CommandText = ""
        AppUtilities.FileSizeBytes = 0
        ' CountRows is given the two shared fields, and FileSizeBytes is read back as its result.
        ' intt keeps this first count for NoteLabel, because FileSizeBytes is reused further down.
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        Dim intt As Integer = CInt(AppUtilities.FileSizeBytes)
        '
        TitleLabel.Text = "" & UCase(AppUtilities.DomainName) & ""
        '
        OptionsGroup.Text = AppUtilities.Messages(1378)
        OptionTextLabelB.Text = AppUtilities.Messages(1672)
        OptionTextLabelA.Text = AppUtilities.Messages(1673)
        BottomLabel.Text = AppUtilities.Messages(1675)
        ExpiryLabel.Text = AppUtilities.Messages(1676)
        '
        Dim m5 As String
        Dim ttipo As String = String.Empty
        Dim m4 As String = String.Empty
        '
        Select Case AppUtilities.FileTypeCode
            Case 1
                ttipo = ""
                m5 = ""
                m4 = ""
            Case 2
                ttipo = ""
                m5 = ""
                m4 = ""
            Case 3
                ttipo = ""
                m5 = ""
                m4 = ""
            Case 4
                ttipo = ""
                m5 = ""
                m4 = ""
        End Select
        SubtitleLabel.Text = ttipo
        '
        TimeLabel.Text = UCase(AppUtilities.Messages(953))
        DayLabel.Text = UCase(AppUtilities.Messages(744))
        ColumnLabelG.Text = UCase(AppUtilities.Messages(953))
        ColumnLabelF.Text = UCase(AppUtilities.Messages(744))
        ActionLabelB.Text = UCase(AppUtilities.Messages(953))
        ActionLabelC.Text = UCase(AppUtilities.Messages(744))
        ActionLabelA.Text = m4
        '
        If AppUtilities.Labels(1) <> "" Then
            OptionRadioM.Enabled = True
            OptionRadioN.Enabled = True
        Else
            OptionRadioM.Enabled = False
            OptionRadioN.Enabled = False
        End If
        ' This runs after the Labels(1) test, so a missing ZAP.TXT disables M and N even when
        ' Labels(1) is filled.
        If Not AppUtilities.TableExists("ZAP.TXT") Then
            OptionRadioM.Enabled = False
            OptionRadioN.Enabled = False
        End If
        '
        If AppUtilities.TimestampBuffer(15) = 2 Then
            AppUtilities.CommandText = ""
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            psr = CInt(AppUtilities.FileSizeBytes)
            '
            OneLabel.Text = ""
            TwoLabel.Text = ""
            ThreeLabel.Text = ""
            FourLabel.Text = ""
            FiveLabel.Text = ""
            LevelOneRadio.Enabled = True
            LevelOneRadio.Checked = True
            ExpiryLabel.Enabled = True
            OptionRadioG.Enabled = True
            OptionRadioF.Enabled = True
            Me.Text = AppUtilities.Messages(1059)
            If psr <= 3000 Then
                OptionRadioG.Checked = True
            Else
                OptionRadioG.Enabled = False
                OptionRadioF.Enabled = False
            End If
            SummaryLabel.Text = "" & Str(psr) & "" & AppUtilities.Messages(1360)
        Else
            Me.Text = AppUtilities.Messages(1054)
            ExpiryLabel.Enabled = True
            OptionRadioG.Enabled = False
            OptionRadioF.Enabled = False
            LevelTwoRadio.Checked = True
            ' Both branches recount rows into psr. The only difference is that an empty Labels(1)
            ' also replaces the title with a message plus Labels(3).
            If AppUtilities.Labels(1) = "" Then
                AppUtilities.CommandText = ""
                AppUtilities.FileSizeBytes = 0
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                psr = CInt(AppUtilities.FileSizeBytes)
                SummaryLabel.Text = "" & Str(psr) & "" & AppUtilities.Messages(313)
                TitleLabel.Text = AppUtilities.Messages(982) & "" & AppUtilities.Labels(3) & ""
            Else
                AppUtilities.CommandText = ""
                AppUtilities.FileSizeBytes = 0
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                psr = CInt(AppUtilities.FileSizeBytes)
                SummaryLabel.Text = "" & Str(psr) & "" & AppUtilities.Messages(313)
            End If
        End If
        '
        HeaderGroup.Text = String.Empty
        SummaryGroup.Text = String.Empty
        HeaderLabel.Text = AppUtilities.Messages(15)
        FooterLabel.Text = AppUtilities.Messages(1381)
        LevelGroup.Text = String.Empty
        ModeLabel.Text = UCase(AppUtilities.Messages(322))
        StatusLabel.Text = AppUtilities.Messages(1382)
        LevelHeaderLabel.Text = AppUtilities.Messages(1379)
        NoteGroup.Text = String.Empty
        '
        AppUtilities.FileSizeBytes = 0
        ' The sequence value read back into ColumnMode decides the note. Only mode 1 appends an
        ' extra message and shows the cancel link label.
        AppUtilities.RefreshSequenceNumber(AppUtilities.FileSizeBytes)
        AppUtilities.ColumnMode = CShort(AppUtilities.FileSizeBytes)
        If AppUtilities.ColumnMode <> 1 Then
            NoteLabel.Text = "" & Str(intt) & "" & AppUtilities.Messages(1380)
            CancelLinkLabel.Visible = False
        Else
            NoteLabel.Text = "" & Str(intt) & "" & AppUtilities.Messages(1380) & "" & AppUtilities.Messages(1377) & ""
            CancelLinkLabel.Visible = True
            ' Builds an underlined copy of the label's current font so the link looks clickable.
            CancelLinkLabel.Font = New Font(CancelLinkLabel.Font, FontStyle.Underline)
        End If
        DetailsGroup.Text = String.Empty
        '
        ButtonTips.SetToolTip(Me.HelpButton, AppUtilities.Messages(185))
        ButtonTips.SetToolTip(Me.OkButton, AppUtilities.Messages(442))
        ButtonTips.SetToolTip(Me.CancelButton, AppUtilities.Messages(439))
        '
        CancelLinkLabel.Text = m5
        '
        Dim wid, hgt As Integer
        wid = Screen.PrimaryScreen.Bounds.Width
        ' goToXY receives height before width, matching the order declared here.
        hgt = Screen.PrimaryScreen.Bounds.Height
        '
        Dim xt As New FormScaler : xt.goToXY(Me, hgt, wid)
        AppUtilities.ApplyTheme(Me)
        '
        AppUtilities.IsTrialMode = True
    End Sub
    'Help
    Private Sub HelpButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HelpButton.Click
        ' IsDirty selects which of the two local help pages opens for this form.
        Dim str As String
        If AppUtilities.IsDirty Then
            str = "HELP\HELP_ZAP.htm"
        Else
            str = "HELP\E_ZAP.htm"
        End If
        Dim frm As Form = Me
        AppUtilities.ShowHelpTopic(str, frm)
    End Sub
#End Region
#Region "OPZIONI"
    ' CheckedChanged
    '
    Private Sub obtCheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles OptionRadioH.CheckedChanged, OptionRadioI.CheckedChanged,
        OptionRadioJ.CheckedChanged
        '
        If AppUtilities.IsTrialMode = False Then Exit Sub
        '
        If sender.Checked Then
            '
            If AppUtilities.LeftMargin = 99 Then
                ' One-shot skip: the flag is cleared and this event is ignored.
                AppUtilities.LeftMargin = 0
            Else
                ' M and N are touched only when ZAP.TXT exists. H or J with a non-empty Labels(1)
                ' enables them, any other choice disables them, and N is checked in all three
                ' cases.
                If AppUtilities.TableExists("ZAP.TXT") Then
                    If OptionRadioH.Checked And AppUtilities.Labels(1) <> "" Then
                        OptionRadioM.Enabled = True
                        OptionRadioN.Enabled = True
                        OptionRadioN.Checked = True
                    Else
                        If OptionRadioJ.Checked And AppUtilities.Labels(1) <> "" Then
                            OptionRadioM.Enabled = True
                            OptionRadioN.Enabled = True
                            OptionRadioN.Checked = True
                        Else
                            OptionRadioM.Enabled = False
                            OptionRadioN.Enabled = False
                            OptionRadioN.Checked = True
                        End If
                    End If
                End If
                '
                If OptionRadioH.Checked Or OptionRadioJ.Checked Then
                    ' H or J unlocks the retry options and L and K. G and F come back only in mode
                    ' 2, matching how Load enabled them. Any other choice disables all nine.
                    OptionRadioE.Enabled = True
                    OptionRadioD.Enabled = True
                    OptionRadioB.Enabled = True
                    OptionRadioC.Enabled = True
                    OptionRadioA.Enabled = True
                    OptionRadioL.Enabled = True
                    OptionRadioK.Enabled = True
                    '
                    If AppUtilities.TimestampBuffer(15) = 2 Then
                        OptionRadioG.Enabled = True
                        OptionRadioF.Enabled = True
                    End If
                Else
                    OptionRadioE.Enabled = False
                    OptionRadioD.Enabled = False
                    OptionRadioB.Enabled = False
                    OptionRadioC.Enabled = False
                    OptionRadioA.Enabled = False
                    OptionRadioL.Enabled = False
                    OptionRadioK.Enabled = False
                    '
                    OptionRadioG.Enabled = False
                    OptionRadioF.Enabled = False
                End If
            End If
        End If
    End Sub
    Private Sub Q_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles OptionRadioA.CheckedChanged, OptionRadioB.CheckedChanged,
        OptionRadioC.CheckedChanged, OptionRadioD.CheckedChanged, OptionRadioE.CheckedChanged
        If AppUtilities.IsTrialMode = False Then Exit Sub
        '
        If sender.Checked Then
            If OptionRadioI.Checked Then
                '
                MsgBox("")
            End If
        End If
    End Sub
    'fine opzioni
#End Region
#Region "CHIUDI"
    'CONFERMA
    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        '
        Dim kon As Integer
        ' IsTimedOut is True only when M is chosen and Labels(1) is non-empty.
        If OptionRadioM.Checked And AppUtilities.Labels(1) <> "" Then
            AppUtilities.IsTimedOut = True
        Else
            AppUtilities.IsTimedOut = False
        End If
        AppUtilities.EndIndex = 0
        Dim indx As Boolean
        kon = 0
        indx = AppUtilities.TableExists("cnt.xls")
        If indx = True Then
            kon = 1
        End If
        '
        If AppUtilities.TimestampBuffer(15) <> 2 And kon = 1 Then
            AppUtilities.CommandText = "nu=D0"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If
        '
        If OptionRadioL.Checked Then
            AppUtilities.TimestampBuffer(7) = 5
        Else
            AppUtilities.TimestampBuffer(7) = 0
        End If
        '
        If OptionRadioG.Checked Then
            AppUtilities.Labels(13) = "rami"
        Else
            AppUtilities.Labels(13) = String.Empty
        End If
        If OptionRadioI.Checked Then
            AppUtilities.HasUnsavedChanges = False
            AppUtilities.LeftMargin = 99
            AppUtilities.LastErrorCode = 2
            If AppUtilities.TimestampBuffer(15) = 2 Then
                If LevelOneRadio.Checked Then AppUtilities.TimestampBuffer(16) = 2
                If LevelTwoRadio.Checked Then AppUtilities.TimestampBuffer(16) = 4
                If LevelThreeRadio.Checked Then AppUtilities.TimestampBuffer(16) = 6
                If LevelFourRadio.Checked Then AppUtilities.TimestampBuffer(16) = 8
                If LevelFiveRadio.Checked Then AppUtilities.TimestampBuffer(16) = 10
            Else
                If LevelOneRadio.Checked Then AppUtilities.TimestampBuffer(16) = 1
                If LevelTwoRadio.Checked Then AppUtilities.TimestampBuffer(16) = 2
                If LevelThreeRadio.Checked Then AppUtilities.TimestampBuffer(16) = 3
                If LevelFourRadio.Checked Then AppUtilities.TimestampBuffer(16) = 4
                If LevelFiveRadio.Checked Then AppUtilities.TimestampBuffer(16) = 5
            End If
            ' Under I, a row count of 3000 or less forces Labels(13) to "rami" even when G was not
            ' checked; for example psr 1200 with G unchecked still stores it.
            If OptionRadioI.Checked And psr <= 3000 Then AppUtilities.Labels(13) = "rami"
            Me.Close()
            '
        Else
            ' J sets HasUnsavedChanges True and H sets it False. With neither selected it keeps
            ' its current value.
            If OptionRadioJ.Checked Then AppUtilities.HasUnsavedChanges = True
            AppUtilities.LeftMargin = 0
            If OptionRadioH.Checked Then AppUtilities.HasUnsavedChanges = False
            ' Each retry option maps to a fixed count from 10 (E) to 50 (A). With none checked,
            ' RetryCount is left unchanged.
            If OptionRadioE.Checked Then
                AppUtilities.RetryCount = 10
            End If
            If OptionRadioD.Checked Then
                AppUtilities.RetryCount = 20
            End If
            If OptionRadioB.Checked Then
                AppUtilities.RetryCount = 30
            End If
            If OptionRadioC.Checked Then
                AppUtilities.RetryCount = 40
            End If
            If OptionRadioA.Checked Then
                AppUtilities.RetryCount = 50
            End If
            If LevelOneRadio.Checked Then AppUtilities.TimestampBuffer(16) = 1
            If LevelTwoRadio.Checked Then AppUtilities.TimestampBuffer(16) = 2
            If LevelThreeRadio.Checked Then AppUtilities.TimestampBuffer(16) = 3
            If LevelFourRadio.Checked Then AppUtilities.TimestampBuffer(16) = 4
            If LevelFiveRadio.Checked Then AppUtilities.TimestampBuffer(16) = 5
            AppUtilities.LastErrorCode = 2
            Me.Close()
        End If
    End Sub
    'ANNULLATO
    Private Sub CancelLinkLabel_Click(sender As Object, e As EventArgs) Handles CancelLinkLabel.Click
        ' Sets the link's exit code before reusing the cancel handler, which preserves 1532
        ' instead of writing 3.
        AppUtilities.LastErrorCode = 1532
        SettingsForm2_Closing(CancelButton, New EventArgs)
    End Sub
    'FINE CHIUDI
#End Region
End Class
