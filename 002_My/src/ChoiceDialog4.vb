''' <summary>
''' A Windows Forms dialog that offers two radio choices plus a CountBox list, and passes the user's
''' pick back through shared AppUtilities fields. On load it fills CountBox either with the distinct
''' Periodo values from Input (LevelIndex 3 or 5) or with the numbers 1 to FileIndex. It then sets
''' the captions and the enabled and checked states from FileTypeCode, LevelIndex,
''' ConnectFailureCode, LastErrorCode and entries of Labels. Confirm writes LastErrorCode 1 or 2,
''' plus Labels(19), Labels(62), ConnectFailureCode or RetryCount depending on the path, and cancel
''' writes 3. Callers therefore set these shared values before showing the form and read them after
''' it closes.
''' </summary>
Friend NotInheritable Class ChoiceDialog4

    Private Sub ChoiceDialog4_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        CountBox.Visible = True

        Dim W_i As Integer, W_dati As DataTable
        Dim T_1 As String = "", T_1s As String = "", T_1n As String = ""
        Dim W_t1 As Integer
        Dim W_maxrighe As Integer = 0

        ' Levels 3 and 5 both list the periods and differ only in width here, but level 5 also
        ' records the row count and gates PrimaryOption.
        If AppUtilities.LevelIndex = 3 Then
            CountBox.Width = 100
            AppUtilities.CommandText = "SELECT DISTINCT Periodo FROM Input"
            W_dati = AppUtilities.FillDataTable(AppUtilities.CommandText)
            For W_i = 0 To W_dati.Rows.Count - 1
                CountBox.Items.Add(W_dati.Rows(W_i).Item(0))
            Next W_i
            ' Preselects the first period, which assumes the query returned at least one row,
            ' since Rows(0) throws on an empty table.
            CountBox.Text = W_dati.Rows(0).Item(0)

        ElseIf AppUtilities.LevelIndex = 5 Then

            ' PrimaryOption starts enabled at level 5 only when LastErrorCode arrives as 544,
            ' though later checks on IsCollapsed and Labels can still change it.
            If AppUtilities.LastErrorCode = 544 Then
                PrimaryOption.Enabled = True
            Else
                PrimaryOption.Enabled = False
            End If

            CountBox.Width = 110
            AppUtilities.CommandText = "SELECT DISTINCT Periodo FROM Input"
            W_dati = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' The row count is kept for the 544 caption set further down, so that caption shows
            ' how many periods exist.
            W_maxrighe = W_dati.Rows.Count
            For W_i = 0 To W_dati.Rows.Count - 1
                CountBox.Items.Add(W_dati.Rows(W_i).Item(0))
            Next W_i
            CountBox.Text = W_dati.Rows(0).Item(0)
        Else
            ' Str gives non-negative numbers a leading space, so FileIndex 3 yields " 1", " 2" and
            ' " 3". ConfirmButton reads them with Val, which ignores that space. If FileIndex is
            ' below 1 the list stays empty while the text is still " 1".
            For W_i = 1 To AppUtilities.FileIndex
                CountBox.Items.Add(Str(W_i))
            Next W_i
            CountBox.Text = Str(1)
        End If

        Me.Text = LG_TB_IA_WD

        ' A FileTypeCode outside 1 to 4 leaves the designer captions. When Labels(0) equals
        ' LG_ITA_SHORT, each case swaps in the alternate secondary text.
        Select Case AppUtilities.FileTypeCode
            Case 1
                If AppUtilities.LevelIndex = 3 Then PrimaryOption.Text = LG_TB_IA_OP1_1 Else PrimaryOption.Text = LG_TB_IA_OP1_2
                SecondaryOption.Text = LG_TB_IA_OP2_1
                If AppUtilities.Labels(0) = LG_ITA_SHORT Then SecondaryOption.Text = LG_TB_IA_OP2_2
            Case 2
                If AppUtilities.LevelIndex = 3 Then PrimaryOption.Text = LG_TB_IA_OP1_3 Else PrimaryOption.Text = LG_TB_IA_OP1_4
                SecondaryOption.Text = LG_TB_IA_OP2_3
                If AppUtilities.Labels(0) = LG_ITA_SHORT Then SecondaryOption.Text = LG_TB_IA_OP2_4
            Case 3
                If AppUtilities.LevelIndex = 3 Then PrimaryOption.Text = LG_TB_IA_OP1_5 Else PrimaryOption.Text = LG_TB_IA_OP1_6
                SecondaryOption.Text = LG_TB_IA_OP2_5
                If AppUtilities.Labels(0) = LG_ITA_SHORT Then SecondaryOption.Text = LG_TB_IA_OP2_6
            Case 4
                If AppUtilities.LevelIndex = 3 Then PrimaryOption.Text = LG_TB_IA_OP1_7 Else PrimaryOption.Text = LG_TB_IA_OP1_8
                SecondaryOption.Text = LG_TB_IA_OP2_7
                If AppUtilities.Labels(0) = LG_ITA_SHORT Then SecondaryOption.Text = LG_TB_IA_OP2_8
        End Select

        ' The 335 and 331 cases overwrite the captions just chosen. Because they are tested first,
        ' the Else block, including theming and the later Labels checks, runs only when neither
        ' matches.
        If AppUtilities.LevelIndex = 3 And AppUtilities.ConnectFailureCode = 335 Then
            Me.Text = LG_TB_IA_WD_RM
            Select Case AppUtilities.FileTypeCode
                Case 1 : PrimaryOption.Text = IA_RDC
                    SecondaryOption.Text = LG_TB_IA_OP2_2_RM
                Case 2 : PrimaryOption.Text = IM_CDR
                    SecondaryOption.Text = LG_TB_IA_OP2_4_RM
                Case 3 : PrimaryOption.Text = IF_RC
                    SecondaryOption.Text = LG_TB_IA_OP2_6_RM
                Case 4
                    PrimaryOption.Text = LC_FC
                    SecondaryOption.Text = LG_TB_IA_OP2_8_RM
            End Select
            ' In the 335 case the list is shown, SecondaryOption is preselected, and CountBox sits
            ' 10 pixels to the right of it.
            SecondaryOption.Visible = True : CountBox.Visible = True
            SecondaryOption.Checked = True
            CountBox.Left = SecondaryOption.Left + SecondaryOption.Width + 10

        ElseIf AppUtilities.LevelIndex = 3 And AppUtilities.ConnectFailureCode = 331 Then

            Me.Text = LG_TB_IA_WD_RM
            PrimaryOption.Checked = True
            Select Case AppUtilities.FileTypeCode
                Case 1 : PrimaryOption.Text = IA_RDC
                    SecondaryOption.Text = LG_TB_IA_OP2_2_RM
                Case 2 : PrimaryOption.Text = IM_CDR
                    SecondaryOption.Text = LG_TB_IA_OP2_4_RM
                Case 3 : PrimaryOption.Text = IF_RC
                    SecondaryOption.Text = LG_TB_IA_OP2_6_RM
                Case 4
                    PrimaryOption.Text = LC_FC
                    SecondaryOption.Text = LG_TB_IA_OP2_8_RM
            End Select
            ' In the 331 case only the primary choice remains: it is checked and moved down 20
            ' pixels, while the secondary option and the list are hidden.
            PrimaryOption.Top = PrimaryOption.Top + 20
            SecondaryOption.Visible = False : CountBox.Visible = False

            CountBox.Left = SecondaryOption.Left + SecondaryOption.Width + 10

        Else

            If AppUtilities.LevelIndex = 3 And AppUtilities.ConnectFailureCode = 332 Then

                Me.Text = "."
                PrimaryOption.Enabled = True
                SecondaryOption.Checked = True
                Select Case AppUtilities.FileTypeCode
                    Case 1 : SecondaryOption.Text = LG_TB_IA_OP2_1_RM
                        T_1 = LG_TB_IA_OP2_1
                    Case 2 : SecondaryOption.Text = LG_TB_IA_OP2_3_RM
                        T_1 = LG_TB_IA_OP2_3
                    Case 3 : SecondaryOption.Text = LG_TB_IA_OP2_5_RM
                        T_1 = LG_TB_IA_OP2_5
                    Case 4
                        SecondaryOption.Text = LG_TB_IA_OP2_7_RM
                        T_1 = LG_TB_IA_OP2_7
                End Select

                AppUtilities.CommandText = "SELECT Periodo FROM Tabella"
                AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                AppUtilities.CapitalizeWord(AppUtilities.Messages(1489))
                AppUtilities.CapitalizeWord(AppUtilities.Messages(855))
                Call Strings.Left(AppUtilities.Messages(600), Len(AppUtilities.Messages(600)) - 1)
                ' The primary caption concatenates the type-specific base text chosen in the
                ' Select above with a shared suffix.
                PrimaryOption.Text = T_1 & LG_TB_IA_OP2_2_RM

                AppUtilities.FileSizeBytes = 0

            End If

            If AppUtilities.LevelIndex = 3 And AppUtilities.ConnectFailureCode = 333 Then

                Me.Text = LG_TB_IA_WD_RM
                SecondaryOption.Checked = True
                PrimaryOption.Enabled = True : W_t1 = 0
                AppUtilities.CommandText = ""
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, W_t1)

                Select Case AppUtilities.FileTypeCode
                    Case 1
                        SecondaryOption.Text = LG_TB_IA_OP2_1_RM
                        T_1s = LG_TB_IA_OP2_1 : T_1n = IA_RDC
                    Case 2
                        SecondaryOption.Text = LG_TB_IA_OP2_3_RM
                        T_1s = LG_TB_IA_OP2_3 : T_1n = IM_CDR
                    Case 3
                        SecondaryOption.Text = LG_TB_IA_OP2_5_RM
                        T_1s = LG_TB_IA_OP2_5 : T_1n = IF_RC
                    Case 4
                        SecondaryOption.Text = LG_TB_IA_OP2_7_RM
                        T_1s = LG_TB_IA_OP2_7 : T_1n = LC_FC
                End Select

                AppUtilities.CommandText = "SELECT Periodo FROM Tabella"
                AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                AppUtilities.CapitalizeWord(AppUtilities.Messages(1489))
                AppUtilities.CapitalizeWord(AppUtilities.Messages(855))
                ' For example, W_t1 = 600 gives the base text plus LG_TB_IA_OP2_2_RM. W_t1 = 120
                ' gives T_1n & LG_TB_IA_OP2_15_RM & "120" & LG_TB_IA_OP2_16_RM, with Trim removing
                ' the space Str adds.
                If W_t1 > 500 Then
                    PrimaryOption.Text = T_1s & LG_TB_IA_OP2_2_RM
                Else
                    PrimaryOption.Text = T_1n & LG_TB_IA_OP2_15_RM & Trim(Str(W_t1)) & LG_TB_IA_OP2_16_RM
                End If
                AppUtilities.FileSizeBytes = 0

            End If

            ' At level 5 with code 544, a list of 12 periods makes the primary caption
            ' LG_TB_IA_OP3_5 & "12" & LG_TB_IA_OP3_6. Both options move 10 pixels left.
            If AppUtilities.LevelIndex = 5 And AppUtilities.LastErrorCode = 544 Then

                Me.Text = AppUtilities.Messages(1410)
                SecondaryOption.Text = LG_TB_IA_OP4_1
                PrimaryOption.Text = LG_TB_IA_OP3_5 & W_maxrighe & LG_TB_IA_OP3_6
                SecondaryOption.Left = SecondaryOption.Left - 10
                PrimaryOption.Left = PrimaryOption.Left - 10

            End If

            ' ApplyTheme is reached only in this branch, so the 335 and 331 layouts are never
            ' passed to it.
            Call AppUtilities.ApplyTheme(Me)

            ' The order matters here: this disable can be undone by the Labels(0) = OS blocks
            ' below, which set Enabled True, and redone by the final Labels(14) check.
            If AppUtilities.IsCollapsed = True Then PrimaryOption.Enabled = False

            If AppUtilities.LevelIndex = 5 And AppUtilities.LastErrorCode = 544 Then
                ' The 544 layout already moved SecondaryOption 10 pixels left, so the list is
                ' placed without the usual 10-pixel gap.
                CountBox.Left = SecondaryOption.Left + SecondaryOption.Width
            Else
                CountBox.Left = SecondaryOption.Left + SecondaryOption.Width + 10
            End If
            ' With Labels(0) = OS, primary becomes the default. Each Labels(20) block below (ST,
            ' VC or empty) switches back to secondary, and at most one of those can match.
            If AppUtilities.Labels(0) = OS Then
                PrimaryOption.Checked = True
                SecondaryOption.Checked = False
            End If

            If AppUtilities.Labels(0) = OS And AppUtilities.Labels(20) = ST Then
                PrimaryOption.Text = LG_TB_IA_OP3_3
                PrimaryOption.Enabled = True
                SecondaryOption.Text = LG_TB_IA_OP1_10
                SecondaryOption.Checked = True
            End If

            If AppUtilities.Labels(0) = OS And AppUtilities.Labels(20) = VC Then
                ' Str(FileIndex) carries a leading space for non-negative values, which sits
                ' between the two caption parts.
                PrimaryOption.Text = LG_TB_IA_OP3_4 & Str(AppUtilities.FileIndex) & LG_TB_IA_OP3_44
                PrimaryOption.Enabled = True
                SecondaryOption.Text = LG_TB_IA_OP1_10
                SecondaryOption.Checked = True
            End If

            If AppUtilities.Labels(0) = OS And AppUtilities.Labels(20) = "" Then
                PrimaryOption.Text = ""
                PrimaryOption.Enabled = True
                SecondaryOption.Text = ""
                SecondaryOption.Checked = True
            End If

            ' Placed last, this check overrides every earlier enable of PrimaryOption.
            If AppUtilities.Labels(14) = MC Then
                PrimaryOption.Enabled = False
            End If

        End If

    End Sub
    Private Sub CancelDialogButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelDialogButton.Click

        ' Code 3 tells the caller the dialog was cancelled. Confirm uses only 1 and 2.
        AppUtilities.LastErrorCode = 3

        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ConfirmButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ConfirmButton.Click

        ' The 544 path is handled before the general level-3/5 path and maps the choices the other
        ' way: secondary stores the trimmed period and returns 1, and primary returns 2. It does
        ' not reset ConnectFailureCode.
        If AppUtilities.LevelIndex = 5 And AppUtilities.LastErrorCode = 544 Then
            If SecondaryOption.Checked = True Then
                AppUtilities.Labels(19) = Trim(CountBox.Text)
                AppUtilities.LastErrorCode = 1
            Else
                AppUtilities.LastErrorCode = 2
            End If
            Me.Close() : Me.Dispose()
            Exit Sub
        End If

        ' At levels 3 and 5 the result is always 2. The caller tells the choice apart by
        ' Labels(19), which holds a period or is empty, and by Labels(62), which is empty or
        ' "NORM".
        If AppUtilities.LevelIndex = 3 Or AppUtilities.LevelIndex = 5 Then
            AppUtilities.ConnectFailureCode = 0
            AppUtilities.Labels(62) = String.Empty
            If SecondaryOption.Checked = True Then
                AppUtilities.Labels(19) = Trim(CountBox.Text)
            Else
                AppUtilities.Labels(19) = String.Empty : AppUtilities.Labels(62) = "NORM"
            End If

            AppUtilities.LastErrorCode = 2

            Me.Close() : Me.Dispose()
            Exit Sub
        End If

        ' At other levels, primary is refused while TimestampBuffer(13) is 3: the message shows
        ' and the form stays open. Otherwise the result is 1.
        If PrimaryOption.Checked = True Then
            If AppUtilities.TimestampBuffer(13) = 3 Then MsgBox(LG_TB_IA_OP3, MsgBoxStyle.OkOnly) : Exit Sub
            AppUtilities.LastErrorCode = 1 : Me.Close() : Me.Dispose()
        Else
            ' Text that Val reads below 1, such as "" or " 0", leaves the dialog open without a
            ' message. " 2" sets RetryCount to 2 and the result to 2.
            If Val(CountBox.Text) < 1 Then Exit Sub
            AppUtilities.RetryCount = CInt(Val(CountBox.Text)) : AppUtilities.LastErrorCode = 2
            Me.Close() : Me.Dispose()
        End If

    End Sub

    Private Sub PrimaryOption_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PrimaryOption.CheckedChanged
        ' The same TimestampBuffer(13) warning shows when primary is checked. Because it does not
        ' uncheck the option, ConfirmButton repeats the check before accepting it.
        If AppUtilities.LevelIndex = 3 Then Exit Sub
        If PrimaryOption.Checked = True Then
            If AppUtilities.TimestampBuffer(13) = 3 Then MsgBox(LG_TB_IA_OP3, MsgBoxStyle.OkOnly) : Exit Sub
        End If

    End Sub

End Class
