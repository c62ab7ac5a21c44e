Partial Class MainForm15
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These WithEvents fields let the form's controls raise events into handlers; the Handles
    ''' clauses shown attach to bt_SAVE and show_SepXL.
    ''' </summary>
    Friend WithEvents v_AUTHOR_NAMES As CheckBox
    Friend WithEvents opt_NO_LABELS As RadioButton
    Friend WithEvents v_POS_c As CheckBox
    Friend WithEvents v_AUTORI As CheckBox
    Friend WithEvents remove_PO As CheckBox
    Friend WithEvents remove_PA As CheckBox
    Friend WithEvents v_WEIGHT As CheckBox
    Friend WithEvents chk_FRQ As CheckBox
    Friend WithEvents ChK3_COLT As CheckBox
    ''' <summary>
    ''' Besides its tooltip and click handler, show_SepXL's font size gates cmb_COLS_t: at 20 points
    ''' or more, OnSubmitClick keeps that combo disabled.
    ''' </summary>
    Friend WithEvents show_SepXL As CheckBox
    Friend WithEvents radio_L_COLS As RadioButton
    Friend WithEvents rb_txtLAB_r As RadioButton
    Friend WithEvents rb_txtFAL_r As RadioButton
    ''' <summary>
    ''' cmb_COLS_r holds the selected column name; its text is spliced into the queries of
    ''' OnSubmitClick and LoadMatches.
    ''' </summary>
    Friend WithEvents cmb_COLS_r As ComboBox
    Friend WithEvents cmb_FROM_c As ComboBox
    ''' <summary>
    ''' cmb_COLS_t is filled from a query keyed on cmb_COLS_r and is cleared or disabled by several
    ''' checks below.
    ''' </summary>
    Friend WithEvents cmb_COLS_t As ComboBox
    Friend WithEvents tx_AUTHOR_NAME As ToolStripTextBox
    Friend WithEvents cmd_X_COL As Button
    Friend WithEvents cmd_page_1 As Button
    Friend WithEvents OK_o As Button
    Friend WithEvents bt_SAVE As Button
    Friend WithEvents cmd_selMINI As Button
    Friend WithEvents editCHART_TFD As Button
    ''' <summary>
    ''' Form load sets this to a range of 1 to 10, starting at 1 and disabled.
    ''' </summary>
    Friend WithEvents UpDown_MINFRE As NumericUpDown
    Friend WithEvents page_TFD As ToolStrip
    Friend WithEvents page_TRI As ToolStrip
    Friend WithEvents TIP_EDIT As ToolTip
    Friend WithEvents lab_SELECT_ROWS_t As Label
    Friend WithEvents lab_SELECT_ROWS_c As Label
    Friend WithEvents lb_ARCH_IO As Label
    Friend WithEvents lab_W_MIN As Label
    Friend WithEvents exp_DOCUMENT_HTML As Label
    Friend WithEvents num_coc As Label
    Friend WithEvents num_art As Label
    Friend WithEvents txt_WEIGHT As TextBox
    Friend WithEvents txt_NTABtotal As TextBox
    Friend WithEvents menu_MAIN As MenuStrip
    Friend WithEvents tool_SEARCH As ToolStrip
    Friend WithEvents pan_OPTIONS As Panel
    Friend WithEvents pan_GRID As Panel
    Friend WithEvents pan_BUTTONS As Panel
    Friend WithEvents lab_STATUS As Label

    ''' <summary>
    ''' Resets the shared error code and lock flag, then checks the current selections in order.
    ''' Each failed check shows a message or disables cmb_COLS_t, and returns before the later
    ''' checks run.
    ''' </summary>
    Private Sub OnSubmitClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '
        ' reset vars
        AppUtilities.LastErrorCode = 0
        AppUtilities.IsLocked = False
        Dim INTEGERValue As Short
        '
        If v_AUTHOR_NAMES.Checked = True Then
            AppUtilities.Labels(2) = cmb_COLS_r.Text
            AppUtilities.Labels(3) = cmb_FROM_c.Text
            ' Both combo texts must be non-empty before the count query is built from them.
            Dim dO3 As Boolean = AppUtilities.Labels(2) <> String.Empty And AppUtilities.Labels(3) <> String.Empty
            If dO3 = True Then
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353531233) & AppUtilities.Labels(2) & EnvironmentProbe.DecodeString(-353965080) & AppUtilities.Labels(3) & EnvironmentProbe.DecodeString(-353530483)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                ' Fewer than 3 counted rows rejects the pair. With a count of 2 the user is
                ' warned, both Labels slots are cleared and cmb_COLS_t is disabled; 3 or more
                ' continues.
                Dim dOQ As Boolean = AppUtilities.FileSizeBytes < 3
                If dOQ = True Then
                    MsgBox(EnvironmentProbe.DecodeString(-354106222) & UCase(AppUtilities.Labels(3)) & EnvironmentProbe.DecodeString(-353978211) & AppUtilities.Messages(672) & EnvironmentProbe.DecodeString(-353978207) & Str(AppUtilities.FileSizeBytes) & EnvironmentProbe.DecodeString(-353978197) & AppUtilities.Messages(542), MsgBoxStyle.Exclamation, EnvironmentProbe.DecodeString(-354033533))
                    AppUtilities.Labels(2) = String.Empty
                    AppUtilities.Labels(3) = String.Empty
                    cmb_COLS_t.Enabled = False
                    Exit Sub
                End If
            End If
        End If
        '
        If cmb_COLS_r.Text = String.Empty Then
            MsgBox(AppUtilities.Messages(833) & EnvironmentProbe.DecodeString(-354037057) & AppUtilities.Messages(1152), MsgBoxStyle.Information)
            Exit Sub : End If
        ' COLUMN SELECTION 
        If v_AUTHOR_NAMES.Checked = True And cmb_COLS_r.Text <> String.Empty Then
            '
            Dim OKSearch As Boolean : OKSearch = AppUtilities.LeftMargin = 3
            If OKSearch = True Then : INTEGERValue = 1 : Else : INTEGERValue = 0 : End If
            Dim TrueSheetStart_ As Boolean : TrueSheetStart_ = INTEGERValue = 1
            If TrueSheetStart_ = True Then
                '
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354048457)
                ' FileSizeBytes is the shared output for the three queries below and is zeroed
                ' before each, so a failed call reads as 0.
                AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                ' colums number
                Dim a_case_COLS As Integer = CInt(AppUtilities.FileSizeBytes)
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353530447)
                Dim a_case_ROWS As Integer : AppUtilities.FileSizeBytes = 0
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                a_case_ROWS = CInt(AppUtilities.FileSizeBytes)
                ' 
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353939895)
                Dim a_case_pks As Integer : AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                a_case_pks = CInt(AppUtilities.FileSizeBytes)
                ' Fewer than 2 columns or no rows leaves nothing to choose, so cmb_COLS_t is
                ' emptied and disabled.
                Dim xTabSheet As Boolean : xTabSheet = (a_case_COLS < 2 Or a_case_ROWS < 1)
                If xTabSheet = True Then
                    cmb_COLS_t.Items.Clear()
                    cmb_COLS_t.Enabled = False
                    Exit Sub
                End If
                ' The selected column name is spliced into the query. The first column of each
                ' result row becomes a choice, and the first row is preselected.
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353530589) & cmb_COLS_r.Text & EnvironmentProbe.DecodeString(-353530736)
                Dim p_Case_Source_ As System.Data.DataTable
                p_Case_Source_ = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Dim ROWS_COUNT As Integer = p_Case_Source_.Rows.Count
                Dim OKSource_ As Boolean = ROWS_COUNT <> 0
                If OKSource_ = True Then
                    '
                    cmb_COLS_t.Items.Clear()
                    '
                    For i As Integer = 0 To p_Case_Source_.Rows.Count - 1
                        cmb_COLS_t.Items.Add(p_Case_Source_.Rows(i).Item(0))
                    Next
                    cmb_COLS_t.Text = p_Case_Source_.Rows(0).Item(0)
                End If
                ' Zero or one result row fixes the value: it is read directly, shown upper-cased
                ' and locked. For example, one row with an empty cmb_FROM_c enables radio_L_COLS
                ' and cmb_FROM_c; if both are already set, nothing else changes.
                Dim TOO_LARGE As Boolean : TOO_LARGE = ROWS_COUNT <= 1
                If TOO_LARGE = True Then
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353530694) & cmb_COLS_r.Text & EnvironmentProbe.DecodeString(-354029258)
                    Dim X_COL As String = String.Empty
                    Call AppUtilities.QueryFirstColumn(AppUtilities.CommandText, X_COL)
                    cmb_COLS_t.Text = UCase(X_COL)
                    cmb_COLS_t.Enabled = False
                    Dim b_T = radio_L_COLS.Enabled And cmb_FROM_c.Text <> String.Empty
                    If b_T = True Then
                        Exit Sub
                    End If
                    radio_L_COLS.Enabled = True
                    cmb_FROM_c.Enabled = True
                    Exit Sub
                End If
            End If
            ' Reaching here re-enables cmb_COLS_t unless show_SepXL's font is 20 points or larger.
            cmb_COLS_t.Enabled = True
            Dim B_f = show_SepXL.Font.SizeInPoints >= 20.0F
            If B_f = True Then : cmb_COLS_t.Enabled = False : End If
        Else
            cmb_COLS_t.Items.Clear()
            cmb_COLS_t.Enabled = False
        End If
        ' With both options set, the two action buttons end up enabled whatever cmb_COLS_t's
        ' state.
        If v_AUTHOR_NAMES.Checked = True And opt_NO_LABELS.Checked = True Then
            If cmb_COLS_t.Enabled = False Then : cmd_X_COL.Enabled = True : cmd_page_1.Enabled = True : End If
            cmd_X_COL.Enabled = True : cmd_page_1.Enabled = True
        End If
        ' opt_NO_LABELS overrides everything above by keeping cmb_COLS_t disabled.
        If opt_NO_LABELS.Checked = True Then : cmb_COLS_t.Enabled = False : End If
    End Sub

    ''' <summary>
    ''' Enables the two action buttons only when the names option is on and all three combos have
    ''' text. It never disables them.
    ''' </summary>
    Private Sub EnableActionsIfFilled(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AppUtilities.LastErrorCode = 0
        AppUtilities.IsLocked = False
        If v_AUTHOR_NAMES.Checked = True Then
            Dim OK_ALL As Boolean = cmb_COLS_r.Text <> String.Empty And cmb_FROM_c.Text <> String.Empty And cmb_COLS_t.Text <> String.Empty
            If OK_ALL = True Then
                cmd_X_COL.Enabled = True
                cmd_page_1.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the event handled, so the control skips its own default handling. DirectCast throws if
    ''' the arguments are not HandledMouseEventArgs.
    ''' </summary>
    Private Sub SuppressMouseEvent(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        DirectCast(e, HandledMouseEventArgs).Handled = True
    End Sub

    ''' <summary>
    ''' Does nothing while IsTrialMode is False, which OnFormLoad keeps until its last steps. After
    ''' that, it reloads the matches whenever IsLocked is False.
    ''' </summary>
    Private Sub OnRefreshTick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AppUtilities.IsTrialMode = False Then
        Else
            If AppUtilities.IsLocked = False Then
                Call LoadMatches(cmb_COLS_r, New EventArgs())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns early when no column is selected. Otherwise it clears and disables cmb_COLS_t, then,
    ''' with the names option on, refills cmb_FROM_c from a query that splices the trimmed selected
    ''' name in twice.
    ''' </summary>
    Private Sub LoadMatches(ByVal sender As Object, ByVal e As System.EventArgs)
        AppUtilities.LastErrorCode = 0
        AppUtilities.IsLocked = False
        If cmb_COLS_r.Text = String.Empty Then : Exit Sub : End If
        cmb_COLS_t.Items.Clear()
        cmb_COLS_t.Enabled = False
        If cmb_COLS_r.Text = String.Empty Then : Exit Sub : End If
        Dim OK_AUT As Boolean = v_AUTORI.Checked
        Dim OK_POS As Boolean = v_POS_c.Checked
        If v_AUTHOR_NAMES.Checked = True Then
            cmb_FROM_c.Items.Clear()
            ' load cmb_FROM_c.Items.
            Dim SEL_VAL As String = Trim(cmb_COLS_r.Text)
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353931404) & SEL_VAL & EnvironmentProbe.DecodeString(-353530834) & SEL_VAL & EnvironmentProbe.DecodeString(-354117844)
            Dim p_TABELLE_Source As System.Data.DataTable
            p_TABELLE_Source = AppUtilities.FillDataTable(AppUtilities.CommandText)
            Dim str_FROM_c_ As String
            For _rowIndex = 0 To p_TABELLE_Source.Rows.Count - 1
                str_FROM_c_ = p_TABELLE_Source.Rows(_rowIndex).Item(0)
                cmb_FROM_c.Items.Add(str_FROM_c_)
            Next
            cmb_FROM_c.Enabled = True
            cmb_FROM_c.Enabled = True
        End If
        cmb_COLS_r.Visible = True
        Dim OK7 As Boolean = cmb_FROM_c.Enabled
        Dim OK8 As Boolean = cmb_COLS_t.Enabled
        ' v_AUTORI alone is enough to enable the action buttons here.
        If v_AUTORI.Checked = True Then
            cmd_X_COL.Enabled = True
            cmd_page_1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Disposes the form and shows MainWindow again, which OnFormLoad minimised.
    ''' </summary>
    Private Sub OnFormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
        MainWindow.Visible = True
    End Sub

    ''' <summary>
    ''' Builds the form while it is transparent: texts and tooltips, counts from several queries,
    ''' the choice between single-column and multi-column mode through t_N, the column list and the
    ''' LeftMargin flag, then reveals the form.
    ''' </summary>
    Private Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim a_case_COLS As Integer = 0
        Dim a_case_pks As Integer, NUM_REC_t As Integer
        Dim t_N As Integer, p_case_COLS As Integer
        Dim eici As Object
        Dim qux As String
        Dim src_ARG_ As String
        Dim tavola As System.Data.DataTable
        Dim p_Case_Source_ As System.Data.DataTable
        Dim first_TXT As String

        ' Dark colours apply only when IsAnimated is set.
        If AppUtilities.IsAnimated = True Then : Call AppUtilities.ApplyDarkColorsRecursive(Me, AppUtilities.HighlightColor, AppUtilities.BorderColor) : End If
        tx_AUTHOR_NAME.TextBox.Multiline = True
        ' Multiline lets the toolstrip text box be placed at the top edge.
        tx_AUTHOR_NAME.TextBox.Location = New System.Drawing.Point(tx_AUTHOR_NAME.TextBox.Location.X, 0)

        Dim tpl_NAME As String = EnvironmentProbe.DecodeString(-353529901)
        first_TXT = String.Empty
        Call AppUtilities.BuildTemplate(tpl_NAME, first_TXT, AppUtilities.SearchKeyword)
        tx_AUTHOR_NAME.TextBox.Text = UCase(first_TXT)
        UpDown_MINFRE.Maximum = 10
        UpDown_MINFRE.Minimum = 1
        UpDown_MINFRE.Increment = 1
        UpDown_MINFRE.Value = 1
        UpDown_MINFRE.Enabled = False
        bt_SAVE.Enabled = False
        ' Stays False until the end of loading, so OnResizeLayout keeps Opacity at 0 and
        ' OnRefreshTick does nothing.
        AppUtilities.IsTrialMode = False
        Me.Icon = MainWindow.Icon
        AppUtilities.IsVisible = True
        Me.Opacity = 0
        Call AppUtilities.VerifyLicenseState()
        ' These item texts match the strings that ExportMenuClicked and PrintMenuClicked compare
        ' against.
        page_TFD.Items.Item(0).Text = AppUtilities.Messages(1743)
        page_TFD.Items.Item(1).Text = EnvironmentProbe.DecodeString(-354064971)
        page_TFD.Items.Item(2).Text = AppUtilities.Messages(1735)
        page_TFD.Items.Item(3).Text = AppUtilities.Messages(1734)
        page_TFD.Items.Item(4).Text = AppUtilities.Messages(1713)
        page_TRI.Items.Item(0).Text = AppUtilities.Messages(1735)
        page_TRI.Items.Item(1).Text = AppUtilities.Messages(1734)
        ' tool tip for chart
        Me.TIP_EDIT.SetToolTip(editCHART_TFD, AppUtilities.Messages(439))
        lab_SELECT_ROWS_t.Text = AppUtilities.Messages(1147)
        lab_SELECT_ROWS_c.Text = AppUtilities.Messages(1159)
        TIP_EDIT.SetToolTip(show_SepXL, AppUtilities.Messages(185))
        chk_FRQ.Text = AppUtilities.Messages(317)
        opt_NO_LABELS.Text = AppUtilities.Messages(322)
        v_POS_c.Text = LCase(AppUtilities.Messages(785))
        remove_PO.Text = AppUtilities.Messages(322)
        remove_PA.Text = LCase(Trim(AppUtilities.Messages(478)))
        lb_ARCH_IO.Text = LCase(AppUtilities.Messages(672))
        v_WEIGHT.Text = LCase(AppUtilities.Messages(785))
        txt_WEIGHT.Text = AppUtilities.Messages(876)
        TIP_EDIT.SetToolTip(lab_W_MIN, AppUtilities.Messages(906))
        v_AUTHOR_NAMES.Text = AppUtilities.Messages(979)
        rb_txtLAB_r.Text = AppUtilities.Messages(979)
        rb_txtFAL_r.Text = AppUtilities.Messages(1152)
        radio_L_COLS.Text = UCase(AppUtilities.Messages(979))
        TIP_EDIT.SetToolTip(cmb_FROM_c, AppUtilities.Messages(1404))
        TIP_EDIT.SetToolTip(cmb_COLS_r, AppUtilities.Messages(1404))
        TIP_EDIT.SetToolTip(cmb_COLS_t, AppUtilities.Messages(1404))
        Call TIP_EDIT.SetToolTip(cmd_X_COL, UCase(AppUtilities.Messages(443)))
        cmd_X_COL.Text = UCase(AppUtilities.Messages(443))
        OK_o.Text = AppUtilities.Messages(1654)
        ' FileTypeCode 1 to 4 picks the title and label text; any other value leaves them
        ' unchanged.
        Select Case AppUtilities.FileTypeCode
            Case 1 : Me.Text = EnvironmentProbe.DecodeString(-354175786) & UCase(EnvironmentProbe.DecodeString(-353529888))
                exp_DOCUMENT_HTML.Text = UCase(EnvironmentProbe.DecodeString(-353529860))
            Case 2 : Me.Text = EnvironmentProbe.DecodeString(-354175786) & UCase(EnvironmentProbe.DecodeString(-353529964))
                exp_DOCUMENT_HTML.Text = UCase(EnvironmentProbe.DecodeString(-353529943))
            Case 3 : Me.Text = EnvironmentProbe.DecodeString(-354175786) & UCase(EnvironmentProbe.DecodeString(-353530039))
                exp_DOCUMENT_HTML.Text = UCase(EnvironmentProbe.DecodeString(-353530001))
            Case 4 : Me.Text = EnvironmentProbe.DecodeString(-354175786) & UCase(EnvironmentProbe.DecodeString(-353530104))
                exp_DOCUMENT_HTML.Text = UCase(EnvironmentProbe.DecodeString(-353530068))
        End Select
        num_coc.Text = CStr(0)
        num_art.Text = CStr(0)
        ' A scalar below 2 disables OK_o. FileSizeBytes is zeroed first, so a failed query also
        ' disables it.
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354128930)
        AppUtilities.FileSizeBytes = 0
        Call AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        If AppUtilities.FileSizeBytes < 2 Then
            OK_o.Enabled = False
        End If
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353939895)
        AppUtilities.FileSizeBytes = 0
        Call AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        a_case_pks = CInt(AppUtilities.FileSizeBytes)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353530161)
        AppUtilities.FileSizeBytes = 0
        Call AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        NUM_REC_t = CInt(AppUtilities.FileSizeBytes)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354040668)
        p_Case_Source_ = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' t_N is the row count. More than one row with over 4 columns keeps multi-column mode and
        ' counts the columns, while 4 columns or fewer forces t_N to 1 and LeftMargin to 1; 10
        ' rows by 3 columns gives t_N = 1. An empty result leaves t_N at 0, which the later t_N <>
        ' 1 tests treat like multi-column mode.
        t_N = p_Case_Source_.Rows.Count
        If t_N > 1 Then
            p_case_COLS = p_Case_Source_.Columns.Count
            If p_case_COLS > 4 Then
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354048457)
                AppUtilities.FileSizeBytes = 0
                Call AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                a_case_COLS = CInt(AppUtilities.FileSizeBytes)
            Else
                t_N = 1
                AppUtilities.LeftMargin = 1
            End If
        End If
        ' Single-column mode shows the selection controls disabled, warns the user, turns off
        ' v_POS_c, and then hides the row label and combo.
        If t_N = 1 Then
            lab_SELECT_ROWS_c.Visible = False
            cmb_COLS_r.Visible = False
            lab_SELECT_ROWS_c.Visible = True
            cmb_COLS_r.Visible = True
            radio_L_COLS.Visible = True
            cmb_FROM_c.Visible = True
            rb_txtFAL_r.Visible = True
            cmb_COLS_t.Visible = True
            lab_SELECT_ROWS_c.Enabled = False
            cmb_COLS_r.Enabled = False
            radio_L_COLS.Enabled = False
            cmb_FROM_c.Enabled = False
            rb_txtFAL_r.Enabled = False
            cmb_COLS_t.Enabled = False
            MsgBox(AppUtilities.Messages(513) & EnvironmentProbe.DecodeString(-354037057) & AppUtilities.Messages(860) & EnvironmentProbe.DecodeString(-354037057) & AppUtilities.Messages(851), MsgBoxStyle.Information)
            v_POS_c.Enabled = False
            v_POS_c.Checked = False
            lab_SELECT_ROWS_c.Visible = False
            cmb_COLS_r.Visible = False
            ' With 5000 or more records, cmd_selMINI is disabled.
            If NUM_REC_t >= 5000 Then
                cmd_selMINI.Enabled = False
            End If
        End If
        ' Str prefixes non-negative numbers with a space, so 42 shows as " 42".
        num_art.Text = Str(a_case_pks)
        num_coc.Text = Str(NUM_REC_t)
        txt_NTABtotal.Text = EnvironmentProbe.DecodeString(-353530250) & AppUtilities.Messages(271)
        If t_N > 1 Then
            v_AUTHOR_NAMES.Enabled = True
        End If
        ' a_case_COLS is counted only on the multi-column path; otherwise it stays 0 and the names
        ' option is disabled.
        If a_case_COLS < 1 Then : v_AUTHOR_NAMES.Enabled = False : End If
        ' opt_NO_LABELS is enabled only for 5000 or fewer cases.
        If a_case_pks <= 5000 Then
            opt_NO_LABELS.Enabled = True
        End If
        If t_N <> 1 Then
            cmb_COLS_r.Enabled = True
        End If
        tavola = New System.Data.DataTable
        If t_N <> 1 Then
            cmb_COLS_r.Items.Clear()
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354040668)
            tavola = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' The loop skips column 0 and the last three columns; with 8 columns it checks columns
            ' 1 to 4. A column is offered only if the value read for it lies from 2 to 150
            ' inclusive.
            For _rowIndex = 1 To tavola.Columns.Count - 4
                qux = tavola.Columns.Item(_rowIndex).ColumnName
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353530362) & qux & EnvironmentProbe.DecodeString(-354029258)
                AppUtilities.FileSizeBytes = 0
                Call AppUtilities.ReadSecondColumnLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                eici = AppUtilities.FileSizeBytes
                If eici > 1 And eici <= 150 Then
                    cmb_COLS_r.Items.Add(qux)
                End If
            Next
            ' The first data column is preselected even when the check above did not add it to the
            ' list.
            cmb_COLS_r.Text = tavola.Columns.Item(1).ColumnName
        Else : cmb_COLS_r.Enabled = False
        End If
        Dim ordine_FRQ As Short = 0
        Dim tbl_NAME As String = EnvironmentProbe.DecodeString(-354037316)
        Dim K_BC As Boolean
        K_BC = AppUtilities.TableExists(tbl_NAME)
        If K_BC = True Then
            ordine_FRQ = 1
        End If
        ' When t_N is 1, tavola has no columns, so B_NCOL becomes 1. The statement below runs only
        ' when the first named table is missing and more than 4 columns exist.
        Dim B_NCOL As Integer = tavola.Columns.Count
        Dim A_NCOL As Integer = tavola.Columns.Count
        Dim B2_NCOL As Boolean = A_NCOL <= 4
        If B2_NCOL = True Then
            B_NCOL = 1
        End If
        Dim B3_NCOL As Boolean = ordine_FRQ = 0 And B_NCOL <> 1
        If B3_NCOL = True Then
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354320292)
            Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If
        Dim _O_CC As Boolean : _O_CC = t_N <> 1
        If _O_CC = True Then
            ' MinValue 4 replaces the preselected column with the first value of this query.
            If AppUtilities.MinValue = 4 Then
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353537565)
                src_ARG_ = String.Empty
                Call AppUtilities.QueryFirstColumn(AppUtilities.CommandText, src_ARG_)
                eici = src_ARG_
                cmb_COLS_r.Text = CStr(eici)
            End If
        End If
        cmb_FROM_c.Enabled = False
        If t_N <> 1 Then
            ChK3_COLT.Checked = True
            lab_SELECT_ROWS_c.Text = AppUtilities.Messages(1152)
        End If
        ' LeftMargin records the second table's state: 1 when missing, 2 when its count is 1, and
        ' 3 otherwise. OnSubmitClick acts on 3.
        ordine_FRQ = 0
        tbl_NAME = EnvironmentProbe.DecodeString(-354066012)
        Dim K_PK As Boolean = AppUtilities.TableExists(tbl_NAME)
        If K_PK = True Then
            ordine_FRQ = 1
        End If
        If ordine_FRQ = 1 Then
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354048457)
            AppUtilities.FileSizeBytes = 0
            Call AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            a_case_COLS = CInt(AppUtilities.FileSizeBytes)
            If a_case_COLS = 1 Then
                AppUtilities.LeftMargin = 2
            Else
                AppUtilities.LeftMargin = 3
            End If
        Else
            AppUtilities.LeftMargin = 1
        End If
        ' A selected column loads its matches. Otherwise opt_NO_LABELS is checked, and error code
        ' 759 ends loading here, before the wait form is closed and the form made visible.
        If cmb_COLS_r.Text <> String.Empty Then
            cmb_COLS_r.Visible = True
            Call LoadMatches(cmb_COLS_r, New EventArgs())
        Else
            opt_NO_LABELS.Checked = True
            If AppUtilities.LastErrorCode = 759 Then
                AppUtilities.LastErrorCode = 0
                Exit Sub
            End If
        End If
        ' Single-column mode again disables the selection controls but leaves both action buttons
        ' enabled.
        If t_N = 1 Then
            v_POS_c.Enabled = False
            opt_NO_LABELS.Checked = True
            lab_SELECT_ROWS_c.Visible = True
            cmb_COLS_r.Visible = True
            radio_L_COLS.Visible = True
            cmb_FROM_c.Visible = True
            rb_txtFAL_r.Visible = True
            cmb_COLS_t.Visible = True
            lab_SELECT_ROWS_c.Enabled = False
            cmb_COLS_r.Enabled = False
            radio_L_COLS.Enabled = False
            cmb_FROM_c.Enabled = False
            rb_txtFAL_r.Enabled = False
            cmb_COLS_t.Enabled = False
            cmd_X_COL.Enabled = True
            cmd_page_1.Enabled = True
        End If
        WaitForm.Close()
        ' From here on, OnResizeLayout and OnRefreshTick do their work.
        AppUtilities.IsTrialMode = True
        MainWindow.WindowState = FormWindowState.Minimized
        Me.Visible = True
        ' Opacity is a fraction from 0 to 1, and values above 1 are clamped to fully opaque.
        Me.Opacity = 100
        ' Layout runs once with IsTrialMode now True, before maximising raises Resize again.
        Call OnResizeLayout(Me, New EventArgs())
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Clears the verified flag and the shared error and lock state, runs two conditional updates,
    ''' and always lets the form close.
    ''' </summary>
    Private Sub OnFormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        AppUtilities.IsVerified = False
        Dim Oroux As Boolean = e.Cancel
        Dim ascii_A As CloseReason = e.CloseReason
        AppUtilities.LastErrorCode = 0
        AppUtilities.IsLocked = False
        Dim S_STR_ As String = EnvironmentProbe.DecodeString(-354068011)
        AppUtilities.RunConditionalUpdate(S_STR_)
        S_STR_ = EnvironmentProbe.DecodeString(-354070391)
        AppUtilities.RunConditionalUpdate(S_STR_)

        e.Cancel = False
    End Sub

    ''' <summary>
    ''' Keeps both panels 10 pixels below the menu. While IsTrialMode is False, the form stays
    ''' transparent and nothing else moves.
    ''' </summary>
    Private Sub OnResizeLayout(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        pan_OPTIONS.Top = menu_MAIN.Height + 10
        pan_GRID.Top = menu_MAIN.Height + 10
        If AppUtilities.IsTrialMode = False Then
            Me.Opacity = 0
        Else
            ' Widths strictly between 500 and 1300 hide the search toolbar and clear its text.
            If Me.Width > 500 And Me.Width < 1300 Then
                tool_SEARCH.Height = 20
                tx_AUTHOR_NAME.TextBox.Text = String.Empty
                tool_SEARCH.Visible = False
            End If
            If Me.Width > 350.0 Then
                ' The grid is 293 pixels narrower than the form, so a 1280-pixel form gives a
                ' 987-pixel grid.
                pan_GRID.Width = CInt(Me.Width - 293.0)
                lab_STATUS.Width = Me.Width
            End If
            If Me.Height > 120.0 Then
                ' CInt rounds half to even, so a height of 800 with a 24-pixel menu gives 684.5
                ' and a grid of 684.
                pan_GRID.Height = CInt(Me.Height - 91.5 - menu_MAIN.Height)
                lab_STATUS.Top = CInt(Me.Height - 24.0)
            End If
            lab_STATUS.Text = UCase(AppUtilities.OutputPath2)
            ' This overrides the Top set above. The status label sits 12 pixels under the grid,
            ' and the buttons panel 40 pixels above the label.
            lab_STATUS.Top = pan_GRID.Top + pan_GRID.Height + 12
            lab_STATUS.Left = 0
            lab_STATUS.Width = Me.Width
            pan_BUTTONS.Top = lab_STATUS.Top - 40
            exp_DOCUMENT_HTML.Top = pan_OPTIONS.Top + pan_OPTIONS.Height + 10
            exp_DOCUMENT_HTML.Left = pan_OPTIONS.Left
            lab_STATUS.Visible = True
        End If
    End Sub

End Class
