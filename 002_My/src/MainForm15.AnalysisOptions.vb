' Keeps MainForm15's analysis-option controls consistent as the user toggles the row-mode,
' weighting and text/word-limit check boxes. Three CheckedChanged handlers act only when
' AppUtilities.IsTrialMode is True. Each clears shared AppUtilities state (LastErrorCode,
' IsLocked), resets the word-type and grouping combos, and enforces a 5000 limit on the word and
' text-row counts by flipping other check boxes. Each handler then calls UpdateControlStates,
' which sets enabled, visible and label text from the current combination of boxes. Setting
' Checked on another box raises its CheckedChanged when the value changes, so these handlers can
' re-enter one another.
Partial Friend NotInheritable Class MainForm15
    Inherits Form

    ''' <summary>
    ''' Runs for both row-mode boxes, so it fires once for the box being checked and once for the
    ''' box being cleared, if they form a pair.
    ''' </summary>
    Private Sub HandleSearchClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles box_row_standard.CheckedChanged, box_row_grouped.CheckedChanged
        Dim matchCount As Long
        Dim searchText As String
        Dim totalCount As Long
        Dim resultTable As DataTable
        If AppUtilities.IsTrialMode Then
            ' Reads a property from the sender by name and converts it to Boolean. The reset and
            ' checks below run only when that is True, while the block after this If runs for
            ' every call in trial mode.
            If CBool(CallByName(sender, EnvironmentProbe.GetString(-353904445), CallType.Get)) Then
                btn_data_type.Enabled = False
                btn_frequency_matrix.Enabled = False
                AppUtilities.LastErrorCode = 0
                AppUtilities.IsLocked = False
                lbl_word_type.Enabled = False
                combo_select_word_type.Enabled = False
                lbl_grouping_var.Enabled = False
                combo_select_grouping_var.Enabled = False
                combo_select_word_type.Text = String.Empty
                combo_select_grouping_var.Text = String.Empty
                combo_select_word_type.Enabled = False
                combo_select_grouping_var.Enabled = False
                UpdateControlStates()
                Dim itemText As String
                If box_row_grouped.Checked And box_weighting.Checked And combo_select_grouping_var.Text = String.Empty Then
                    MsgBox(AppUtilities.Messages(947) & EnvironmentProbe.GetString(-353537786) & AppUtilities.Messages(1159) & EnvironmentProbe.GetString(-353537772) & AppUtilities.Messages(982) & EnvironmentProbe.GetString(-353537761) & AppUtilities.Messages(1152), MsgBoxStyle.Information, AppUtilities.Messages(1109))
                    Exit Sub
                End If
                ' Rebuilds the word-type list from a query built around the search text, but only
                ' in standard mode with a non-empty, enabled search box.
                If box_standard.Checked And text_search.Enabled And text_search.Text <> String.Empty Then
                    text_search.Enabled = True
                    combo_select_word_type.Items.Clear()
                    ' Trims the text and doubles each apostrophe so it stays inside a quoted
                    ' literal in the command; for example, O'Neil becomes O''Neil. The result is
                    ' inserted twice into the command text.
                    searchText = Trim(text_search.Text).Replace("'", "''")
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353931404) & searchText & EnvironmentProbe.GetString(-353966530) & searchText & EnvironmentProbe.GetString(-354117844)
                    resultTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    ' Adds the first column of every returned row as a combo item, in the order
                    ' the query returns them.
                    For _rowIndex = 0 To resultTable.Rows.Count - 1
                        itemText = CStr(resultTable.Rows(_rowIndex)(0))
                        combo_select_word_type.Items.Add(itemText)
                    Next
                    If combo_select_word_type.Items.Count > 0 Then
                        combo_select_word_type.Text = combo_select_word_type.Items(0).ToString()
                    End If
                End If
                ' Runs two scalar queries in turn, with AppUtilities.FileSizeBytes as the shared
                ' output variable. It is reset to 0 before each call so that a value left by the
                ' previous query is not read as this one's result.
                AppUtilities.CommandText = EnvironmentProbe.GetString(-353939895)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                totalCount = AppUtilities.FileSizeBytes
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354048457)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                matchCount = AppUtilities.FileSizeBytes
                ' Forces row-standard plus weighting only when the total is strictly above 5000
                ' and exactly one match exists. For example, 6000 and 1 triggers it, but 5000 and
                ' 1 does not.
                If totalCount > 5000 And matchCount = 1 Then
                    box_row_standard.Checked = True
                    box_weighting.Checked = True
                    MsgBox(AppUtilities.Messages(284) & EnvironmentProbe.GetString(-354184583) & Str(matchCount) & AppUtilities.Messages(148) & Str(totalCount) & AppUtilities.Messages(135) & EnvironmentProbe.GetString(-354037057) & AppUtilities.Messages(964), MsgBoxStyle.Information, AppUtilities.Messages(1110))
                End If
                If box_row_standard.Checked Then
                    text_search.Enabled = True
                End If
            End If
            ' Runs on every trial-mode call, even when the sender's property was False, so the two
            ' buttons always end disabled and the grouping list empty before states are
            ' recomputed.
            btn_data_type.Enabled = False
            btn_frequency_matrix.Enabled = False
            combo_select_grouping_var.Items.Clear()
            UpdateControlStates()
        End If
    End Sub

    ''' <summary>
    ''' Applies the 5000 limit when the user switches between limiting by words and by text rows.
    ''' </summary>
    Private Sub ValidateAmountChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles box_text_rows.CheckedChanged, box_use_row_text.CheckedChanged
        If AppUtilities.IsTrialMode Then
            If CBool(CallByName(sender, EnvironmentProbe.GetString(-353904445), CallType.Get)) Then
                AppUtilities.LastErrorCode = 0
                AppUtilities.IsLocked = False
                UpdateControlStates()
                ' Val reads only the leading number, so "6000x" gives 6000 and an empty box gives
                ' 0, which never exceeds the limit. Checking weighting here ends the handler and
                ' may re-enter HandleModeChanged.
                If box_standard.Checked And Val(text_max_words.Text) > 5000 Then
                    box_weighting.Checked = True
                    Exit Sub
                End If
                ' Moves the limit from words to text rows when the word count is over 5000 and
                ' both weighting and grouped rows are disabled. Clearing box_text_rows raises this
                ' same handler again.
                If box_text_rows.Checked And Not box_weighting.Enabled And Not box_row_grouped.Enabled And Val(text_max_words.Text) > 5000 Then
                    MsgBox(AppUtilities.Messages(552) & text_max_words.Text & EnvironmentProbe.GetString(-353537758) & AppUtilities.Messages(408) & Str(5000) & EnvironmentProbe.GetString(-354037057) & AppUtilities.Messages(862), MsgBoxStyle.Information)
                    box_use_row_text.Checked = True
                    box_text_rows.Checked = False
                    Exit Sub
                End If
                ' These two checks are skipped entirely when AppUtilities.MinValue is 4.
                If AppUtilities.MinValue <> 4 Then
                    If box_text_rows.Checked And box_standard.Enabled And Val(text_max_words.Text) > 5000 Then
                        MsgBox(AppUtilities.Messages(552) & text_max_words.Text & EnvironmentProbe.GetString(-353537758) & AppUtilities.Messages(408) & Str(5000) & EnvironmentProbe.GetString(-354037057) & AppUtilities.Messages(862), MsgBoxStyle.Information)
                        box_weighting.Checked = True
                        box_standard.Checked = False
                    End If
                    ' Over 5000 under either limit, standard mode is swapped for weighting,
                    ' provided standard is enabled.
                    If box_use_row_text.Checked And box_standard.Enabled And Val(text_max_text_rows.Text) > 5000 Then
                        MsgBox(AppUtilities.Messages(552) & text_max_words.Text & EnvironmentProbe.GetString(-353537758) & AppUtilities.Messages(408) & Str(5000) & EnvironmentProbe.GetString(-354037057) & AppUtilities.Messages(862), MsgBoxStyle.Information)
                        box_weighting.Checked = True
                        box_standard.Checked = False
                    End If
                End If
            End If
            ' Always leaves both combos and both action buttons disabled, with the grouping list
            ' empty, before the final recompute.
            combo_select_word_type.Enabled = False
            combo_select_grouping_var.Enabled = False
            btn_data_type.Enabled = False
            btn_frequency_matrix.Enabled = False
            combo_select_grouping_var.Items.Clear()
            UpdateControlStates()
        End If
    End Sub

    ''' <summary>
    ''' Handles switching between standard and weighting modes. It resets the dependent combos and
    ''' then takes one of several exits depending on the row mode.
    ''' </summary>
    Private Sub HandleModeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles box_standard.CheckedChanged, box_weighting.CheckedChanged
        Dim searchText As String
        Dim resultTable As DataTable
        If AppUtilities.IsTrialMode Then
            If CBool(CallByName(sender, EnvironmentProbe.GetString(-353904445), CallType.Get)) Then
                AppUtilities.LastErrorCode = 0
                AppUtilities.IsLocked = False
                Dim itemText As String
                If AppUtilities.LastErrorCode = 1645 Then
                    AppUtilities.LastErrorCode = 0
                    Exit Sub
                End If
                ' The word-type button follows standard mode, while the vocabulary box is enabled
                ' in both branches.
                If box_standard.Checked Then
                    btn_word_type.Enabled = True
                    box_vocabulary.Enabled = True
                Else
                    btn_word_type.Enabled = False
                    box_vocabulary.Enabled = True
                End If
                lbl_word_type.Enabled = False
                combo_select_word_type.Enabled = False
                lbl_grouping_var.Enabled = False
                combo_select_grouping_var.Enabled = False
                combo_select_word_type.Enabled = False
                combo_select_grouping_var.Enabled = False
                combo_select_word_type.Text = String.Empty
                combo_select_grouping_var.Text = String.Empty
                UpdateControlStates()
                ' Grouped rows with weighting are refused when the title label's font is 20 points
                ' or larger. Weighting is then cleared and disabled, and standard is rechecked,
                ' which re-raises this handler.
                If box_row_grouped.Checked And lbl_title.Font.SizeInPoints >= 20 And box_weighting.Checked Then
                    MsgBox(AppUtilities.Messages(285) & EnvironmentProbe.GetString(-354037057) & AppUtilities.Messages(390) & EnvironmentProbe.GetString(-354037057) & AppUtilities.Messages(962), MsgBoxStyle.Information)
                    box_weighting.Checked = False
                    box_weighting.Enabled = False
                    box_standard.Checked = True
                    Exit Sub
                End If
                combo_select_grouping_var.Items.Clear()
                combo_select_grouping_var.Enabled = False
                If box_row_standard.Checked And box_standard.Checked Then
                    text_search.Text = String.Empty
                    ' CDbl, unlike Val elsewhere, raises an exception when text_max_words is empty
                    ' or not numeric. A value such as 6000 switches the limit to text rows after
                    ' the message.
                    If box_text_rows.Checked And CDbl(text_max_words.Text) > 5000 Then
                        MsgBox(EnvironmentProbe.GetString(-353537737) & Str(CDbl(text_max_words.Text)) & EnvironmentProbe.GetString(-353537843), MsgBoxStyle.OkOnly)
                        box_text_rows.Checked = False
                        box_use_row_text.Checked = True
                        Exit Sub
                    End If
                    text_search.Text = String.Empty
                    If AppUtilities.LastErrorCode = 759 Then
                        Exit Sub
                    End If
                    Exit Sub
                End If
                ' Grouped rows in standard mode apply the same word-limit swap silently and leave
                ' grouping disabled.
                If box_row_grouped.Checked And box_standard.Checked Then
                    text_search.Text = String.Empty
                    If box_text_rows.Checked And CDbl(text_max_words.Text) > 5000 Then
                        box_text_rows.Checked = False
                        box_use_row_text.Checked = True
                    End If
                    lbl_grouping_var.Enabled = False
                    combo_select_grouping_var.Enabled = False
                    Exit Sub
                End If
                ' Only weighting mode, or standard mode with no row box checked, reaches this
                ' point. It repopulates the word-type list from the search text and hands off to
                ' LoadMatches with text_search as the sender.
                If box_standard.Checked Then
                    If box_row_standard.Checked Then
                        text_search.Enabled = False
                    End If
                    combo_select_word_type.Items.Clear()
                    combo_select_word_type.Enabled = False
                End If
                text_search.Enabled = True
                If text_search.Text <> String.Empty Then
                    combo_select_word_type.Items.Clear()
                    searchText = Trim(text_search.Text).Replace("'", "''")
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353931404) & searchText & EnvironmentProbe.GetString(-353966530) & searchText & EnvironmentProbe.GetString(-354117844)
                    resultTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    For _rowIndex = 0 To resultTable.Rows.Count - 1
                        itemText = CStr(resultTable.Rows(_rowIndex)(0))
                        combo_select_word_type.Items.Add(itemText)
                    Next
                    LoadMatches(text_search, New System.EventArgs())
                End If
                btn_data_type.Enabled = False
                btn_frequency_matrix.Enabled = False
                combo_select_grouping_var.Items.Clear()
            End If
            ' Reached for every trial-mode call that did not exit early. It disables both buttons
            ' and recomputes states.
            btn_data_type.Enabled = False
            btn_frequency_matrix.Enabled = False
            UpdateControlStates()
        End If
    End Sub

    ''' <summary>
    ''' Derives control states from the check boxes alone, without querying data. When standard mode
    ''' exceeds the 5000 limit under the active limit type, it only shows a message and changes
    ''' nothing.
    ''' </summary>
    Private Sub UpdateControlStates()
        If box_standard.Checked And box_use_row_text.Checked And Val(text_max_text_rows.Text) > 5000 Then
            MsgBox(EnvironmentProbe.GetString(-353537831), MsgBoxStyle.OkOnly)
        ElseIf box_standard.Checked And box_text_rows.Checked And Val(text_max_words.Text) > 5000 Then
            MsgBox(EnvironmentProbe.GetString(-353537831), MsgBoxStyle.OkOnly)
        Else
            ' The four row-mode and mode pairs are tested independently, and later blocks
            ' overwrite earlier ones, so the final state follows the last matching block.
            If box_row_standard.Checked And box_standard.Checked Then
                lbl_search.Visible = True
                text_search.Visible = True
                lbl_word_type.Enabled = True
                combo_select_word_type.Enabled = True
                combo_select_word_type.Enabled = False
                lbl_grouping_var.Enabled = False
                combo_select_grouping_var.Enabled = False
                text_search.Enabled = False
                btn_data_type.Enabled = True
                btn_frequency_matrix.Enabled = True
            End If
            If box_row_standard.Checked And box_weighting.Checked Then
                lbl_search.Visible = True
                text_search.Visible = True
                text_search.Enabled = True
                lbl_search.Text = AppUtilities.Messages(1152)
                lbl_word_type.Enabled = False
                combo_select_word_type.Enabled = False
                combo_select_word_type.Enabled = False
                lbl_grouping_var.Enabled = False
                combo_select_grouping_var.Enabled = False
            End If
            If box_row_grouped.Checked And box_weighting.Checked Then
                ' Grouped rows with weighting are allowed only when AppUtilities.LeftMargin is 3.
                ' Otherwise standard is forced, which raises HandleModeChanged and re-enters this
                ' method.
                If AppUtilities.LeftMargin = 3 Then
                    lbl_search.Visible = True
                    text_search.Visible = True
                    text_search.Enabled = True
                    lbl_word_type.Enabled = True
                    combo_select_word_type.Enabled = True
                    lbl_grouping_var.Enabled = True
                    combo_select_grouping_var.Enabled = True
                    lbl_search.Text = AppUtilities.Messages(1159)
                    lbl_word_type.Text = UCase(AppUtilities.Messages(979))
                    lbl_grouping_var.Text = AppUtilities.Messages(1152)
                    combo_select_word_type.Enabled = False
                    combo_select_grouping_var.Enabled = False
                Else
                    box_standard.Checked = True
                End If
            End If
            If box_row_grouped.Checked And box_standard.Checked Then
                lbl_search.Visible = True
                text_search.Visible = True
                text_search.Enabled = True
                lbl_grouping_var.Enabled = False
                combo_select_grouping_var.Enabled = False
                lbl_search.Text = AppUtilities.Messages(1159)
                lbl_word_type.Text = UCase(AppUtilities.Messages(979))
                lbl_word_type.Enabled = True
                combo_select_word_type.Enabled = True
            End If
            ' The button caption reflects the mode: message 875 for standard, 877 otherwise.
            If box_standard.Checked Then
                btn_text_type.Text = AppUtilities.Messages(875)
            Else
                btn_text_type.Text = AppUtilities.Messages(877)
            End If
            ' Exactly one of the two limit boxes is editable at a time, matching whichever limit
            ' type is checked.
            If box_text_rows.Checked Then
                text_max_text_rows.Enabled = False
                text_max_words.Enabled = True
            Else
                text_max_text_rows.Enabled = True
                text_max_words.Enabled = False
            End If
        End If
    End Sub
End Class
