''' <summary>
''' A modal options dialog for how lexemes are assigned to analysis units, which hands its choices
''' back through shared module-level state rather than return values. On load it reads counts from
''' data files, fills captions from the Messages table, shows one of four descriptions chosen by
''' FileTypeCode and seeds the two numeric spinners. OkButton writes the spinner values into
''' StateCodes(48) and StateCodes(49) and sets EndIndex to 0. CloseButton sets EndIndex to 15, so
''' the two exits leave different values behind. The form disposes itself after closing.
''' </summary>
Friend NotInheritable Class OptionsDialog4

    ''' <summary>
    ''' Receives the value read from contdoc.tlb, which is printed in NoticeLabel.
    ''' </summary>
    Dim Num As Integer
    Dim Cont As Short

    ''' <summary>
    ''' Holds a second read of contdoc.tlb when TableExists("") is true, otherwise 0.
    ''' </summary>
    Dim Cp_QP As Integer
    Dim Cont_QP As Short

    ''' <summary>
    ''' First long read from NumberOfprintedSegments.tlb; a value below 2 resets Cont_QP to 0, so
    ''' Cont_QP ends as 1 only when the table exists and this value is at least 2.
    ''' </summary>
    Dim Num_QP As Integer
    Dim Cont_QP_ As Short


    Dim Qpo As Boolean = False

    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseButton.Click
        ' 15 marks a close without confirming, as opposed to the 0 set by OkButton.
        EndIndex = 15
        Me.Close()
    End Sub

    Private Sub OptionsDialog4_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Dispose is queued with BeginInvoke rather than called here, so it runs after this
        ' FormClosed handler has returned.
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Dispose))
    End Sub

    Private Sub OptionsDialog4_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Shared flags are cleared for the duration of loading; IsTrialMode is set back to True at
        ' the end of Load.
        IsTrialMode = False
        IsLocked = False
        ColumnCount = 0
        ' Starts cleared; only enabling the limit radio sets it, to 67.
        StateCodes(47) = 0
        CommandText = "contdoc.tlb"
        TotalBytes = 0
        ' TotalBytes is zeroed before the call and read back afterwards to obtain the count for
        ' the named file.
        ExecuteScalarInt(CommandText, TotalBytes)

        Num = TotalBytes

        If TableExists("") Then
            Cont = 1
        End If
        If Cont = 1 Then

            CommandText = "contdoc.tlb"
            TotalBytes = 0
            ExecuteScalarInt(CommandText, TotalBytes)

            Cp_QP = TotalBytes

        Else
            Cp_QP = 0
        End If

        Me.Text = ""

        TextGroup.Text = Messages(1378)

        HelpToolTip.SetToolTip(CloseButton, Messages(439))
        HelpToolTip.SetToolTip(HelpButton, Messages(185))
        HelpToolTip.SetToolTip(OkButton, Messages(443))

        'indicazioni 
        NoticeLabel.Text = ("  " + Str(Num) + "  " + Messages(1380))

        WarningLabel.Text = "" + UCase(DomainName) + ""

        ' If this changes the radio state, RadioRight_CheckedChanged runs and disables
        ' LimitUpDown.
        DisableLimitRadio.Checked = True

        OptionNoRadio.Text = Messages(953)
        OptionYesRadio.Text = Messages(744)

        Dim asm As String = String.Empty
        Dim cmd As String = String.Empty
        Dim note As String = String.Empty

        ' Any FileTypeCode other than 1 to 4 leaves the description, note and group caption empty.
        Select Case FileTypeCode
            Case 1
                asm = "Each case of the vocabulary may be assigned to a lexeme, as shown below:"
                asm += Environment.NewLine + "the lexemes can be all those which, in the whole corpus"

                asm += Environment.NewLine + "the lexemes may be all those that, in the whole corpus"
                asm += Environment.NewLine + "if a unit lacks a lexeme, it is taken from the next smaller unit"

                cmd = UCase("How to assign the lexemes to the analysisi units")
                note = "As simple as that"
            Case 2
                asm = "Every case of vocabulary may be assigned to a pertinent lexeme, according to criteria:"
                asm += Environment.NewLine + "the lexeme(s) is/are the words or lemmas having the highest frequency"
                asm += Environment.NewLine + "the lexeme(s) is/are the words or lemmas having frequency 2 or higher"
                asm += Environment.NewLine + "the lexeme(s) is/are the words or lemmas having frequency 3 or higher"
                cmd = UCase("How to assign lexemes to the analysis units")
                note = "The mutual information of each feature (expressed as: f * log2(p)) identifies the specificity of each lexeme"
            Case 3
                asm = "Each case of the vocabulary may be assigned to a lexeme according to a criterion of Mutual Information (MI). All linguistic categories may be lexemes."
                asm += Environment.NewLine + "The unit is assigned to the linguistic category (which may also be a lemma or a word form) with the highest MI value"
                asm += Environment.NewLine + "Criterion of maximum MI value for all linguistic features, also including their frequency within a unit."
                cmd = UCase("How to assign the lexemes to the units of analysis?")
                note = "Co-occurrent lexemes"
            Case 4
                asm = "Each case of the vocabulary may be assigned to a lexeme thanks to Co-occurrent Statistics."
                asm += Environment.NewLine + "The unit is assigned to the linguistic category which has the highest CS value with ALL other lexemes assigned to cases of the same text unit."
                asm += Environment.NewLine + "The Co-occurrent Statistics value is the sum of statistics of co-occurrence of each item with the other items in the mini-corpus of each text unit."
                cmd = UCase("How to assign the lexemes to the analysis units")
                note = "Criterion of maximum Co-occurrent Statistics between a lexeme and the other lexemes of the same text unit"
        End Select

        DescriptionBox.Text = asm
        OptionsLabel.Text = note
        OptionsGroup.Text = cmd
        LineThreeLabel.Text = Messages(1472) + " " + Messages(1663)

        CountLabel.Text = Messages(1664)
        LineOneLabel.Text = Messages(1665)
        ModeLabel.Text = Messages(1666)
        LineTwoLabel.Text = Messages(1667)
        LimitGroup.Text = UCase(Messages(1668))
        ModeGroup.Text = Messages(1669)

        CountGroup.Text = Messages(1670)
        LimitLabel.Text = "The minimum " + LCase(Messages(801)) + " of segments must be "

        LineOneLabel.Visible = True
        CountGroup.Visible = True

        FileSizeBytes = 0
        CommandText = "contt.dat"
        ' The first long of contt.dat picks the default CountUpDown value. For example, 350000
        ' falls in 200001 To 500000 and gives 2, 600000 gives 3, and anything up to 200000 gives
        ' 1. The range is 1 to 5 in every branch.
        ReadFirstLong(CommandText, FileSizeBytes)
        Dim Num_ As Single
        Num_ = FileSizeBytes
        Select Case Num_
            Case Is <= 100000
                CountUpDown.Maximum = 5
                CountUpDown.Minimum = 1
                CountUpDown.Value = 1
                CountUpDown.Increment = 1
            Case 100001 To 200000
                CountUpDown.Maximum = 5
                CountUpDown.Minimum = 1
                CountUpDown.Value = 1
                CountUpDown.Increment = 1
            Case 200001 To 500000
                CountUpDown.Maximum = 5
                CountUpDown.Minimum = 1
                CountUpDown.Value = 2
                CountUpDown.Increment = 1
            Case Else 'more than 500.000
                CountUpDown.Maximum = 5
                CountUpDown.Minimum = 1

                CountUpDown.Value = 3
                CountUpDown.Increment = 1

        End Select

        ' Every pass assigns the same values, so the result equals a single pass: range 2 to 10,
        ' starting at 5.
        For n As Short = 2 To 10

            LimitUpDown.Maximum = 10
            LimitUpDown.Minimum = 2
            LimitUpDown.Value = 5
            LimitUpDown.Increment = 1

        Next
        CountUpDown.Visible = True
        CountUpDown.Enabled = True
        OkButton.Focus()

        If TableExists("") Then
            Cont_QP = 1
        Else
            Cont_QP = 0
        End If

        ' The segment count is read only when the table check succeeded.
        If Cont_QP = 1 Then

            CommandText = "NumberOfprintedSegments.tlb"
            FileSizeBytes = 0
            ReadFirstLong(CommandText, FileSizeBytes)

            Num_QP = FileSizeBytes
            If Num_QP < 2 Then
                Cont_QP = 0
            End If

        End If

        Dim VT_cluster As String = "vt_cluster.tlb"
        ' Cont_QP_ becomes 1 when vt_cluster.tlb exists and otherwise keeps its initial 0.
        If TableExists(VT_cluster) Then
            Cont_QP_ = 1
        End If

        IsTrialMode = True

        Dim x = Screen.PrimaryScreen.Bounds.Width
        Dim y = Screen.PrimaryScreen.Bounds.Height

        Dim st As New FormScaler

        ' Controls are repositioned for the primary screen size, passed as height then width.
        st.set_control_pos(Me, y, x)

        ' Theming is applied after scaling, as the final step of Load.
        ApplyTheme(Me)


    End Sub

    Private Sub RadioRight_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DisableLimitRadio.CheckedChanged, EnableLimitRadio.CheckedChanged
        ' Both radios share this handler. Only the radio that became checked acts, so each switch
        ' runs the body once rather than twice.
        If sender.Checked Then

            If EnableLimitRadio.Checked Then

                LimitUpDown.Enabled = True
                ' Disabling the limit later does not clear this code.
                StateCodes(47) = 67

            Else

                LimitUpDown.Enabled = False
                ' The disabled spinner drops to its minimum of 2.
                LimitUpDown.Value = 2

            End If

        End If
    End Sub

    Private Sub OkButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkButton.Click

        EndIndex = 0

        If OptionNoRadio.Checked Then
            ' IsTimedOut is only ever set to True in this class, never cleared.
            IsTimedOut = True
        End If

        ' The spinner's Decimal value is converted to an integer, in the range 1 to 5.
        StateCodes(48) = Convert.ToInt32(CountUpDown.Value)

        Labels(11) = ""

        ' With the limit disabled, 2000 is stored in place of a spinner value. With it enabled,
        ' the spinner's value of 2 to 10 is stored instead, for example 5 if left at its default.
        If DisableLimitRadio.Checked Then
            StateCodes(49) = 2000
        End If

        If EnableLimitRadio.Checked Then

            StateCodes(49) = Convert.ToInt32(LimitUpDown.Value)

        End If
        ' The wait cursor is set before the form closes.
        Cursor.Current = Cursors.WaitCursor

        Me.Close()

    End Sub

    Private Sub HelpButton_Click(sender As Object, e As EventArgs) Handles HelpButton.Click

        MsgBox(" abilita ", MsgBoxStyle.OkOnly)

    End Sub

End Class
