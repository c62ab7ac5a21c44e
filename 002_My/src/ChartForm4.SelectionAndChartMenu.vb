' Routes the chart's custom-menu clicks and selection changes to the form's chart builders
' (BuildChart, RenderChart, BuildGraph, ValidateAndCompute, Calculate). The form's status text,
' AppUtilities.IsReadOnly, and the menu and submenu indexes together pick the target.
' ValidateAndSave checks for a named table and runs a command chosen by lock and read-only state,
' then shows OutputSettingsForm. Outside read-only mode it then requires the first columns of two
' queried tables to share a value before rebuilding. ShowAndDispatch shows the same dialog, then
' uses AppUtilities.StartIndex to return to ProcessCurrentSelection or CheckSelectionChanged.
' Flags such as IsEnabled, IsChecked, LastErrorCode and Labels(62) live in AppUtilities and are
' set just before the calls that follow them.
Partial Friend NotInheritable Class ChartForm4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Subset index of the last data hot spot clicked; OnDataHotSpotClicked writes it together with
    ''' the point index and the hit flag.
    ''' </summary>
    Private _subsetIndex As Integer

    ''' <summary>
    ''' Rebuilds the current view for the status the form is in, behind a wait cursor and the wait
    ''' box; the status text works as the mode selector.
    ''' </summary>
    Private Sub ProcessCurrentSelection()

        ' On page 1 nothing is built: the user only gets a message, and a read-only form is
        ' switched to the Messages(1149) status so the next attempt takes that branch.
        If AppUtilities.PageNumber = 1 Then

            MsgBox(AppUtilities.Messages(571) & EnvironmentProbe.Txt(-354037057), MsgBoxStyle.Information, EnvironmentProbe.Txt(-354033533))
            If AppUtilities.IsReadOnly Then Me.F_Status.Text = AppUtilities.Messages(1149)
            Exit Sub

        End If

        Cursor.Current = Cursors.WaitCursor

        ' When the two vocabulary boxes hold the same text after trimming, nothing is built; the
        ' cursor is reset here because the normal reset at the end is skipped.
        If Trim(Me.F_Vocabulary_B.Text) = Trim(Me.F_Vocabulary_A.Text) Then
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        F_WaitBox.Visible = True
        F_WaitBox.Refresh()

        ' A read-only form always draws the graph whatever its status; otherwise the status text
        ' selects one builder, and an unmatched status builds nothing but still updates the wait
        ' box below.
        If AppUtilities.IsReadOnly Then

            BuildGraph()

        Else

            ' perform a word-by-context table type ---------

            Select Case Me.F_Status.Text
                Case AppUtilities.Messages(1149) : BuildChart()
                Case AppUtilities.Messages(1247) : ValidateAndCompute()
                Case AppUtilities.Messages(672) : RenderChart()
                Case AppUtilities.Messages(667) : BuildGraph()
            End Select

        End If

        ' The wait box is hidden and shown again around the text change so the new Messages(1440)
        ' text is painted; it is left visible on exit.
        F_WaitBox.Visible = False
        F_WaitBox.Text = AppUtilities.Messages(1440)
        F_WaitBox.Visible = True
        F_WaitBox.Refresh()

        If AppUtilities.IsReadOnly Then

            F_Explain.Visible = True
            F_Explain.Refresh()

        End If

        Cursor.Current = Cursors.Default
        ' Resetting StartIndex to 1 makes ShowAndDispatch route back here the next time, unless
        ' something sets it to 2 first.
        AppUtilities.StartIndex = 1

    End Sub

    ''' <summary>
    ''' Prepares the table, shows the output settings dialog, then picks the builder to run; it
    ''' calls itself again when the user asks to retry after a failed overlap check.
    ''' </summary>
    Private Sub ValidateAndSave()

        Dim Answer As Short = 0
        Dim Description As String
        Dim TB_Frequ As System.Data.DataTable
        Dim TB_Freqa As System.Data.DataTable
        Dim TB_Frequ2 As System.Data.DataTable
        Dim TB_Freqa2 As System.Data.DataTable

        Description = EnvironmentProbe.Txt(-354041154)

        ' Answer doubles as a flag: 1 means the table named by Description exists, 0 means it does
        ' not.
        If AppUtilities.TableExists(Description) Then Answer = 1

        ' Each branch assigns CommandText only when the table is absent; locked and unlocked
        ' states use different commands.
        If AppUtilities.IsReadOnly Then

            If AppUtilities.IsLocked Then

                If Answer <> 1 Then
                    AppUtilities.CommandText = EnvironmentProbe.Txt(-354040756)
                    AppUtilities.IsEnabled = True
                End If

            Else

                If Answer <> 1 Then
                    AppUtilities.CommandText = EnvironmentProbe.Txt(-354039863)
                    AppUtilities.IsEnabled = True
                End If

            End If

        Else

            If AppUtilities.IsLocked Then

                If Answer <> 1 Then

                    ' Outside read-only mode, only the Messages(1149) and Messages(667) statuses
                    ' leave IsEnabled True; any other status sets it False and uses a third
                    ' command.
                    If Me.F_Status.Text = AppUtilities.Messages(1149) Or Me.F_Status.Text = AppUtilities.Messages(667) Then
                        AppUtilities.CommandText = EnvironmentProbe.Txt(-354040756)
                        AppUtilities.IsEnabled = True
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.Txt(-354039974)
                        AppUtilities.IsEnabled = False
                    End If

                End If

            Else

                If Answer <> 1 Then

                    If Me.F_Status.Text = AppUtilities.Messages(1149) Or Me.F_Status.Text = AppUtilities.Messages(667) Then
                        AppUtilities.CommandText = EnvironmentProbe.Txt(-354039863)
                        AppUtilities.IsEnabled = True
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.Txt(-354040094)
                        AppUtilities.IsEnabled = False
                    End If

                End If

            End If

        End If

        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' live_outpuT is True on this path and False in ShowAndDispatch, the only difference
        ' between the two ways this dialog is opened here.
        AppUtilities.live_outpuT = True
        My.Forms.OutputSettingsForm.ShowDialog()

        AppUtilities.EndIndex = 3

        Answer = 0

        ' Existence is tested again after the dialog instead of reusing the earlier Answer.
        Description = EnvironmentProbe.Txt(-354041154)
        If AppUtilities.TableExists(Description) Then Answer = 1

        If Not AppUtilities.IsReadOnly Then

            If Answer = 1 Then

                ' The overlap check below runs only for these two statuses when the table exists;
                ' Answer is cleared first because it is reused as the "match found" flag.
                If Me.F_Status.Text = AppUtilities.Messages(1149) Or Me.F_Status.Text = AppUtilities.Messages(667) Then

                    Answer = 0
                    AppUtilities.CommandText = EnvironmentProbe.Txt(-354040194)

                    TB_Frequ = AppUtilities.FillDataTable(AppUtilities.CommandText)

                    AppUtilities.CommandText = EnvironmentProbe.Txt(-354039359)
                    TB_Freqa = AppUtilities.FillDataTable(AppUtilities.CommandText)

                    ' Searches for any first-column value of TB_Frequ that also appears in the
                    ' first column of TB_Freqa, stopping at the first hit; with values {5, 7} and
                    ' {9, 7} it stops at row 1, column 1, and if either table has no rows Answer
                    ' stays 0.
                    For _rowIndex = 0 To TB_Frequ.Rows.Count - 1
                        For _columnIndex = 0 To TB_Freqa.Rows.Count - 1
                            ' Item returns Object, so this "=" is a late-bound value comparison
                            ' rather than a reference comparison.
                            If TB_Frequ.Rows(_rowIndex).Item(0) = TB_Freqa.Rows(_columnIndex).Item(0) Then
                                Answer = 1
                                Exit For
                            End If
                        Next

                        ' The inner Exit For leaves only the inner loop; this second test ends the
                        ' outer loop as well.
                        If Answer = 1 Then Exit For

                    Next

                    If Answer <> 1 Then

                        ' MsgBox returns a MsgBoxResult, stored as a Short so it can be compared
                        ' with MsgBoxResult.Yes. The conditional update runs whether the user
                        ' answers Yes or No.
                        Answer = CShort(MsgBox(AppUtilities.Messages(1711) & EnvironmentProbe.Txt(-354039452) & AppUtilities.Messages(1747), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Nothing))
                        Description = EnvironmentProbe.Txt(-354041154)
                        AppUtilities.RunConditionalUpdate(Description)

                        ' A Yes answer re-enters ValidateAndSave from the top and reopens the
                        ' dialog; this call then returns without building anything.
                        If Answer = MsgBoxResult.Yes Then ValidateAndSave()
                        Exit Sub
                    End If

                    Answer = 0
                    Description = EnvironmentProbe.Txt(-354041154)
                    If AppUtilities.TableExists(Description) Then Answer = 1

                End If

                ' Same overlap check for the Messages(1247) status, with its own message text for
                ' the retry prompt.
                If Me.F_Status.Text = AppUtilities.Messages(1247) Then

                    Answer = 0
                    AppUtilities.CommandText = EnvironmentProbe.Txt(-354040194)
                    TB_Frequ2 = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.Txt(-354039359)
                    TB_Freqa2 = AppUtilities.FillDataTable(AppUtilities.CommandText)

                    For _rowIndex = 0 To TB_Frequ2.Rows.Count - 1

                        For _columnIndex = 0 To TB_Freqa2.Rows.Count - 1

                            If TB_Frequ2.Rows(_rowIndex).Item(0) = TB_Freqa2.Rows(_columnIndex).Item(0) Then

                                Answer = 1
                                Exit For

                            End If

                        Next _columnIndex

                        If Answer = 1 Then Exit For

                    Next _rowIndex

                    If Answer <> 1 Then

                        Answer = CShort(MsgBox(AppUtilities.Messages(1712) & EnvironmentProbe.Txt(-354039452) & AppUtilities.Messages(1747), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Nothing))
                        Description = EnvironmentProbe.Txt(-354041154)
                        AppUtilities.RunConditionalUpdate(Description)

                        If Answer = MsgBoxResult.Yes Then ValidateAndSave()
                        Exit Sub
                    End If

                    Answer = 0
                    Description = EnvironmentProbe.Txt(-354041154)
                    If AppUtilities.TableExists(Description) Then Answer = 1

                End If

            End If

            ' Final decision: the table's presence and IsEnabled choose which update and command
            ' run before the rebuild.
            Answer = 0
            Description = EnvironmentProbe.Txt(-354041154)
            If AppUtilities.TableExists(Description) Then Answer = 1

            If Answer = 1 And AppUtilities.IsEnabled Then

                Description = EnvironmentProbe.Txt(-354041272)
                AppUtilities.RunConditionalUpdate(Description)
                AppUtilities.CommandText = EnvironmentProbe.Txt(-354039447)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.IsEnabled = True

                ' With IsEnabled True, status 667 draws the graph; other statuses build the chart
                ' when _isDirty is False and recompute when it is True.
                If Me.F_Status.Text = AppUtilities.Messages(667) Then
                    BuildGraph()
                ElseIf Not _isDirty Then
                    BuildChart()
                Else
                    ValidateAndCompute()
                End If

            ElseIf Answer = 1 And Not AppUtilities.IsEnabled Then

                Description = EnvironmentProbe.Txt(-354041244)
                AppUtilities.RunConditionalUpdate(Description)
                AppUtilities.CommandText = EnvironmentProbe.Txt(-354039512)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.IsEnabled = False

                If Me.F_Status.Text = AppUtilities.Messages(667) Then
                    BuildGraph()
                Else
                    ValidateAndCompute()
                End If

            ElseIf Me.F_Status.Text = AppUtilities.Messages(667) Then
                BuildGraph()
            Else
                BuildChart()
            End If

        Else

            If Answer = 1 And AppUtilities.IsEnabled Then

                Description = EnvironmentProbe.Txt(-354041272)
                AppUtilities.RunConditionalUpdate(Description)
                AppUtilities.CommandText = EnvironmentProbe.Txt(-354039447)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.IsEnabled = True

            End If

            BuildGraph()

        End If

    End Sub

    ''' <summary>
    ''' Shows the output settings dialog in its non-live mode, then resumes the caller's flow
    ''' through StartIndex.
    ''' </summary>
    Private Sub ShowAndDispatch()

        AppUtilities.live_outpuT = False
        My.Forms.OutputSettingsForm.ShowDialog()

        AppUtilities.EndIndex = 3

        ' StartIndex 1 rebuilds via ProcessCurrentSelection and 2 goes to CheckSelectionChanged;
        ' any other value does nothing after the dialog.
        Select Case AppUtilities.StartIndex
            Case 1 : ProcessCurrentSelection()
            Case 2 : CheckSelectionChanged()
        End Select

    End Sub

    ''' <summary>
    ''' Only menu 0 is handled: submenu 1 sets LastErrorCode to 35 before rebuilding, and other
    ''' submenus clear it to 0; clicks on other menus leave LastErrorCode unchanged.
    ''' </summary>
    Private Sub OnCustomMenuClicked(ByVal sender As Object, ByVal e As Gigasoft.ProEssentials.EventArg.CustomMenuEventArgs)

        If e.MenuIndex = 0 Then

            If e.SubmenuIndex = 1 Then
                AppUtilities.LastErrorCode = 35
                ProcessCurrentSelection()
            Else
                AppUtilities.LastErrorCode = 0
            End If

        End If

    End Sub

    ''' <summary>
    ''' Handles every custom-menu click on F_GPF. The checks run in order and several end with Exit
    ''' Sub, so an earlier match can prevent later ones.
    ''' </summary>
    Private Sub RouteMenuCommand(ByVal sender As Object, ByVal e As Gigasoft.ProEssentials.EventArg.CustomMenuEventArgs) Handles F_GPF.PeCustomMenu

        ' This title check does not exit, so after BuildChart runs the click is still tested
        ' against the status-based rules below.
        If F_GPF.PeString.MainTitle = EnvironmentProbe.Txt(-354039569) Then

            If e.MenuIndex = 0 Then

                ' Labels(62) is set only for the duration of the build and cleared right after, so
                ' other code sees it filled only during this call.
                AppUtilities.Labels(62) = EnvironmentProbe.Txt(-354039647)
                BuildChart(F_Docs_thumb_nails, New System.EventArgs)
                AppUtilities.Labels(62) = String.Empty

            End If
        End If

        If Me.F_Status.Text = AppUtilities.Messages(672) Then

            If e.MenuIndex = 3 Then
                AppUtilities.Labels(62) = EnvironmentProbe.Txt(-354039647)
                RenderChart()
                AppUtilities.Labels(62) = String.Empty
                Exit Sub
            End If

        End If

        ' IsChecked is reset before any later branch runs, so only menu 1 with submenu 1 under
        ' status 672 leaves it True.
        AppUtilities.IsChecked = False

        If Me.F_Status.Text = AppUtilities.Messages(672) Then

            If e.MenuIndex = 1 Then
                If e.SubmenuIndex = 1 Then

                    AppUtilities.IsChecked = True
                    RenderChart()
                Else
                    AppUtilities.IsChecked = False
                    RenderChart()
                End If
                Exit Sub
            End If

        End If

        If Me.F_Status.Text = AppUtilities.Messages(672) Then

            ' Under status 672, menus 1, 2 and 3 all end the handler here; only menu 0 can reach
            ' the read-only and editable branches below.
            If e.MenuIndex = 2 Then

                If e.SubmenuIndex = 1 Then

                    Calculate()

                Else

                    Exit Sub

                End If

                Exit Sub

            End If

        End If

        ' Read-only and editable modes accept different menu and status pairs; only submenu 1 of a
        ' menu triggers an action, and any other submenu exits.
        If AppUtilities.IsReadOnly Then

            If Me.F_Status.Text = AppUtilities.Messages(1247) Then

                If e.MenuIndex = 0 Then
                    If e.SubmenuIndex = 1 Then
                        ValidateAndSave()
                    Else
                        Exit Sub
                    End If
                End If

                ' In read-only mode menu 1 is acted on only for status 1247, while in editable
                ' mode it is acted on only for status 1149.
                If e.MenuIndex = 1 Then
                    If e.SubmenuIndex = 1 Then
                        ValidateAndCompute()
                    Else
                        Exit Sub
                    End If
                End If

            Else

                If e.MenuIndex = 0 Then
                    If e.SubmenuIndex = 1 Then

                        ' For status 667, SelectionDialog is relabelled before being shown
                        ' modally, because the same dialog form is reused with other layouts
                        ' elsewhere.
                        If Me.F_Status.Text = AppUtilities.Messages(667) Then

                            AppUtilities.EndIndex = 3

                            My.Forms.SelectionDialog.Text = AppUtilities.Messages(1101)
                            My.Forms.SelectionDialog.Text1.Visible = False
                            My.Forms.SelectionDialog.Text2.Text = AppUtilities.Messages(1494)
                            My.Forms.SelectionDialog.Text2.Visible = True
                            My.Forms.SelectionDialog.Label3.Visible = False
                            My.Forms.SelectionDialog.Label2.Text = AppUtilities.Messages(672)
                            ' Drops the final character of Messages(1160); for example, a label
                            ' text of "Words:" would become "Words".
                            My.Forms.SelectionDialog.Label1.Text = Strings.Left(AppUtilities.Messages(1160), Len(AppUtilities.Messages(1160)) - 1)
                            My.Forms.SelectionDialog.Label6.Text = AppUtilities.Messages(1255)
                            My.Forms.SelectionDialog.Label2.Visible = True
                            My.Forms.SelectionDialog.Label1.Visible = True
                            My.Forms.SelectionDialog.Label6.Visible = True
                            ' F_AutoCode is made visible and then hidden again two lines later, so
                            ' its final state is hidden.
                            My.Forms.SelectionDialog.F_AutoCode.Visible = True
                            My.Forms.SelectionDialog.F_Lib.Visible = False
                            My.Forms.SelectionDialog.F_AutoCode.Visible = False

                            My.Forms.SelectionDialog.ShowDialog()

                            ' LastErrorCode is read after the modal dialog returns: 3 closes the
                            ' dialog and stops, 1 goes through ShowAndDispatch, and 2 goes through
                            ' ValidateAndSave.
                            If AppUtilities.LastErrorCode = 3 Then

                                My.Forms.SelectionDialog.Close()
                                Exit Sub
                            End If

                            My.Forms.SelectionDialog.Close()

                            If AppUtilities.LastErrorCode = 1 Then ShowAndDispatch()
                            If AppUtilities.LastErrorCode = 2 Then ValidateAndSave()

                        End If

                        ' In read-only mode a status 672 click on menu 0, submenu 1 reaches here
                        ' and goes straight to ShowAndDispatch without the dialog.
                        If Me.F_Status.Text = AppUtilities.Messages(672) Then ShowAndDispatch()

                    Else
                        Exit Sub
                    End If
                End If

            End If

        Else

            ' Editable mode: status 1149 offers save on menu 0 and recompute on menu 1, while
            ' status 1247 offers only save on menu 0.
            If Me.F_Status.Text = AppUtilities.Messages(1149) Then

                If e.MenuIndex = 0 Then

                    If e.SubmenuIndex = 1 Then

                        ValidateAndSave()

                    Else

                        Exit Sub

                    End If

                End If

                If e.MenuIndex = 1 Then

                    If e.SubmenuIndex = 1 Then

                        ValidateAndCompute()

                    Else

                        Exit Sub

                    End If

                End If

            Else

                If Me.F_Status.Text = AppUtilities.Messages(1247) Then

                    If e.MenuIndex = 0 Then

                        If e.SubmenuIndex = 1 Then

                            ValidateAndSave()

                        Else

                            Exit Sub

                        End If

                    End If

                Else


                    ' For any other status, menu 0 submenu 1 shows the dialog only for status 667;
                    ' every remaining status goes directly to ShowAndDispatch, unlike read-only
                    ' mode, which does this only for status 672.
                    If e.MenuIndex = 0 Then

                        If e.SubmenuIndex = 1 Then

                            If Me.F_Status.Text = AppUtilities.Messages(667) Then

                                AppUtilities.EndIndex = 3

                                My.Forms.SelectionDialog.Text = AppUtilities.Messages(1101)
                                My.Forms.SelectionDialog.Text1.Visible = False
                                My.Forms.SelectionDialog.Text2.Text = AppUtilities.Messages(1494)
                                My.Forms.SelectionDialog.Text2.Visible = True
                                My.Forms.SelectionDialog.Label3.Visible = False
                                My.Forms.SelectionDialog.Label2.Text = AppUtilities.Messages(672)
                                My.Forms.SelectionDialog.Label1.Text = Strings.Left(AppUtilities.Messages(1160), Len(AppUtilities.Messages(1160)) - 1)
                                My.Forms.SelectionDialog.Label6.Text = AppUtilities.Messages(1255)
                                My.Forms.SelectionDialog.Label2.Visible = True
                                My.Forms.SelectionDialog.Label1.Visible = True
                                My.Forms.SelectionDialog.Label6.Visible = True
                                My.Forms.SelectionDialog.F_AutoCode.Visible = True
                                My.Forms.SelectionDialog.F_Lib.Visible = False
                                My.Forms.SelectionDialog.F_AutoCode.Visible = False

                                My.Forms.SelectionDialog.ShowDialog()

                                ' Same outcome as the read-only path: 3 just closes the dialog, 1
                                ' goes to ShowAndDispatch, 2 goes to ValidateAndSave, and any
                                ' other code only closes it.
                                If AppUtilities.LastErrorCode = 3 Then
                                    My.Forms.SelectionDialog.Close()

                                Else

                                    My.Forms.SelectionDialog.Close()

                                    If AppUtilities.LastErrorCode = 1 Then
                                        ShowAndDispatch()
                                    ElseIf AppUtilities.LastErrorCode = 2 Then
                                        ValidateAndSave()
                                    End If

                                End If
                            Else
                                ShowAndDispatch()
                            End If

                        End If

                    End If
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Stores which subset and point were hit and raises the hit flag; nothing is drawn or computed
    ''' here.
    ''' </summary>
    Private Sub OnDataHotSpotClicked(ByVal sender As Object, ByVal e As Gigasoft.ProEssentials.EventArg.DataHotSpotEventArgs)

        _hotSpotHit = True

        _subsetIndex = e.SubsetIndex
        _pointIndex = e.PointIndex

    End Sub

    ''' <summary>
    ''' Moving an annotation clears Labels(4).
    ''' </summary>
    Private Sub OnAnnotationMoved(ByVal sender As Object, ByVal e As Gigasoft.ProEssentials.EventArg.GraphAnnotationMovedEventArgs)

        AppUtilities.Labels(4) = String.Empty

    End Sub

End Class
