' Runs the shutdown steps when ChartForm3 closes. If the chart panel is showing, the user must
' confirm first, and saying No cancels the close before anything but the timeout flag changes.
' Once past that point, shared AppUtilities flags are reset and a long list of command strings is
' processed in order: each is fetched from EnvironmentProbe.GetString by numeric ID and passed on
' its own to AppUtilities.RunConditionalUpdate. LevelIndex picks the path. Level 5 clears a few
' label and state slots and runs its own list, while every other level runs a common list, then an
' extra list for level 4 or level 3, then a closing four. Level 4 can first offer to export a
' table to a worksheet file, and because all state lives in AppUtilities fields, the order of
' resets decides what later readers see.
Partial Class ChartForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the form's own FormClosing event, so it runs before the form closes and can still
    ''' stop the close through e.Cancel; only the chart-panel prompt sets e.Cancel to True, and only
    ''' the non-level-5 path writes it back at the end.
    ''' </summary>
    Private Sub OnClosingConfirm(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Cleared first, before any prompt, so the flag ends up False even when the user then
        ' declines and the close is cancelled.
        AppUtilities.IsTimedOut = False

        ' Reused for every command string below; each value is used by the call right after it and
        ' then overwritten.
        Dim command As String

        ' Created only on the level-4 export path; on every other path it stays Nothing.
        Dim saveDialog As SaveFileDialog

        ' While the chart panel is showing, closing needs an explicit Yes; with the panel hidden
        ' the handler goes straight to the reset steps.
        If ChartPanel.Visible Then
            ' Holds the MsgBoxResult from MsgBox as a small integer; Yes comes back as 6, which
            ' matches vbYes in the test below.
            Dim answer As Int16
            Dim smessage As String = String.Empty
            ' Picks the prompt text by file type code 1 to 4; any other code, such as 0, leaves
            ' smessage empty, so the box opens with a blank message.
            Select Case AppUtilities.FileTypeCode
                Case 1
                    smessage = EnvironmentProbe.GetString(-354070192)
                Case 2
                    smessage = EnvironmentProbe.GetString(-354070268)
                Case 3
                    smessage = EnvironmentProbe.GetString(-354070229)
                Case 4
                    smessage = EnvironmentProbe.GetString(-354070311)
            End Select
            ' DefaultButton2 makes No the focused button, so pressing Enter keeps the form open
            ' instead of going ahead with the close.
            answer = MsgBox(smessage, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question)
            If answer = vbYes Then
                ' On Yes the form state is reset here and execution then falls through into the
                ' general cleanup below; there is no early return on this branch.
                AppUtilities.IsEnabledByDefault = True
                Me.ResetState()
            Else
                ' On No the close is vetoed and the handler returns at once, so none of the
                ' shared-state resets or commands below run, and only IsTimedOut has changed.
                e.Cancel = True
                Exit Sub
            End If
        End If
        ' These four resets run on every close that was not vetoed above, whichever LevelIndex
        ' path follows; IsEnabledByDefault is set to True here even when the Yes branch already
        ' did so.
        AppUtilities.GreenValue = 0
        AppUtilities.IsVisible = True
        AppUtilities.IsVerified = False
        AppUtilities.IsEnabledByDefault = True
        ' Level 5 takes its own shorter cleanup; every other level, including values not tested
        ' anywhere in this handler, goes to the Else branch.
        If AppUtilities.LevelIndex = 5 Then
            ' This path clears only single slots: Fields(1), StateNames(5) and StateCodes(5). The
            ' other StateCodes entries keep their values, whereas the Else branch zeroes
            ' StateCodes(1) through StateCodes(50).
            AppUtilities.Fields(1) = String.Empty
            AppUtilities.StateNames(5) = String.Empty
            AppUtilities.StateCodes(5) = 0
            ' Clears Labels(1) through Labels(11); element 0 and anything above 11 are left as
            ' they are, and the array must have an upper bound of at least 11.
            For _rowIndex = 1 To 11
                AppUtilities.Labels(_rowIndex) = String.Empty
            Next
            AppUtilities.FileIndex = 0
            ' From here each numeric ID becomes a command string through
            ' EnvironmentProbe.GetString and goes to RunConditionalUpdate, one call at a time in
            ' the order listed. Several of these IDs also appear in the Else branch, so the same
            ' command can run on either path.
            command = EnvironmentProbe.GetString(-354041315)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354070391)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354070374)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354040357)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354070345)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354070462)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354070435)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354064041)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354070421)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354070405)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354070505)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354066139)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354070496)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354070473)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069568)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069568)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069546)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069531)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354061042)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069505)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354025732)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069612)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069596)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069576)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354040336)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354040427)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354040462)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069679)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069651)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069756)
            AppUtilities.RunConditionalUpdate(command)
            ' Last command of the level-5 list; the handler then ends without touching e.Cancel,
            ' so the close goes ahead unless an earlier handler stopped it.
            command = EnvironmentProbe.GetString(-354069744)
            AppUtilities.RunConditionalUpdate(command)
        Else

            ' e.Cancel is copied into a local, forced to False and written back at the end of this
            ' branch. On every non-level-5 path the handler therefore leaves the close allowed,
            ' even if an earlier handler had set Cancel.
            Dim Cancel As Boolean = e.Cancel
            Dim CloseReason As System.Windows.Forms.CloseReason = e.CloseReason
            Cancel = False
            ' Column count is zeroed on every non-level-5 close, before the optional export.
            AppUtilities.ColumnCount = 0

            ' EndIndex is tested as a Boolean, so any nonzero value counts as True. For example,
            ' EndIndex 1, LevelIndex 4 and BlueValue 0 shows the export prompt, while BlueValue 1
            ' skips the prompt but still runs the level-4 command block further down.
            If AppUtilities.EndIndex Then
                ' The non-short-circuit And evaluates both comparisons; both are plain field
                ' reads, so evaluating both has no side effect.
                If AppUtilities.LevelIndex = 4 And AppUtilities.BlueValue <> 1 Then
                    ' Question prompt taken from message table entry 1351, again with No as the
                    ' default button, so the export happens only if the user asks for it.
                    Dim reply = MsgBox(AppUtilities.Messages(1351), MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2)
                    If reply = vbYes Then
                        ' A new dialog is built each time; its filter, title and suggested file
                        ' name come from GetString, and it opens in the application's data folder.
                        saveDialog = New SaveFileDialog()
                        saveDialog.Filter = EnvironmentProbe.GetString(-354069714)
                        saveDialog.Title = EnvironmentProbe.GetString(-354069819)
                        saveDialog.FileName = EnvironmentProbe.GetString(-354069795)
                        saveDialog.InitialDirectory = AppUtilities.DataFolderPath
                        ' The file is written only when the user clicks OK and the chosen name is
                        ' not empty; Cancel skips the export without a message and the close
                        ' carries on.
                        If saveDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK And saveDialog.FileName <> String.Empty Then
                            ' The wait cursor covers the query and the file write, and it is
                            ' restored after the result message box is dismissed.
                            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                            ' The query text is put in the shared CommandText field before
                            ' FillDataTable reads it, so that field keeps this query until the
                            ' next assignment.
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354069762)
                            Dim table = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            Dim sheetName = EnvironmentProbe.GetString(-354069972)
                            ' WriteWorksheetFile receives the target path, the filled table, a
                            ' sheet name, and a message built from entry 1744 plus a fixed suffix;
                            ' its Boolean result decides which box the user sees.
                            Dim saved = AppUtilities.WriteWorksheetFile(saveDialog.FileName, table, sheetName, AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966))
                            ' On success entry 1709 is shown; on failure the user sees the same
                            ' entry-1744 text that was passed to WriteWorksheetFile.
                            If saved Then
                                MsgBox(AppUtilities.Messages(1709))
                            Else
                                MsgBox(AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966))
                            End If
                            System.Windows.Forms.Cursor.Current = Cursors.Default
                        End If
                    End If
                End If
            End If
            ' EndIndex is cleared whether or not the export ran, so the export is offered at most
            ' once each time EndIndex is set.
            AppUtilities.EndIndex = 0

            ' Common command list for every level except 5; it runs before the level-4 and level-3
            ' extras, so those extras always come after these commands.
            command = EnvironmentProbe.GetString(-354069958)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069033)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069012)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354052725)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354068998)
            AppUtilities.RunConditionalUpdate(command)
            ' This ID, like several others in this list, is also used on the level-5 path.
            command = EnvironmentProbe.GetString(-354070391)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069111)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069086)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069180)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069153)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069143)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069128)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069237)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069216)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069195)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069309)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354070462)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069279)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069372)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069361)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069348)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069343)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069315)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069437)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069423)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069401)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069387)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069531)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069381)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354059588)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069493)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069472)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354069443)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354068534)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354068512)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354068490)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354068603)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354068587)
            AppUtilities.RunConditionalUpdate(command)
            ' IsSearching is cleared partway through the list rather than at the start, so the
            ' commands issued before this point run while it still holds its earlier value.
            AppUtilities.IsSearching = False
            command = EnvironmentProbe.GetString(-354060443)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354041672)
            AppUtilities.RunConditionalUpdate(command)
            ' TopMargin and BlueValue are zeroed after BlueValue was used for the export decision
            ' above; the next close therefore sees BlueValue 0 unless something sets it again.
            AppUtilities.TopMargin = 0
            AppUtilities.BlueValue = 0
            command = EnvironmentProbe.GetString(-354068574)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354068552)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354068656)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354068626)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354068621)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354068626)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354060942)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354068724)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354070462)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354068700)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354041315)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354068682)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354068795)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354068779)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354060321)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354068766)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354068752)
            AppUtilities.RunConditionalUpdate(command)
            ' Extra commands for level 4 only; since LevelIndex holds a single value, at most one
            ' of the level-4 and level-3 blocks runs on any close.
            If AppUtilities.LevelIndex = 4 Then
                command = EnvironmentProbe.GetString(-354028685)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354028110)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354028174)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068863)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354060321)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068834)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354027885)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068812)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068915)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068902)
                AppUtilities.RunConditionalUpdate(command)
                ' Some IDs in this block repeat ones from the common list above, and each
                ' occurrence makes its own RunConditionalUpdate call, so those commands are issued
                ' twice on a level-4 close.
                command = EnvironmentProbe.GetString(-354041315)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068879)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068984)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068959)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068929)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068011)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354067979)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068073)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354041672)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354028360)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068052)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068033)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068152)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068122)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068098)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068216)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068187)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068176)
                AppUtilities.RunConditionalUpdate(command)
            End If


            ' Zeroes StateCodes(1) through StateCodes(50) on every non-level-5 close, after the
            ' level-4 commands and before the level-3 ones; element 0 is left alone, and the array
            ' must reach index 50.
            For _rowIndex = 1 To 50
                AppUtilities.StateCodes(_rowIndex) = 0
            Next

            ' Level 3 first passes the string for one ID to TableExists. Only when that returns
            ' True does it run one update, then a direct ExecuteNonQuery, then
            ' RunConditionalUpdate with the string it checked.
            If AppUtilities.LevelIndex = 3 Then
                command = EnvironmentProbe.GetString(-354068275)
                Dim exists = AppUtilities.TableExists(command)
                If exists Then
                    command = EnvironmentProbe.GetString(-354068243)
                    AppUtilities.RunConditionalUpdate(command)
                    ' Unlike its neighbours, this text goes through the shared CommandText field
                    ' to ExecuteNonQuery rather than to RunConditionalUpdate, so CommandText still
                    ' holds it afterwards.
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354068345)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    ' The string that was checked by TableExists is fetched again and passed to
                    ' RunConditionalUpdate last, after the other two steps have run.
                    command = EnvironmentProbe.GetString(-354068275)
                    AppUtilities.RunConditionalUpdate(command)
                End If
                ' From here the level-3 list runs whether or not the existence check returned
                ' True. Many of its IDs also appear in the common list above, so those commands
                ' run a second time on a level-3 close.
                command = EnvironmentProbe.GetString(-354068355)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354041315)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354060321)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068098)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354070462)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354062544)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068466)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068552)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068574)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068626)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354060942)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068621)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068448)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068766)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068724)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354061042)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068682)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068700)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068752)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068587)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068795)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068431)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068603)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068656)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068779)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354067519)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354067489)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354040601)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354067471)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354040577)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354067577)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354067562)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354067557)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354040427)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354067529)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354067636)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354067612)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354067596)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354067709)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354067674)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354067770)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354040336)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354067751)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354061042)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354068355)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354067724)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354067840)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354067812)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354070505)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354067798)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354067903)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354067886)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354067857)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354067964)
                AppUtilities.RunConditionalUpdate(command)
                command = EnvironmentProbe.GetString(-354067947)
                AppUtilities.RunConditionalUpdate(command)
            End If

            ' These final four commands run on every non-level-5 close, after any level-specific
            ' block, so they are the last ones issued before the close goes ahead.
            command = EnvironmentProbe.GetString(-354067934)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354067920)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354066998)
            AppUtilities.RunConditionalUpdate(command)
            command = EnvironmentProbe.GetString(-354066969)
            AppUtilities.RunConditionalUpdate(command)

            ' Writes back the local flag, which was forced to False above and not changed since,
            ' so this path always lets the form close.
            e.Cancel = Cancel

        End If

    End Sub

End Class
