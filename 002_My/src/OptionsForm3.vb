Partial Friend NotInheritable Class OptionsForm3
    ''' <summary>
    ''' Result of the TRASFORMAALU query, read once in Load. Most option thresholds in
    ''' check_stemming_lemmat (30, 50, DefaultPrecision, 3000, 5000, 10000) are tested against this
    ''' stored value.
    ''' </summary>
    Private NC01 As Integer
    ''' <summary>
    ''' Result of the esclusione_nomi_aggettivi query. Load uses it only to gate ThirdModeRadio (the
    ''' 50 to 10000 range test, then the below-50 check) and to fill ThirdValueLabel.
    ''' </summary>
    Private nC As Integer
    ''' <summary>
    ''' Result of the PROGR query. Below 50 it removes the second mode in Load.
    ''' </summary>
    Private metodo2 As Integer
    Private TableFlag As Short
    ''' <summary>
    ''' Result of fa_combina_gruppi, queried only when TDM_Trasf_BOW exists; otherwise 0. It is
    ''' shown in SecondValueLabel and a value below 1 clears TrasfID_BOW.
    ''' </summary>
    Private FreqCorpus As Integer
    ''' <summary>
    ''' Flag of 0 or 1. It starts as the existence of TDM_Trasf_BOW and is cleared when FreqCorpus
    ''' is below 1 or LRL is below 2.
    ''' </summary>
    Private TrasfID_BOW As Short
    ''' <summary>
    ''' Value returned by ReadSecondColumnLong over the whole TDM_Trasf_BOW table.
    ''' </summary>
    Private LRL As Integer
    Private TrasfID_NA As Short
    Private StopFL_BOW As Integer
    Private StopFL_NA As Integer
    Private GrInt As Short
    ''' <summary>
    ''' Lower-cased prefixes for SecondOptionLabel and ThirdOptionLabel, set in Load by
    ''' FileTypeCode. There is no Case Else, so for codes other than 1 to 4 they stay unset.
    ''' </summary>
    Private nonex_TE_All As String
    Private nonex_TEXT_codi As String

    Private Sub Close_form(sender As Object, e As EventArgs) Handles CancelButton.Click
        ' 0 is the same code OK leaves when no option is checked.
        AppUtilities.EndIndex = 0
        ' Close raises FormClosed, which schedules Dispose, so this instance is finished after
        ' Cancel.
        Me.Close()
    End Sub

    Private Sub OptionsForm3_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Disposing on close means this instance cannot be shown again, so a new OptionsForm3 is
        ' needed each time.
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Dispose))
    End Sub

    Private Sub OptionsForm3_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    ' AL CARICAMENTO
    Private Sub OptionsForm3_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The three counts are read before any control is touched, because both the captions and
        ' the enable rules below depend on them.
        AppUtilities.CommandText = "TRASFORMAALU"
        AppUtilities.FileSizeBytes = 0
        ' The shared value is zeroed before each query so a call that leaves it untouched does not
        ' pass on the previous query's result.
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        NC01 = CInt(AppUtilities.FileSizeBytes)
        AppUtilities.CommandText = "esclusione_nomi_aggettivi"
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        nC = CInt(AppUtilities.FileSizeBytes)
        Dim tableName As String
        Dim screenWidth As Integer, screenHeight As Integer
        Dim scaler As FormScaler
        ' This is only the initial range test; the checks after the TrasfID_BOW block can change
        ' ThirdModeRadio again.
        If nC >= 50 And nC <= 10000 And NC01 <= 5000 Then
            ThirdModeRadio.Enabled = True
        Else
            ThirdModeRadio.Enabled = False
        End If
        AppUtilities.CommandText = "PROGR"
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        metodo2 = CInt(AppUtilities.FileSizeBytes)
        ' TableFlag serves only to decide whether fa_combina_gruppi is queried. A missing table
        ' leaves FreqCorpus at 0.
        TableFlag = 0
        tableName = "TDM_Trasf_BOW"
        If AppUtilities.TableExists(tableName) Then
            TableFlag = 1
        End If
        If TableFlag = 1 Then
            AppUtilities.CommandText = "fa_combina_gruppi"
            AppUtilities.FileSizeBytes = 0
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            FreqCorpus = CInt(AppUtilities.FileSizeBytes)
        Else
            FreqCorpus = 0
        End If
        '
        Me.Text = AppUtilities.Messages(1031)
        ToolTipHelp.SetToolTip(CancelButton, AppUtilities.Messages(439))
        ToolTipHelp.SetToolTip(HelpButton, AppUtilities.Messages(185))
        FirstOptionRadio.Text = "*"
        SecondOptionRadio.Text = AppUtilities.Messages(979)
        FirstOptionLabel.Text = AppUtilities.Messages(979)
        ToolTipHelp.SetToolTip(OkButton, AppUtilities.Messages(443))
        '
        Select Case AppUtilities.FileTypeCode
            Case 1
                ModeGroup.Text = UCase("Co-words analysis IN A")
                OptionsGroup.Text = UCase("Thematic analysis IN A")
            Case 2
                ModeGroup.Text = UCase("Co-words analysis")
                OptionsGroup.Text = UCase("INDEPENDENT ANALYSIS")
            Case 3
                ModeGroup.Text = UCase("АНАЛИЗ   КОСЛОВ")
                OptionsGroup.Text = UCase("УСТАНОВКА  АНАЛИЗА   В")
            Case 4
                ModeGroup.Text = UCase("Co-words analysis en A")
                OptionsGroup.Text = UCase("Thematic analysis en A")
        End Select
        '
        ThirdModeLabel.Text = LCase(AppUtilities.Messages(1380)) + " terms extracted using LEMMATIZATION (nouns-adjectives)  "
        SecondModeLabel.Text = LCase(AppUtilities.Messages(313)) + " multi-terms as a single terms"
        FirstModeLabel.Text = LCase(AppUtilities.Messages(1360)) + " words (bag of words) without transformation"
        '
        ThirdValueLabel.Text = AppUtilities.Messages(1360) + " X>" + Str(nC)
        SecondValueLabel.Text = AppUtilities.Messages(1160) + " X/a>" + Str(FreqCorpus)
        FirstValueLabel.Text = AppUtilities.Messages(1380) + " X>" + Str(NC01)
        StatusLabel.Text = AppUtilities.Messages(308) + " X>" + Str(metodo2)
        '
        FirstOptionRadio.Enabled = True
        SecondOptionRadio.Enabled = False
        FirstOptionRadio.Checked = True
        FirstModeRadio.Checked = True
        SecondModeRadio.Checked = False
        '
        TrasfID_BOW = 0
        tableName = "TDM_Trasf_BOW"
        If AppUtilities.TableExists(tableName) Then
            TrasfID_BOW = 1
        End If
        ' FreqCorpus is 0 when TDM_Trasf_BOW is missing, and a count below 1 is treated the same
        ' as no table.
        If FreqCorpus < 1 Then TrasfID_BOW = 0
        '
        If TrasfID_BOW = 0 And AppUtilities.ExportFormat <> 3 Then
            FirstModeRadio.Enabled = False
            ThirdModeRadio.Enabled = False
            FirstOptionRadio.Checked = True
            SecondOptionRadio.Enabled = False
        End If
        '
        If TrasfID_BOW = 1 Then
            AppUtilities.CommandText = "SELECT * FROM TDM_Trasf_BOW"
            AppUtilities.FileSizeBytes = 0
            AppUtilities.ReadSecondColumnLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            LRL = CInt(AppUtilities.FileSizeBytes)
            ' This runs after the mode radios were set from TrasfID_BOW, so LRL < 2 only feeds the
            ' SecondOptionRadio test below.
            If LRL < 2 Then TrasfID_BOW = 0  'se non c'è un costante metto traslaz a zero  
        End If
        '
        TrasfID_NA = 0
        tableName = "TDM_Trasf_NA"
        If AppUtilities.TableExists(tableName) Then
            TrasfID_NA = 1
        End If
        If TrasfID_BOW <> 0 Or TrasfID_NA <> 0 Then SecondOptionRadio.Enabled = True

        Select Case AppUtilities.FileTypeCode
            Case 1
                nonex_TE_All = "Network"
                nonex_TEXT_codi = "Clustering"
            Case 2
                nonex_TE_All = "Network"
                nonex_TEXT_codi = "Clustering"
            Case 3
                nonex_TE_All = "Network"
                nonex_TEXT_codi = "Кластеризация"
            Case 4
                nonex_TE_All = "Network"
                nonex_TEXT_codi = "Classification"
        End Select
        '
        If NC01 >= 50 Then
            FirstModeRadio.Enabled = True
        Else
            FirstModeRadio.Enabled = False
            SecondModeRadio.Checked = True
        End If
        '
        If metodo2 < 50 Then
            SecondModeRadio.Enabled = False
            SecondModeRadio.Checked = False
            ThirdModeRadio.Enabled = True
        End If
        '
        If nC < 50 Then
            ThirdModeRadio.Enabled = False
        End If
        '
        check_stemming_lemmat()
        ' The primary screen size is passed to FormScaler so the layout is sized to that display
        ' before the theme is applied.
        screenWidth = Screen.PrimaryScreen.Bounds.Width
        screenHeight = Screen.PrimaryScreen.Bounds.Height
        scaler = New FormScaler()
        ' ScaleForm takes the height before the width.
        scaler.ScaleForm(Me, screenHeight, screenWidth)
        AppUtilities.ApplyTheme(Me)
        ' Set only after the mode radios have been checked and unchecked above. Those
        ' CheckedChanged events therefore skip check_stemming_lemmat, and the option list is built
        ' once by the explicit call.
        AppUtilities.IsTrialMode = True
        '
    End Sub
    Private Sub ModeRadio_Changed(sender As Object, e As EventArgs) Handles SecondModeRadio.CheckedChanged, FirstModeRadio.CheckedChanged, ThirdModeRadio.CheckedChanged
        If AppUtilities.IsTrialMode = False Then
        End If
    End Sub
    '
    Private Sub check_stemming_lemmat()
        Dim LL2 As Boolean, LL3 As Boolean
        Dim dt As DataTable
        Dim rowCount As Long
        Dim shortText As String
        Dim tableName As String
        ' With every mode disabled all options are cleared, so OK can only return EndIndex 0.
        If FirstModeRadio.Enabled = False And SecondModeRadio.Enabled = False And ThirdModeRadio.Enabled = False Then
            SecondOptionLabel.Text = "not available"
            FirstOptionLabel.Text = "not available"
            ThirdOptionLabel.Text = "not available"
            FirstOptionRadio.Enabled = False
            SecondOptionRadio.Enabled = False
            ThirdOptionRadio.Enabled = False
            FirstOptionRadio.Checked = False
            SecondOptionRadio.Checked = False
            ThirdOptionRadio.Checked = False
            MsgBox("No analysis type is available for this corpus.")
            Exit Sub
        End If
        '   
        '==========================================
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        '
        FirstOptionRadio.Enabled = True
        SecondOptionRadio.Enabled = True
        ThirdOptionRadio.Enabled = True
        '
        AppUtilities.CommandText = "TRASFORMAALU"
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        LL2 = True
        ' LL2 turns false only when the TRASFORMAALU count is below 50 and the vocabulary table
        ' also has fewer rows than DefaultPrecision. ColumnMode 1 reads the document table, any
        ' other value the context table.
        If AppUtilities.FileSizeBytes < 50 Then
            If AppUtilities.ColumnMode = 1 Then
                AppUtilities.CommandText = "SELECT *  FROM TDM_Tit_Voc_DOCs"
            Else
                AppUtilities.CommandText = "SELECT *  FROM TDM_Tit_Voc_CTX"
            End If
            ' The whole vocabulary table is loaded just to count its rows against
            ' DefaultPrecision.
            dt = AppUtilities.FillDataTable(AppUtilities.CommandText)
            rowCount = dt.Rows.Count
            If rowCount < AppUtilities.DefaultPrecision Then LL2 = False
        End If
        '
        AppUtilities.CommandText = "esclusione_nomi_aggettivi"
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        LL3 = False
        ' The range is inclusive, so 20 and 99999 both set LL3.
        If AppUtilities.FileSizeBytes >= 20 And AppUtilities.FileSizeBytes <= 99999 Then LL3 = True
        '
        If FirstModeRadio.Checked = True Then
            '
            SecondOptionLabel.Text = LCase(nonex_TE_All) & " analysis of terms ( lemmatized with nouns and adjectives ONLY) "
            ' First mode rules: the first option needs NC01 from DefaultPrecision to 3000, the
            ' second from DefaultPrecision to 5000, and the third from 50 to 5000.
            FirstOptionLabel.Text = LCase(AppUtilities.Messages(1579)) & " co-words analysis with nouns and adjectives  X/A or A/A "
            ThirdOptionLabel.Text = LCase(nonex_TEXT_codi) & " analysis of terms (lemmatized with nouns and adjectives ONLY) "
            '
            If NC01 < AppUtilities.DefaultPrecision Or NC01 > 3000 Then
                FirstOptionRadio.Enabled = False
                FirstOptionRadio.Checked = False
                SecondOptionLabel.Text = LCase(nonex_TE_All) & " analysis of terms (not lemmatized) "
            Else
                SecondOptionLabel.Text = LCase(nonex_TE_All) & " analysis of terms ( lemmatized with nouns and adjectives ONLY) "
            End If
            '
            If NC01 < AppUtilities.DefaultPrecision Or NC01 > 5000 Then
                SecondOptionRadio.Enabled = False
                SecondOptionRadio.Checked = False
            End If
            '
            If NC01 < 50 Or NC01 > 5000 Then
                ThirdOptionRadio.Enabled = False
                ThirdOptionRadio.Checked = False
            End If
            '
        ElseIf SecondModeRadio.Checked = True Then
            ' String.Remove(0, 6) drops the first six characters and throws
            ' ArgumentOutOfRangeException if message 1080 is shorter than six.
            shortText = AppUtilities.Messages(1080).Remove(0, 6)
            ' Second mode rules: first option 30 to 5000, second 50 to 5000, and third
            ' DefaultPrecision to 5000 plus an existing TDM_Trasf_BOW. A false LL2 removes the
            ' first two options.
            SecondOptionLabel.Text = LCase(shortText) & " co-words analysis of text * words (bag of words) "
            FirstOptionLabel.Text = LCase(AppUtilities.Messages(1430)) & " co-words analysis on A * A "
            ThirdOptionLabel.Text = LCase(AppUtilities.Messages(1221)) & " co-words analysis ordered term-context/term "

            ' For example, NC01 = 40 keeps the first option here but fails the 50 lower bound for
            ' the second.
            If NC01 < 30 Or NC01 > 5000 Then
                FirstOptionRadio.Enabled = False
                FirstOptionRadio.Checked = False
            End If
            '
            If NC01 < 50 Or NC01 > 5000 Then
                SecondOptionRadio.Enabled = False
                SecondOptionRadio.Checked = False
            End If
            If NC01 < AppUtilities.DefaultPrecision Or NC01 > 5000 Then
                ThirdOptionRadio.Enabled = False
                ThirdOptionRadio.Checked = False
            End If
            '
            If LL2 = False Then
                FirstOptionRadio.Enabled = False
                FirstOptionRadio.Checked = False
                SecondOptionRadio.Enabled = False
                SecondOptionRadio.Checked = False
            End If
            '
            tableName = "TDM_Trasf_BOW"
            If Not AppUtilities.TableExists(tableName) Then
                ThirdOptionRadio.Enabled = False
                ThirdOptionRadio.Checked = False
            End If
            '
        ElseIf ThirdModeRadio.Checked = True Then
            ' Third mode rules: LL3 and NC01 from 30 to 5000 decide the third option. The second
            ' option allows NC01 up to 10000 instead of 5000.
            SecondOptionLabel.Text = LCase(AppUtilities.Messages(30)) & " X>"
            FirstOptionLabel.Text = LCase(AppUtilities.Messages(21)) & " X>=30  and X<=5000  "
            ThirdOptionLabel.Text = LCase(nonex_TEXT_codi) & " analysis of terms (lemmatized with nouns and adjectives ONLY) "
            If LL3 And NC01 >= 30 And NC01 <= 5000 Then
                ThirdOptionRadio.Enabled = True
            Else
                ThirdOptionRadio.Enabled = False
            End If
            If LL2 = False Then
                ThirdOptionRadio.Enabled = False
                ThirdOptionRadio.Checked = False
            End If
            If NC01 < 30 Or NC01 > 5000 Then
                FirstOptionRadio.Enabled = False
                FirstOptionRadio.Checked = False
            End If
            If NC01 < AppUtilities.DefaultPrecision Or NC01 > 10000 Then
                SecondOptionRadio.Enabled = False
                SecondOptionRadio.Checked = False
            End If
            tableName = "TDM_Trasf_BOW"
            If Not AppUtilities.TableExists(tableName) Then
                AppUtilities.CommandText = "PROGR"
                AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                ' Without TDM_Trasf_BOW, a PROGR count above 10000 together with NC01 above 5000
                ' also rules out the second option.
                If AppUtilities.FileSizeBytes > 10000 And NC01 > 5000 Then
                    ' For example, NC01 = 6000 passes the DefaultPrecision to 10000 test above.
                    ' With no TDM_Trasf_BOW and a PROGR count of 12000, the second option is still
                    ' removed here.
                    SecondOptionRadio.Enabled = False
                    SecondOptionRadio.Checked = False
                End If
            End If
            '
        End If
        '
        SecondOptionLabel.Text = LTrim(SecondOptionLabel.Text)
        FirstOptionLabel.Text = LTrim(FirstOptionLabel.Text)
        ThirdOptionLabel.Text = LTrim(ThirdOptionLabel.Text)
        '
        If ThirdModeRadio.Checked = True Then
            ' Whatever the third-mode branch decided above, the third option ends disabled,
            ' unchecked and labelled "not available" whenever the third mode is checked.
            ThirdOptionRadio.Enabled = False
            ThirdOptionRadio.Checked = False
            ThirdOptionLabel.Text = "not available"
        ElseIf FirstModeRadio.Checked = False And SecondModeRadio.Checked = False Then
            ' Reached only when no mode is checked, for example after Load's tests uncheck the
            ' second mode. The third option is then enabled.
            ThirdOptionRadio.Enabled = True
        End If
        '
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    '
    Private Sub ModeRadio_CheckedChanged(sender As Object, e As EventArgs) Handles SecondModeRadio.CheckedChanged, FirstModeRadio.CheckedChanged, ThirdModeRadio.CheckedChanged
        If AppUtilities.IsTrialMode = False Then
        Else
            ' The option list is rebuilt on each mode change only after Load has set IsTrialMode,
            ' so the result always matches the mode now checked.
            check_stemming_lemmat()
        End If
    End Sub
    '
    Private Sub brn3_Choose(sender As Object, e As EventArgs) Handles OkButton.Click
        ' EndIndex encodes mode and option as tens and units, for example second mode with third
        ' option gives 23. If the checked mode has no checked option, it stays 0.
        AppUtilities.EndIndex = 0
        AppUtilities.ExportFormat = 0
        '
        If FirstModeRadio.Checked = True Then
            If FirstOptionRadio.Checked = True Then
                AppUtilities.EndIndex = 11
            ElseIf SecondOptionRadio.Checked = True Then
                AppUtilities.EndIndex = 12
            ElseIf ThirdOptionRadio.Checked = True Then
                AppUtilities.EndIndex = 13
            End If
            '
        ElseIf SecondModeRadio.Checked = True Then
            If FirstOptionRadio.Checked = True Then
                AppUtilities.EndIndex = 21
            ElseIf SecondOptionRadio.Checked = True Then
                AppUtilities.EndIndex = 22
            ElseIf ThirdOptionRadio.Checked = True Then
                AppUtilities.EndIndex = 23
            End If

        ElseIf ThirdModeRadio.Checked = True Then
            If FirstOptionRadio.Checked = True Then
                AppUtilities.EndIndex = 31
            ElseIf SecondOptionRadio.Checked = True Then
                AppUtilities.EndIndex = 32
            ElseIf ThirdOptionRadio.Checked = True Then
                AppUtilities.EndIndex = 33
            End If
        End If
        '
        AppUtilities.ExportFormat = 4
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' The wait cursor is set just before closing, and this handler does not restore it.
        Me.Close()

    End Sub
    '
    Private Sub HelpButton_Click(sender As Object, e As EventArgs) Handles HelpButton.Click
        ' The help button shows only this fixed English message and does not use the Messages
        ' table.
        MsgBox("Choose the type of analysis, then click OK.")
    End Sub

End Class
