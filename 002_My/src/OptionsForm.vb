''' <summary>
''' Builds and runs an options dialog that lets the user pick a result mode (relative, absolute or
''' percent) and a sort order (score or alphabetical) for the export selected by
''' AppUtilities.ExportFormat. Load reads several counts through AppUtilities, checks whether the
''' SUP_CATEGORY and MIN_FREQ_ELIMINATE tables exist, labels the controls for formats 1 to 3, and
''' enables or forces options from those counts, with a separate branch when
''' AppUtilities.IsCollapsed is set. The change handlers repeat the same table and count checks so
''' that each new choice is checked again against the data. Button1_Click turns the final choice
''' into AppUtilities.Labels, ColumnCount and flag values before closing. Button3_Click closes
''' without them. The handlers share AppUtilities.IsTrialMode: Load sets it to True only as its last
''' step, and the mode handlers return at once while it is False.
''' </summary>
Friend NotInheritable Class OptionsForm
    ''' <summary>
    ''' Count read back from AppUtilities.FileSizeBytes after the VERBATIM query. Load and the mode
    ''' handler both refresh it, and it gates the percent, partial and early-close rules.
    ''' </summary>
    Dim T_Verbatim As Integer
    ''' <summary>
    ''' Count from the TYPES query. Load enables percent only inside a range of this count, and the
    ''' mode handler can uncheck percent outside it.
    ''' </summary>
    Dim T_Types As Integer
    ''' <summary>
    ''' Set only in Load from the MIN_WORD_FREQ query. It is shown in Label2 for format 1 and is
    ''' part of the threshold for the partial options (at least 500).
    ''' </summary>
    Dim T_MinNumWordLimit As Integer
    ''' <summary>
    ''' Set to 1 when SUP_CATEGORY exists. It is used only in Load to decide whether
    ''' T_MinFreqToEliminate is queried or set to 0.
    ''' </summary>
    Dim N_cat As Short
    ''' <summary>
    ''' Value from MIN_N_CATEG_VALUE, or 0 without SUP_CATEGORY. A value below 1 clears fSelC in
    ''' Load. A value of exactly 1 blocks alphabetical sort with relative results outside format 3.
    ''' </summary>
    Dim T_MinFreqToEliminate As Integer
    ''' <summary>
    ''' 1/0 flag shared by Load and both handlers. Each of them recomputes it from SUP_CATEGORY
    ''' before use and may clear it on further count tests.
    ''' </summary>
    Dim fSelC As Short
    ''' <summary>
    ''' Second-column value of MIN_N_CATEG_VALUE read in Load. Below 2, it clears fSelC.
    ''' </summary>
    Dim Tot_word As Integer
    ''' <summary>
    ''' 1 when MIN_FREQ_ELIMINATE exists. Together with fSelC, it decides in Load whether
    ''' alphabetical sort is enabled.
    ''' </summary>
    Dim T_MinFreqToEliminateOption As Short
    ''' <summary>
    ''' Keeps the last MIN_N_CATEG_VALUE read by either handler. It is only re-read when
    ''' SUP_CATEGORY exists, so otherwise the earlier value stays.
    ''' </summary>
    Dim T_MinCategValue As Integer
    ''' <summary>
    ''' MIN_WORD_FREQ count re-read by the mode handler. Above 10000, it moves format 1 from
    ''' absolute to relative.
    ''' </summary>
    Dim T_MinWordFreq As Integer
    ''' <summary>
    ''' Records whether SUP_CATEGORY existed before fSelC is cleared by later tests. It decides
    ''' whether percent forces score sort.
    ''' </summary>
    Dim N_Chi_Sign As Short

    ''' <summary>
    ''' Closes the form with EndIndex at 15, unlike the 0 set by Button1_Click, so a caller reading
    ''' EndIndex can tell the two exits apart. Load also calls it to close early when there are too
    ''' few verbatims.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        AppUtilities.EndIndex = 15
        Me.Close()
    End Sub

    ''' <summary>
    ''' Disposes the form once it has closed.
    ''' </summary>
    Private Sub OptionsForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        MyBase.Dispose()
    End Sub

    Private Sub OptionsForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    End Sub

    ''' <summary>
    ''' The order of steps matters: counts are read first, captions are set per format, and the
    ''' option rules follow. The IsCollapsed branch then overrides earlier choices. IsTrialMode is
    ''' set last so that the Checked changes made here do not run the mode handlers' logic.
    ''' </summary>
    Private Sub OptionsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Each query uses the same pattern: name the command in AppUtilities.CommandText, zero
        ' AppUtilities.FileSizeBytes, call the reader, then copy FileSizeBytes into a field.
        ' Because of the zeroing, the field reads 0 when the call leaves FileSizeBytes untouched.
        AppUtilities.CommandText = "VERBATIM"
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        T_Verbatim = CInt(AppUtilities.FileSizeBytes)

        AppUtilities.CommandText = "TYPES"
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        T_Types = CInt(AppUtilities.FileSizeBytes)

        Dim tableName As String
        Dim XMax, YMax As Integer
        Dim custom_Mouse_Form As FormScaler
        ' Only enables percent; outside the range its state is left as it was. For example, 120
        ' types and 3000 verbatims enable it, and 40 types do not.
        If T_Types >= 50 And T_Types <= 10000 And T_Verbatim <= 5000 Then
            rbPercent.Enabled = True
        End If

        'MinWord LIMIT  - min Freq
        AppUtilities.CommandText = "MIN_WORD_FREQ"
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        T_MinNumWordLimit = CInt(AppUtilities.FileSizeBytes)

        ' MIN_N_CATEG_VALUE is only queried when SUP_CATEGORY exists; otherwise
        ' T_MinFreqToEliminate is 0, which later clears fSelC.
        N_cat = 0
        tableName = "SUP_CATEGORY"
        If AppUtilities.TableExists(tableName) Then
            N_cat = 1
        End If
        If N_cat = 1 Then
            AppUtilities.CommandText = "MIN_N_CATEG_VALUE"
            AppUtilities.FileSizeBytes = 0
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            T_MinFreqToEliminate = CInt(AppUtilities.FileSizeBytes)
        Else
            T_MinFreqToEliminate = 0
        End If

        ' Captions and default choices differ per export format. Format 4 and any other value
        ' leave the designer captions unchanged.
        Select Case AppUtilities.ExportFormat
            Case 1
                Me.Text = AppUtilities.Messages(1029)
                ToolTip1.SetToolTip(Button3, AppUtilities.Messages(439))
                ToolTip1.SetToolTip(Button2, AppUtilities.Messages(185))
                rbSortScore.Text = ""
                gbSort.Text = AppUtilities.Messages(318)
                rbSortAlphabetical.Text = AppUtilities.Messages(979)
                Label7.Text = AppUtilities.Messages(979)
                ToolTip1.SetToolTip(Button1, AppUtilities.Messages(443))
                gbNumWords.Text = AppUtilities.Messages(1434) & " = " & LCase(AppUtilities.Messages(1436)) & " " & LCase(AppUtilities.Messages(271))
                lb_num.Text = "Numero" & " " & LCase(AppUtilities.Messages(1380)) & " IN " & LCase(AppUtilities.Messages(709))
                lbfa_num.Text = "Numero" & " " & LCase(AppUtilities.Messages(313)) & " IN " & LCase(AppUtilities.Messages(1380))
                lbp_num.Text = "Numero" & " " & LCase(AppUtilities.Messages(1360)) & " IN " & LCase(AppUtilities.Messages(1380))
                ' Str puts a leading space before a non-negative number, so the count is separated
                ' from the message text, for example "text 120".
                cbContributions.Text = AppUtilities.Messages(1360) & Str(T_Types)
                cbCoordinates.Text = AppUtilities.Messages(1160) & Str(T_MinFreqToEliminate)
                lbExcludeUnderLimit.Text = AppUtilities.Messages(1380) & Str(T_Verbatim)
                Label2.Text = AppUtilities.Messages(308) & Str(T_MinNumWordLimit)
                Label3.Text = UCase(AppUtilities.Messages(1383))
                rbSortScore.Enabled = True
                rbSortAlphabetical.Enabled = False
                rbSortScore.Checked = True
                rbRelative.Checked = True
                rbAbsolute.Checked = False
            Case 2
                Me.Text = AppUtilities.Messages(1052)
                gbSort.Text = AppUtilities.Messages(318)
                Label7.Text = AppUtilities.Messages(979)
                cbContributions.Width = 380
                cbContributions.Text = UCase(AppUtilities.DomainName)
                cbCoordinates.Text = Str(T_Verbatim) & AppUtilities.Messages(1380)
                lb_num.Text = AppUtilities.Messages(122)
                lbfa_num.Text = AppUtilities.Messages(965) & Str(T_Verbatim)
                gbNumWords.Text = AppUtilities.Messages(849)
                rbRelative.Checked = True
                Label2.Visible = False
                lbExcludeUnderLimit.Visible = False
                lbp_num.Visible = False
                rbPercent.Visible = False
            Case 3
                Label1.Visible = True
                rbPartial_IRaMuTeQ.Visible = True
                rbPartial_BigShare1.Visible = True
                lbScore.Visible = True
                lbType.Visible = True
                lbScore.Text = UCase(AppUtilities.Messages(953))
                lbType.Text = UCase(AppUtilities.Messages(744))
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        Me.Label1.Text = ""
                    Case 2
                        Me.Label1.Text = ""
                    Case 3
                        Me.Label1.Text = ""
                    Case 4
                        Me.Label1.Text = ""
                End Select
                Me.Text = AppUtilities.Messages(1030)
                cbContributions.Width = 380
                Label2.Visible = False
                lbExcludeUnderLimit.Visible = False
                cbContributions.Text = UCase(AppUtilities.DomainName)
                cbCoordinates.Text = Str(T_Verbatim) & AppUtilities.Messages(1380)
                lbfa_num.Text = Trim(AppUtilities.Messages(48))
                gbNumWords.Text = UCase(AppUtilities.Messages(1659))
                lb_num.Text = AppUtilities.Messages(1660)
                lbp_num.Text = AppUtilities.Messages(1661)
                gbSort.Text = AppUtilities.Messages(318)
                Label6.Text = ""
                Label7.Text = AppUtilities.Messages(979)
                rbRelative.Checked = True
                lb_pct.Visible = False
                rbPercent.Enabled = True
            Case 4
        End Select

        ' Profile rules for formats below 4. fSelC becomes 1 only when SUP_CATEGORY exists and
        ' T_MinFreqToEliminate is at least 1.
        If AppUtilities.ExportFormat < 4 Then 'profile
            fSelC = 0
            tableName = "SUP_CATEGORY"
            If AppUtilities.TableExists(tableName) Then
                fSelC = 1
            End If
            If T_MinFreqToEliminate < 1 Then
                fSelC = 0
            End If
            ' Without supplementary categories, formats 1 and 2 are locked to absolute results
            ' with score sort. Format 3 keeps its relative default.
            If fSelC = 0 And Not (AppUtilities.ExportFormat = 3) Then
                rbRelative.Enabled = False
                rbAbsolute.Checked = True
                rbPercent.Enabled = False
                rbSortScore.Checked = True
                rbSortAlphabetical.Enabled = False
                lb_pct.Text = AppUtilities.Messages(1147) & " " & UCase(AppUtilities.Messages(322))
            End If
            ' This second read takes the second column of the same command. Tot_word below 2
            ' clears fSelC, but only after the forced-absolute block above has run, so it affects
            ' only the alphabetical enabling below.
            If fSelC = 1 Then
                AppUtilities.CommandText = "MIN_N_CATEG_VALUE"
                AppUtilities.FileSizeBytes = 0
                AppUtilities.ReadSecondColumnLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                Tot_word = CInt(AppUtilities.FileSizeBytes)
                If Tot_word < 2 Then
                    fSelC = 0
                End If
            End If

            T_MinFreqToEliminateOption = 0
            tableName = "MIN_FREQ_ELIMINATE"
            If AppUtilities.TableExists(tableName) Then
                T_MinFreqToEliminateOption = 1
            End If

            ' Alphabetical sort is enabled if either supplementary categories remain valid or
            ' MIN_FREQ_ELIMINATE exists.
            If fSelC <> 0 Or T_MinFreqToEliminateOption <> 0 Then
                rbSortAlphabetical.Enabled = True
            End If
        End If

        ' The percent label follows whichever mode ended up checked after the rules above.
        If rbAbsolute.Checked Then
            lb_pct.Text = AppUtilities.Messages(1147) & " " & UCase(AppUtilities.Messages(322))
        Else
            lb_pct.Text = AppUtilities.Messages(1147) & " " & UCase(AppUtilities.Messages(785))
        End If

        'GESTIONE finestra
        XMax = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
        YMax = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
        custom_Mouse_Form = New FormScaler
        custom_Mouse_Form.Gestione_Windows(Me, YMax, XMax)

        ' This runs after the enabling above, so for format 2 a T_MinFreqToEliminate of exactly 1
        ' disables alphabetical sort again.
        If AppUtilities.ExportFormat = 2 And T_MinFreqToEliminate = 1 Then
            rbSortAlphabetical.Enabled = False
        End If

        ' In collapsed mode the title, labels and options are reset regardless of the format
        ' settings above. Relative results are forced, and the percent range widens to between 100
        ' and 300000 types.
        If AppUtilities.IsCollapsed Then
            Select Case AppUtilities.FileTypeCode
                Case 1
                    lbp_pct.Text = UCase("")
                    Label1.Text = UCase("")
                Case 2
                    lbp_pct.Text = UCase("")
                    Label1.Text = UCase("")
                Case 3
                    lbp_pct.Text = UCase("")
                    Label1.Text = UCase("")
                Case 4
                    lbp_pct.Text = UCase("")
                    Label1.Text = UCase("")
            End Select
            Me.Text = "No direct calculation for numeric data - run profile/p Chi_2 as subroutine - total number of document/categories"
            lb_num.Text = "Numero" & " " & LCase(AppUtilities.Messages(1380)) & " IN " & LCase(AppUtilities.Messages(1380))
            lbfa_pct.Visible = False
            ' Partial options appear only with at least 100 verbatims and a minimum word value of
            ' at least 500. For example, 150 and 600 show them, and 150 and 400 do not.
            If T_Verbatim >= 100 And T_MinNumWordLimit >= 500 Then
                Label1.Visible = True
                rbPartial_IRaMuTeQ.Visible = True
                rbPartial_BigShare1.Visible = True
                lbScore.Visible = True
                lbType.Visible = True
                lbScore.Text = UCase(AppUtilities.Messages(953))
                lbType.Text = UCase(AppUtilities.Messages(744))
            End If
            rbSortAlphabetical.Enabled = False
            If T_Types >= 100 And T_Types <= 300000 And T_Verbatim <= 5000 Then
                rbPercent.Enabled = True
            Else
                rbPercent.Enabled = False
            End If
            ' Fewer than 50 verbatims shows the count and closes through Button3_Click. Exit Sub
            ' then skips the theme and leaves IsTrialMode unchanged.
            If T_Verbatim < 50 Then
                MsgBox(Str(T_Verbatim))
                Button3_Click(Me, New System.EventArgs())
                Exit Sub
            End If
            rbRelative.Enabled = True
            rbRelative.Checked = True
            lb_pct.Visible = False
            lbp_pct.Visible = True
        End If

        ' IsTrialMode is set only now, so CheckedChanged events raised by the assignments above
        ' returned early in the mode handlers.
        AppUtilities.ApplyTheme(Me)
        AppUtilities.IsTrialMode = True
    End Sub

    ''' <summary>
    ''' Shared by the three mode radio buttons. WinForms raises CheckedChanged for both the button
    ''' being unchecked and the one being checked, and for every Checked assignment made in here, so
    ''' this method re-enters itself.
    ''' </summary>
    Private Sub rbCknodesTypeResult_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAbsolute.CheckedChanged, rbRelative.CheckedChanged, rbPercent.CheckedChanged
        Dim nVariabili As Integer
        Dim asse As Integer
        Dim fa_attese As Short
        Dim tableName As String
        If Not AppUtilities.IsTrialMode Then
            Exit Sub
        End If
        ' In collapsed mode only visibility changes. Relative shows lbp_pct and, with the same
        ' thresholds as Load, the partial options. Any other mode hides them.
        If AppUtilities.IsCollapsed Then
            If rbRelative.Checked Then
                lbp_pct.Visible = True
                lb_pct.Visible = False
                If T_Verbatim >= 100 And T_MinNumWordLimit >= 500 Then
                    Label1.Visible = True
                    rbPartial_IRaMuTeQ.Visible = True
                    rbPartial_BigShare1.Visible = True
                    lbScore.Enabled = True
                    lbType.Enabled = True
                    lbScore.Visible = True
                    lbType.Visible = True
                End If
            Else
                ' rbPartial_IRaMuTeQ is unchecked while hidden, so it cannot carry a choice into
                ' Button1_Click.
                Label1.Visible = False
                rbPartial_IRaMuTeQ.Visible = False
                rbPartial_BigShare1.Visible = False
                lbScore.Visible = False
                lbType.Visible = False
                lbScore.Enabled = False
                lbType.Enabled = False
                rbPartial_IRaMuTeQ.Checked = False
                lbp_pct.Visible = False
                If rbAbsolute.Checked Then
                    lb_pct.Text = AppUtilities.Messages(1147)
                Else
                    lb_pct.Text = AppUtilities.Messages(1147) & " " & UCase(AppUtilities.Messages(785))
                End If
                lb_pct.Visible = True
            End If
        Else
            ' Formats 1 and 2 re-check the data on each change. sender is late-bound, and only the
            ' event from the newly checked button passes the test below.
            If AppUtilities.ExportFormat < 3 Then
                If sender.Checked Then
                    fSelC = 0
                    tableName = "SUP_CATEGORY"
                    If AppUtilities.TableExists(tableName) Then
                        fSelC = 1
                    End If
                    If fSelC = 1 Then
                        AppUtilities.CommandText = "MIN_N_CATEG_VALUE"
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        T_MinCategValue = CInt(AppUtilities.FileSizeBytes)
                    End If
                    ' These blocks uncheck the other two buttons. The events this raises reach
                    ' this handler with sender unchecked and skip the block.
                    If rbRelative.Checked Then
                        rbAbsolute.Checked = False
                        rbPercent.Checked = False
                        rbRelative.Refresh()
                        rbAbsolute.Refresh()
                        rbPercent.Refresh()
                    End If
                    If rbAbsolute.Checked Then
                        rbRelative.Checked = False
                        rbPercent.Checked = False
                        rbRelative.Refresh()
                        rbAbsolute.Refresh()
                        rbPercent.Refresh()
                    End If
                    If rbPercent.Checked Then
                        rbRelative.Checked = False
                        rbAbsolute.Checked = False
                        rbRelative.Refresh()
                        rbAbsolute.Refresh()
                        rbPercent.Refresh()
                    End If
                    ' Here fSelC depends only on SUP_CATEGORY existing. Without it, absolute and
                    ' score sort are forced, and checking rbAbsolute re-enters this handler before
                    ' the lines below run.
                    If fSelC = 0 Then
                        rbRelative.Checked = False
                        rbAbsolute.Checked = True
                        rbPercent.Checked = False
                        rbSortScore.Checked = True
                        rbSortAlphabetical.Checked = False
                        lb_pct.Text = AppUtilities.Messages(1147) & " " & UCase(AppUtilities.Messages(322))
                    End If

                    ' The counts are re-read on each change rather than taken from Load, so the
                    ' limits below use current values.
                    AppUtilities.CommandText = "VERBATIM"
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    T_Verbatim = CInt(AppUtilities.FileSizeBytes)
                    AppUtilities.CommandText = "TYPES"
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    T_Types = CInt(AppUtilities.FileSizeBytes)
                    AppUtilities.CommandText = "MIN_WORD_FREQ"
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    T_MinWordFreq = CInt(AppUtilities.FileSizeBytes)

                    ' Absolute is refused for format 1 with large data. For example, 6000
                    ' verbatims, or 12000 for the MIN_WORD_FREQ value, switch to relative.
                    If rbAbsolute.Checked And AppUtilities.ExportFormat = 1 And Not AppUtilities.IsCollapsed Then
                        If T_Verbatim > 5000 Or T_MinWordFreq > 10000 Then
                            rbAbsolute.Checked = False
                            rbRelative.Checked = True
                        End If
                    End If
                    ' Percent is dropped only when both hold. For example, 8000 verbatims and
                    ' 20000 types uncheck it, while 8000 verbatims and 500 types keep it.
                    If rbPercent.Checked Then
                        If T_Verbatim > 5000 And (T_Types < 50 Or T_Types > 10000) Then
                            rbPercent.Checked = False
                        End If
                    End If
                    If rbAbsolute.Checked And AppUtilities.ExportFormat = 1 Then
                        lb_pct.Text = AppUtilities.Messages(1147) & " " & UCase(AppUtilities.Messages(322))
                    Else
                        lb_pct.Text = AppUtilities.Messages(1147) & " " & UCase(AppUtilities.Messages(785))
                    End If
                    ' Percent without supplementary categories can only be sorted by score.
                    If rbPercent.Checked And fSelC = 0 Then
                        rbSortScore.Checked = True
                        rbSortAlphabetical.Checked = False
                    End If
                    ' Relative with alphabetical sort is refused when the stored T_MinCategValue
                    ' is 1. It is the same rule as rbSortAlphabetical_CheckedChanged, but it uses
                    ' the category value instead.
                    If rbRelative.Checked And rbSortAlphabetical.Checked And T_MinCategValue = 1 Then
                        rbSortScore.Checked = True
                        rbSortAlphabetical.Checked = False
                    End If
                End If
            Else
                Dim captionText As String
                Dim numCol As Integer
                Dim id As Short
                ' Format 3 and above record the mode in AppUtilities.ColumnCount: 3 for percent
                ' and 2 for absolute. Fallbacks to relative set 0.
                If rbPercent.Checked Then
                    rbSortAlphabetical.Checked = False
                    rbSortAlphabetical.Enabled = False
                    rbSortScore.Checked = True
                    AppUtilities.ColumnCount = 3
                    rbPercent.Refresh()
                End If
                ' Relative is the only mode here that re-enables alphabetical sort.
                If rbRelative.Checked Then
                    rbSortAlphabetical.Enabled = True
                End If
                If rbAbsolute.Checked Then
                    rbSortAlphabetical.Checked = False
                    rbSortAlphabetical.Enabled = False
                    rbSortScore.Checked = True
                    ' fa_attese starts at 1 only when MIN_FREQ_ELIMINATE exists. The tests below
                    ' can clear it, and it decides whether absolute is kept.
                    fa_attese = 0
                    tableName = "MIN_FREQ_ELIMINATE"
                    If AppUtilities.TableExists(tableName) Then
                        fa_attese = 1
                    End If
                    Dim table As System.Data.DataTable
                    If fa_attese = 1 Then
                        AppUtilities.CommandText = ""
                        ' This needs at least three columns in the filled table. When column index
                        ' 2 has a caption, the flag is cleared and RunConditionalUpdate runs four
                        ' times, the last for MIN_FREQ_ELIMINATE.
                        table = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        captionText = table.Columns(2).Caption
                        If captionText <> "" Then
                            fa_attese = 0
                            tableName = ""
                            AppUtilities.RunConditionalUpdate(tableName)
                            tableName = ""
                            AppUtilities.RunConditionalUpdate(tableName)
                            tableName = ""
                            AppUtilities.RunConditionalUpdate(tableName)
                            tableName = "MIN_FREQ_ELIMINATE"
                            AppUtilities.RunConditionalUpdate(tableName)
                        End If
                    End If
                    ' Absolute needs at least 5 rows from NUMERO_VARIABILI_FA_ATTESE and a column
                    ' count above the TYPES count. For example, 40 columns with 40 types fail, and
                    ' 41 pass.
                    If fa_attese = 1 Then
                        AppUtilities.CommandText = ""
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        numCol = CInt(AppUtilities.FileSizeBytes)
                        AppUtilities.CommandText = "NUMERO_VARIABILI_FA_ATTESE"
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        nVariabili = CInt(AppUtilities.FileSizeBytes)
                        If nVariabili < 5 Then
                            fa_attese = 0
                        End If
                        AppUtilities.CommandText = "TYPES"
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        asse = CInt(AppUtilities.FileSizeBytes)
                        If numCol <= asse Then
                            fa_attese = 0
                        End If
                    End If

                    ' When the flag survives, absolute stays with ColumnCount 2.
                    If fa_attese = 1 Then
                        rbAbsolute.Checked = True
                        rbAbsolute.Refresh()
                        AppUtilities.ColumnCount = 2
                    Else
                        ' If the count block was skipped, nVariabili is still 0, so this message
                        ' path is taken and shows 0.
                        If nVariabili < 5 Then
                            MsgBox(AppUtilities.Messages(640) & LCase(AppUtilities.Messages(1427)) & " " & Str(nVariabili))
                        Else
                            ' Answering Yes keeps absolute and calls Button1_Click directly, which
                            ' writes the settings and closes the form. Exit Sub stops any further
                            ' changes to the radios.
                            id = CShort(MsgBox(Str(asse), MsgBoxStyle.YesNo, ""))
                            If id = MsgBoxResult.Yes Then
                                rbAbsolute.Checked = True
                                rbAbsolute.Refresh()
                                AppUtilities.ColumnCount = 2
                                Button1_Click(Button1, New System.EventArgs())
                                Exit Sub
                            End If
                            ' Any other answer falls back to relative with ColumnCount 0. Checking
                            ' rbRelative re-enters this handler, which enables alphabetical sort.
                            rbRelative.Checked = True
                            rbRelative.Refresh()
                            AppUtilities.ColumnCount = 0
                        End If
                        rbRelative.Checked = True
                        rbRelative.Refresh()
                        AppUtilities.ColumnCount = 0
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Re-checks the sort choice against the current mode. N_Chi_Sign records whether SUP_CATEGORY
    ''' exists before fSelC can be cleared.
    ''' </summary>
    Private Sub rbNumberWordPercent_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tableName As String
        Dim minFreqFlag As Short
        If Not AppUtilities.IsTrialMode Then
            Exit Sub
        End If

        ' For formats 1 and 2, late-bound sender.Checked limits the work to a click that leaves
        ' the sender checked.
        If AppUtilities.ExportFormat < 3 Then
            If sender.Checked Then
                fSelC = 0
                tableName = "SUP_CATEGORY"
                If AppUtilities.TableExists(tableName) Then
                    fSelC = 1
                End If
                If fSelC = 1 Then
                    N_Chi_Sign = 1
                Else
                    N_Chi_Sign = 0
                End If
                ' Relative loses alphabetical sort when there is no SUP_CATEGORY or when
                ' MIN_N_CATEG_VALUE is exactly 1.
                If rbRelative.Checked Then
                    If fSelC = 1 Then
                        AppUtilities.CommandText = "MIN_N_CATEG_VALUE"
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        T_MinCategValue = CInt(AppUtilities.FileSizeBytes)
                        If T_MinCategValue = 1 Then
                            fSelC = 0
                        End If
                    End If
                    If fSelC = 0 Then
                        rbSortScore.Checked = True
                        rbSortAlphabetical.Checked = False
                    End If
                End If
                ' For absolute, only the existence of SUP_CATEGORY matters; the category value is
                ' not read.
                If rbAbsolute.Checked Then
                    fSelC = 0
                    tableName = "SUP_CATEGORY"
                    If AppUtilities.TableExists(tableName) Then
                        fSelC = 1
                    End If
                    If fSelC = 0 Then
                        rbSortScore.Checked = True
                        rbSortAlphabetical.Checked = False
                    End If
                End If
                ' Percent uses the flag saved before the relative test, so a category value of 1
                ' does not force score sort here.
                If rbPercent.Checked And N_Chi_Sign = 0 Then
                    rbSortScore.Checked = True
                    rbSortAlphabetical.Checked = False
                End If
            End If
        Else
            ' For format 3 and above, choosing alphabetical sort needs either SUP_CATEGORY or
            ' MIN_FREQ_ELIMINATE. It then forces relative with ColumnCount 4, the same code
            ' Button1_Click uses for relative with alphabetical sort.
            If Not rbSortScore.Checked Then
                fSelC = 0
                tableName = "SUP_CATEGORY"
                If AppUtilities.TableExists(tableName) Then
                    fSelC = 1
                End If
                minFreqFlag = 0
                tableName = "MIN_FREQ_ELIMINATE"
                If AppUtilities.TableExists(tableName) Then
                    minFreqFlag = 1
                End If
                If fSelC = 1 Or minFreqFlag = 1 Then
                    rbSortScore.Checked = False
                    rbSortAlphabetical.Checked = True
                    rbRelative.Checked = True
                    rbRelative.Refresh()
                    AppUtilities.ColumnCount = 4
                Else
                    ' Otherwise the choice is refused with a message, relative and score sort are
                    ' restored, and alphabetical sort is disabled.
                    MsgBox(AppUtilities.Messages(640) & LCase(AppUtilities.Messages(981)))
                    rbRelative.Checked = True
                    rbRelative.Refresh()
                    AppUtilities.ColumnCount = 0
                    rbSortScore.Checked = True
                    rbSortAlphabetical.Checked = False
                    rbSortAlphabetical.Enabled = False
                    AppUtilities.ColumnCount = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turns the form state into shared AppUtilities settings for the caller. EndIndex 0 separates
    ''' it from Button3_Click's 15.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        AppUtilities.IsPrinting = False
        AppUtilities.EndIndex = 0
        ' Labels(11) is cleared first, so it stays empty when none of the mode tests below
        ' applies, for example in format 3.
        AppUtilities.Labels(11) = String.Empty

        If AppUtilities.ExportFormat < 3 Then
            ' Labels(1) is set only for alphabetical sort; with score sort it keeps its earlier
            ' value.
            If Me.rbSortAlphabetical.Checked Then
                If Me.rbRelative.Checked Then
                    AppUtilities.Labels(1) = "TypesRows_Rel"
                Else
                    AppUtilities.Labels(1) = "TypesRows_Abs"
                End If
            End If

            ' Mode code in Labels(11): empty for relative, "A" for absolute, "%" for percent.
            If Me.rbRelative.Checked Then
                AppUtilities.Labels(11) = ""
            End If
            If Me.rbAbsolute.Checked Then
                AppUtilities.Labels(11) = "A"
            End If
            If rbPercent.Checked Then
                AppUtilities.Labels(11) = "%"
            End If

            ' For format 2, percent leaves IncludeHeaders as it was; only relative (True) and
            ' absolute (False) set it.
            If AppUtilities.ExportFormat = 2 Then
                If rbSortAlphabetical.Checked Then
                    AppUtilities.LastErrorCode = 2
                End If
                If rbRelative.Checked Then
                    AppUtilities.IncludeHeaders = True
                End If
                If rbAbsolute.Checked Then
                    AppUtilities.IncludeHeaders = False
                End If
            End If
        Else
            ' For format 3, ColumnCount is 1, 2 or 3 by mode. Relative with alphabetical sort
            ' becomes 4. Other formats at or above 4 keep whatever ColumnCount the handlers left.
            If AppUtilities.ExportFormat = 3 Then
                If rbRelative.Checked Then
                    AppUtilities.ColumnCount = 1
                End If
                If rbAbsolute.Checked Then
                    AppUtilities.ColumnCount = 2
                End If
                If rbPercent.Checked Then
                    AppUtilities.ColumnCount = 3
                End If
                If AppUtilities.ColumnCount = 1 And rbSortAlphabetical.Checked Then
                    AppUtilities.ColumnCount = 4
                End If
            End If
        End If

        ' IsExpanded is reset on every confirm. It is then set by rbPartial_IRaMuTeQ for format 3,
        ' or in collapsed relative mode when that option is visible and checked.
        AppUtilities.IsExpanded = False
        If AppUtilities.ExportFormat = 3 And rbPartial_IRaMuTeQ.Checked Then
            AppUtilities.IsExpanded = True
        End If

        ' Only collapsed relative results turn on preview mode and clear IsDirty. Every other
        ' choice turns preview mode off.
        If rbRelative.Checked And AppUtilities.IsCollapsed Then
            AppUtilities.IsDirty = False
            AppUtilities.IsPreviewMode = True
            If rbPartial_IRaMuTeQ.Visible And rbPartial_IRaMuTeQ.Checked Then
                AppUtilities.IsExpanded = True
            End If
        Else
            AppUtilities.IsPreviewMode = False
        End If

        ' The wait cursor is set before closing, for the work the caller starts next.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Me.Close()
    End Sub

    ''' <summary>
    ''' Picks a help topic from the export format, and the caption test below can replace it.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim help_file As String
        Select Case AppUtilities.ExportFormat
            Case 1
                help_file = "h037"
            Case 2
                help_file = "h038"
            Case 3
                help_file = "h039"
        End Select

        If Microsoft.VisualBasic.Right(Me.Text, 5) = "" Then
            help_file = "i_5_a_2_4"
        End If

        Dim frm As System.Windows.Forms.Form = Me
        AppUtilities.ShowHelpTopic(help_file, frm)
    End Sub

    ''' <summary>
    ''' Not gated by IsTrialMode, so it also runs for Checked changes made in Load.
    ''' </summary>
    Private Sub rbSortAlphabetical_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbSortAlphabetical.CheckedChanged
        ' Alphabetical with relative is refused when T_MinFreqToEliminate is 1, except in format
        ' 3. Unchecking re-enters this handler with Checked False, so the message is shown once.
        If rbSortAlphabetical.Checked And rbRelative.Checked And T_MinFreqToEliminate = 1 And Not (AppUtilities.ExportFormat = 3) Then
            MsgBox("full option not permitted - categories are contained in the number of words tabulatedd by chi_2")
            rbSortScore.Checked = True
            rbSortAlphabetical.Checked = False
        End If
    End Sub
End Class
