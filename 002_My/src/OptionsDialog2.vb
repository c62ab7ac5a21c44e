''' <summary>
''' Dialog that collects the settings for a word analysis and reports them back through shared
''' AppUtilities fields. The Load handler labels the controls, counts metadata rows in the corpus
''' file and corpus items through a query, and uses those counts to choose default options and
''' ranges. The radio-button handlers then keep the numeric inputs and their visibility consistent
''' with the chosen options. AppUtilities.IsTrialMode is the shared gate: Load clears it so that
''' handlers guarded by it ignore the changes Load itself makes, then sets it once setup is done. OK
''' writes the choices into AppUtilities, while Cancel only resets SortColumn to 0.
''' </summary>
Friend Class OptionsDialog2

    Private kw As String
    Private gd As Integer
    Private gd_meta As Integer
    Private gd_no_meta As Integer

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
    End Sub

    ' close
    Private Sub ASSAI_dialog_close(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        ' OK always sets SortColumn to 1, 2 or 3, so 0 is what tells the caller the dialog was
        ' cancelled.
        AppUtilities.SortColumn = 0
        Me.Close()
    End Sub
    Private Sub ASSAI_dialog_close(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The form is disposed as soon as it closes, so callers must read the results from
        ' AppUtilities, not from the controls.
        Me.Dispose()
    End Sub

    Private Sub ASSAI_word_with_scholarseek_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim x2, X3 As Integer
        Dim longString, Str1, Str2 As String
        Dim lx4 As Long
        Dim nw As Short

        ' suspend the option handlers during the preliminary operations
        AppUtilities.IsTrialMode = False

        ' menu titles
        Me.Text = AppUtilities.Messages(1031)
        ToolTip1.SetToolTip(Me.CancelButton, AppUtilities.Messages(439))
        Me.HeaderLabel.Text = AppUtilities.Messages(1136)
        ToolTip1.SetToolTip(Me.HelpButton, AppUtilities.Messages(185))
        If AppUtilities.Labels(11) <> "it" Then
            Me.LengthLabel.Text = AppUtilities.Messages(312)
        Else
            Me.LengthLabel.Text = LCase(AppUtilities.Messages(1360))
        End If
        Me.CountRadio.Text = AppUtilities.Messages(1136)
        ToolTip1.SetToolTip(Me.OkButton, AppUtilities.Messages(442))

        Me.DefaultRadio.Text = AppUtilities.Messages(484)
        Me.ModeLabel.Text = AppUtilities.Messages(484)

        Select Case AppUtilities.FileTypeCode
            Case 1
                Me.WarningLabel.Text = LAN_ME_3_7_3
            Case 2
                Me.WarningLabel.Text = LAN_ME_3_7_33
            Case 3
                Me.WarningLabel.Text = LAN_ME_3_7_36
            Case 4
                Me.WarningLabel.Text = LAN_ME_3_7_37
        End Select
        Me.DetailRadio.Text = AppUtilities.Messages(603)
        Me.SubtitleLabel.Text = AppUtilities.Messages(603)
        Me.ExtraRadio.Text = AppUtilities.Messages(604)
        Me.CaptionLabel.Text = LCase(LAN_ME_3_7_9)
        Me.ModeGroup.Text = AppUtilities.Messages(705)
        Me.LimitLabel.Text = AppUtilities.Messages(719)
        Me.Label15.Text = AppUtilities.Messages(720)
        Me.ResultGroup.Text = AppUtilities.Messages(786)
        Me.ManualRadio.Text = AppUtilities.Messages(312)
        ToolTip1.SetToolTip(Me.CountInput, AppUtilities.Messages(933))
        ToolTip1.SetToolTip(Me.LimitInput, AppUtilities.Messages(934))

        ' check options
        Me.DefaultRadio.Checked = True
        Me.CountRadio.Checked = True
        Me.DetailRadio.Enabled = True
        Me.ExtraRadio.Enabled = True

        ' ----------reading the corpus file------------
        FileClose(2)
        ' File number 2 is closed first in case an earlier run left it open. The file is read
        ' forward until a line starts with the FNr_Y marker, so that marker must be present or
        ' LineInput runs past the end of the file.
        FileOpen(2, AppUtilities.FilterText, OpenMode.Input)
        Str1 = M_File.FNr_Y
        Do
            longString = LineInput(2)
        Loop Until Strings.Left(longString, Len(Str1)) = Str1

        longString = LineInput(2) '1
        longString = LineInput(2) '2
        longString = LineInput(2) '3
        ' This scans the third line after the marker from semicolon to semicolon until InStr
        ' returns 0, so x2 ends at 0.
        x2 = InStr(1, longString, ";", CompareMethod.Binary)     ' x
        Do
            X3 = InStr(x2 + 1, longString, ";", CompareMethod.Binary)   ' y
            x2 = X3
        Loop Until X3 = 0
        longString = LineInput(2)

        gd_meta = 0 : lx4 = 1
        ' Each line after the skipped header counts as one metadata row, and the count stops at
        ' the first line shorter than 2 characters. For example, three data lines followed by an
        ' empty line give gd_meta = 3.
        Do
            longString = LineInput(2)
            If Len(longString) < 2 Then Exit Do
            gd_meta = gd_meta + 1
            lx4 = lx4 + 1
        Loop

        FileClose(2)

        ' For TopMargin 1 to 4 the item count comes from a row-count query chosen by mode,
        ' language and CountRadio. For any other TopMargin, gd keeps its current value, which is 0
        ' on a new form.
        If AppUtilities.TopMargin < 5 Then
            Select Case AppUtilities.TopMargin
                Case 1 : AppUtilities.CommandText = LAN_ME_3_2_6
                Case 2 : AppUtilities.CommandText = LAN_ME_3_2_6
                Case 3 : If Me.CountRadio.Checked Then AppUtilities.CommandText = LAN_ME_3_2_6 Else If AppUtilities.Labels(11) <> "it" Then AppUtilities.CommandText = LAN_ME_3_2_12 Else AppUtilities.CommandText = LAN_ME_3_2_54
                Case 4 : If Me.CountRadio.Checked Then AppUtilities.CommandText = LAN_ME_3_2_6 Else AppUtilities.CommandText = LAN_ME_3_2_30
            End Select
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            gd = CInt(AppUtilities.FileSizeBytes)
        End If

        AppUtilities.RedValue = 0
        ' Small corpora (under 10000 items, mode 3 or higher) default to ManualRadio with
        ' ExtraRadio disabled. Those above 5000 items also default to DetailRadio. CountRadio's
        ' and ManualRadio's handler has no IsTrialMode guard, so it runs here too whenever a
        ' checked state changes.
        If gd < 10000 And AppUtilities.TopMargin >= 3 Then
            Me.ManualRadio.Enabled = True
            Me.ManualRadio.Checked = True
            Me.ExtraRadio.Enabled = False
            If gd > 5000 Then
                Me.DetailRadio.Checked = True
            End If
        End If
        If AppUtilities.TopMargin = 10 Then
            Me.CountRadio.Enabled = False
            Me.DetailRadio.Enabled = False
        End If

        AppUtilities.CommandText = LAN_Word_16
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        nw = CShort(AppUtilities.FileSizeBytes)
        ' The scalar result becomes the maximum of CountInput, capped at 10. For example, 15 gives
        ' 10 and 2 stays 2.
        If nw <> 2 Then
            If nw > 10 Then nw = 10
            AppUtilities.PageCount = nw
        Else
            AppUtilities.PageCount = 2
        End If

        CountInput.Maximum = AppUtilities.PageCount : CountInput.Minimum = 2 : CountInput.Increment = 1
        If AppUtilities.PageCount < 3 Then
            CountInput.Value = 2
        Else
            CountInput.Value = 3
        End If
        ' For TopMargin 3 or 4 the default is as high as allowed up to 9, otherwise 3. For
        ' example, PageCount 10 gives 9 in mode 3 and 3 in mode 1, while PageCount 6 in mode 4
        ' gives 6.
        If AppUtilities.PageCount <> 2 Then
            If AppUtilities.TopMargin = 3 Or AppUtilities.TopMargin = 4 Then
                CountInput.Value = Math.Min(9, CountInput.Maximum)
            Else
                CountInput.Value = Math.Min(3, CountInput.Maximum)
            End If
        End If
        If CountInput.Value < 3 Then CountInput.Value = 2

        If CountRadio.Checked Then
            ' Str puts a leading space before a non-negative number, so the title reads, for
            ' example, "... [ 42]".
            Me.ResultGroup.Text = AppUtilities.Messages(786) & " [" & Str(gd) & "]"
        Else : Me.ResultGroup.Text = AppUtilities.Messages(786) & " [" & Str(gd_meta) & "]"
        End If

        Dim ScreenWidth% = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
        Dim ScreenHeight% = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
        Dim formResizer = New FormScaler
        formResizer.resizeForm(Me, ScreenHeight%, ScreenWidth%)

        Call AppUtilities.ApplyTheme(Me)

        ' the option handlers may now adjust the settings
        AppUtilities.IsTrialMode = True

        ' Set up the ToolTip text for the Object.
        Str2 = String.Empty
        ' The warning icon's tooltip combines file-type texts with the warning label set earlier.
        ' It stays empty when FileTypeCode is outside 1 to 4.
        Select Case AppUtilities.FileTypeCode
            Case 1 : Str2 = LAN_Word_137 & WarningLabel.Text & Environment.NewLine & LAN_Word_139 & Environment.NewLine & LAN_Word_161
            Case 2 : Str2 = LAN_Word_138 & WarningLabel.Text & Environment.NewLine & LAN_Word_140 & Environment.NewLine & LAN_Word_162
            Case 3 : Str2 = LAN_Word_167 & WarningLabel.Text & Environment.NewLine & LAN_Word_169 & Environment.NewLine & LAN_Word_31
            Case 4 : Str2 = LAN_Word_180 & WarningLabel.Text & Environment.NewLine & LAN_Word_182 & Environment.NewLine & LAN_Word_197
        End Select

        ' Set up the delays for the ToolTip.
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.InitialDelay = 100
        ToolTip1.SetToolTip(Me.WarningIcon, Str2)

    End Sub

    ''' <summary>
    ''' Both the button being unchecked and the one being checked raise CheckedChanged, so the
    ''' sender.Checked test makes the work run once per change. It also does nothing until Load has
    ''' finished.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtraRadio.CheckedChanged, DetailRadio.CheckedChanged, DefaultRadio.CheckedChanged
        Dim gd_corpus As Integer
        If AppUtilities.IsTrialMode = False Then Exit Sub

        If (sender.Checked) Then
            Dim gd_max As Short
            ' The corpus size is queried again in the same way as in Load. Outside TopMargin 1 to
            ' 4, gd_corpus stays 0.
            If AppUtilities.TopMargin < 5 Then
                Select Case AppUtilities.TopMargin
                    Case 1 : AppUtilities.CommandText = LAN_ME_3_2_6
                    Case 2 : AppUtilities.CommandText = LAN_ME_3_2_6
                    Case 3 : If CountRadio.Checked = True Then AppUtilities.CommandText = LAN_ME_3_2_6 Else If AppUtilities.Labels(11) <> "it" Then AppUtilities.CommandText = LAN_ME_3_2_12 Else AppUtilities.CommandText = LAN_ME_3_2_54
                    Case 4 : If CountRadio.Checked = True Then AppUtilities.CommandText = LAN_ME_3_2_6 Else AppUtilities.CommandText = LAN_ME_3_2_30
                End Select
                AppUtilities.FileSizeBytes = 0
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                gd_corpus = CInt(AppUtilities.FileSizeBytes)
            End If

            ' The LimitInput maximum is one fifth of the corpus, truncated and capped at 20. For
            ' example, 47 items give 9 and 300 items give 20.
            If gd_corpus / 5 <= 20 Then
                gd_max = Int(gd_corpus / 5)
            Else
                gd_max = 20
            End If
            If Me.DetailRadio.Checked = True Then
                Me.LimitInput.Visible = True : Me.LimitLabel.Visible = True
                Me.LimitInput.Maximum = gd_max
                Me.LimitInput.Minimum = 3
                Me.LimitInput.Increment = 1 : Me.LimitInput.Value = Math.Min(5, Me.LimitInput.Maximum)
            Else
                Me.LimitInput.Visible = False : Me.LimitLabel.Visible = False
            End If

            If Me.ExtraRadio.Checked = True Then

                ' The extra option needs at least 50 items. Below that, the option is unchecked
                ' and disabled after a message showing the count.
                If gd_corpus < 50 Then
                    MsgBox(LAN_ME_3_7_68 & Str(gd_corpus) & LAN_ME_3_7_69) : Me.ExtraRadio.Checked = False
                    Me.ExtraRadio.Enabled = False
                Else
                    Me.ThresholdInput.Visible = True
                    Me.WarningIcon.Visible = True
                    Me.WarningLabel.Visible = True
                    Me.ThresholdInput.Maximum = 30
                    Me.ThresholdInput.Minimum = 4
                    Me.ThresholdInput.Increment = 1
                    ' The threshold default grows with corpus size. For example, 800 items give
                    ' 15. From 3500 items up, the range moves to 25 to 40 in steps of 5 with a
                    ' default of 30.
                    If gd_corpus < 100 Then
                        Me.ThresholdInput.Value = 5
                    ElseIf gd_corpus >= 100 And gd_corpus < 500 Then
                        Me.ThresholdInput.Value = 10
                    ElseIf gd_corpus >= 500 And gd_corpus < 1500 Then
                        Me.ThresholdInput.Value = 15
                    ElseIf gd_corpus >= 1500 And gd_corpus < 2500 Then
                        Me.ThresholdInput.Value = 20
                    ElseIf gd_corpus >= 2500 And gd_corpus < 3500 Then
                        Me.ThresholdInput.Value = 25
                    ElseIf gd_corpus >= 3500 Then
                        Me.ThresholdInput.Maximum = 40
                        Me.ThresholdInput.Minimum = 25
                        Me.ThresholdInput.Increment = 5
                        Me.ThresholdInput.Value = 30
                    End If
                End If
            Else
                Me.ThresholdInput.Visible = False
                Me.WarningIcon.Visible = False
                Me.WarningLabel.Visible = False
            End If
        End If

    End Sub
    ''' <summary>
    ''' Manual mode disables the extra option, and either mode resets the selection to DefaultRadio.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' avoid re-set
        If AppUtilities.IsTrialMode = False Then Exit Sub

        ' enable/disable
        If (sender.Checked) Then
            If Me.ManualRadio.Checked = True Then
                Me.ExtraRadio.Enabled = False : DefaultRadio.Checked = True
            Else
                Me.ExtraRadio.Enabled = True : DefaultRadio.Checked = True
            End If
        End If

    End Sub
    Private Sub Okay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click

        ' RedValue is 1 for manual and 2 otherwise. SortColumn is 1 for default, 2 for detail and
        ' 3 for extra.
        If Me.ManualRadio.Checked = True Then AppUtilities.RedValue = 1 Else AppUtilities.RedValue = 2
        If Me.DetailRadio.Checked = True Then AppUtilities.SortColumn = 2 Else AppUtilities.SortColumn = 1
        If Me.ExtraRadio.Checked Then AppUtilities.SortColumn = 3
        AppUtilities.TabIndex = 0 : AppUtilities.PageCount = 0
        AppUtilities.PageCount = Me.CountInput.Value
        AppUtilities.TabIndex = Me.LimitInput.Value
        ' In a single-line If, every statement after Then belongs to the condition. Only the extra
        ' option therefore replaces the LimitInput value in TabIndex with the threshold.
        If Me.ExtraRadio.Checked Then AppUtilities.SortColumn = 3 : AppUtilities.TabIndex = Me.ThresholdInput.Value

        Me.Close()

    End Sub


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpButton.Click
        Dim s As String = "ASSAI_words_with_Scholarseek" ' help
        Call AppUtilities.ShowHelpTopic(s, Me)
    End Sub


    ''' <summary>
    ''' Choosing ManualRadio disables ExtraRadio and falls back to DefaultRadio. The group title
    ''' switches between the item count gd and the metadata count gd_meta.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CountRadio.CheckedChanged, ManualRadio.CheckedChanged
        If Me.CountRadio.Checked Then
            Me.ExtraRadio.Enabled = True
        Else
            Me.ExtraRadio.Enabled = False : DefaultRadio.Checked = True
        End If
        If Me.CountRadio.Checked Then
            Me.ResultGroup.Text = AppUtilities.Messages(786) & " [" & Str(gd) & "]"
        Else
            Me.ResultGroup.Text = AppUtilities.Messages(786) & " [" & Str(gd_meta) & "]"
        End If
        Me.ResultGroup.Refresh()
    End Sub
End Class
