''' <summary>
''' A modal options dialog that reads shared state from AppUtilities, lets the user choose a count,
''' a limit, a sort entry and a step, and writes those choices back into AppUtilities fields when OK
''' is pressed. Cancel zeroes the same fields instead. Load fills every control from
''' AppUtilities.Messages and from a scalar query. It sets AppUtilities.IsTrialMode to True only at
''' the very end, and most change handlers exit while that flag is False, so control changes made
''' during setup are ignored. Load then calls ValueUpDown_ValueChanged directly so the visibility of
''' the automatic-count controls matches the starting spin value.
''' </summary>
Friend NotInheritable Class SettingsForm

    ''' <summary>
    ''' Loop variable shared by the For loops in Load and in the AutoCountRadio/DefaultRadio
    ''' handler; as a field it keeps its last value after each loop.
    ''' </summary>
    Private I As Integer
    ''' <summary>
    ''' Holds the count read by TryExecuteScalarInt during Load; OkButton_Click compares it with
    ''' 3000 and blocks the AutoCountRadio plus FirstRadio combination above that.
    ''' </summary>
    Private dims_PVF As Integer

    ''' <summary>
    ''' Zeroes the shared values that OkButton_Click would otherwise fill, so a caller that reads
    ''' them after the dialog closes sees 0 for a cancelled dialog.
    ''' </summary>
    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        AppUtilities.SortColumn = 0
        AppUtilities.EndIndex = 0
        AppUtilities.StateCodes(3) = 0
        AppUtilities.TimestampBuffer(15) = 0
        AppUtilities.TimestampBuffer(16) = 0
        Me.Close()
    End Sub

    Private Sub DoesMoreOrLess(sender As Object, e As EventArgs) Handles CountBox.SelectedIndexChanged
        ' IsTrialMode stays False until the end of Load, so items added to CountBox during setup
        ' do not pass through this validation.
        If AppUtilities.IsTrialMode = False Then Exit Sub

        If Me.CountBox.Text = String.Empty Then Exit Sub

        ' Accepts only values from 50 up to EndIndex; otherwise the text reverts to the last
        ' accepted count. For example, with EndIndex 120, picking 130 restores the previous
        ' LastErrorCode. Val ignores the leading space that Str adds.
        If Val(Me.CountBox.Text) > AppUtilities.EndIndex Or Val(Me.CountBox.Text) < 50 Then
            Me.CountBox.Text = Str(AppUtilities.LastErrorCode)
        End If

        ' LastErrorCode holds the last accepted count and is the fallback used by the check above.
        AppUtilities.LastErrorCode = CShort(Val(Me.CountBox.Text))

    End Sub

    Private Sub IsClosing(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the form's resources once it has closed, so the instance must not be shown
        ' again afterwards.
        Me.Dispose()
    End Sub

    Private Sub SettingsForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub SettingsForm_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Dim N As Integer
        Dim Temp_string As String
        Dim Steps As Short
        Dim Found As Short
        Dim Analyses As Integer
        Dim Other As Short
        Dim TableName As String

        '========================================
        ' INITIALIZE
        '========================================
        AppUtilities.Labels(1) = String.Empty
        AppUtilities.Labels(2) = String.Empty

        Me.Text = AppUtilities.Messages(1038)
        Me.ToolTip1.SetToolTip(Me.CancelButton, AppUtilities.Messages(439))
        Me.ToolTip1.SetToolTip(Me.HelpButton, AppUtilities.Messages(185))
        Me.FirstRadio.Text = "based on"
        Me.SourceGroup.Text = AppUtilities.Messages(318)

        Me.CategoryCaption.Text = AppUtilities.Messages(575)
        Me.ExtraRadio.Text = AppUtilities.Messages(979)
        Me.SourceHint.Text = AppUtilities.Messages(979)

        Me.ToolTip1.SetToolTip(Me.OkButton, AppUtilities.Messages(443))
        Me.ResultGroup.Text = AppUtilities.Messages(704)

        AppUtilities.CapitalizeWord(AppUtilities.Messages(1376))

        ' Caps MaxItems at 500. For example, EndIndex 80 gives 80 and EndIndex 1200 gives 500.
        AppUtilities.MaxItems = If(AppUtilities.EndIndex <= 500, AppUtilities.EndIndex, 500)

        ' A range starting at 100 cannot hold fewer items, so the spin box is disabled and simply
        ' shows MaxItems.
        If (AppUtilities.MaxItems < 100) Then
            Me.ValueUpDown.Enabled = False
            Me.ValueUpDown.Value = AppUtilities.MaxItems
        Else
            ' Gives the spin box the range 100 to MaxItems, a start of 100 and steps of 50.
            ' Maximum is assigned before Value, so the value 100 always lies inside the range.
            For I = 100 To AppUtilities.MaxItems
                Me.ValueUpDown.Maximum = AppUtilities.MaxItems
                Me.ValueUpDown.Minimum = 100
                Me.ValueUpDown.Value = 100
                Me.ValueUpDown.Increment = 50
            Next
        End If

        Me.LimitLabel.Text = AppUtilities.Messages(1376) & "s (max " & Str(AppUtilities.MaxItems) & EnvironmentProbe.dgh(-354033111)
        Me.TotalLabel.Text = AppUtilities.Messages(1392) & EnvironmentProbe.dgh(-354177866) & Str(AppUtilities.EndIndex) & EnvironmentProbe.dgh(-354033111)
        Me.Label7.Text = LCase(AppUtilities.Messages(599)) & EnvironmentProbe.dgh(-354177861) & LCase(AppUtilities.Messages(1380))
        Me.WarningLabel.Text = "Warning " & LCase(AppUtilities.Messages(1380)) & EnvironmentProbe.dgh(-354032587) & AppUtilities.Messages(1467)
        ' Clears values that only OkButton_Click sets, so stale values from an earlier use of the
        ' dialog do not survive into this one.
        AppUtilities.TimestampBuffer(15) = 0
        AppUtilities.StateCodes(3) = 0

        ' The order of these entries matters: OkButton_Click maps the selected text by position to
        ' SortColumn 1 to 6, or 7 for the optional entry added below.
        ComboBox_Department1.Items.Clear()
        ComboBox_Department1.Items.Add(UCase(AppUtilities.Messages(328)))
        ComboBox_Department1.Items.Add(UCase(AppUtilities.Messages(364)))
        ComboBox_Department1.Items.Add(UCase(AppUtilities.Messages(602)))
        ComboBox_Department1.Items.Add(UCase(AppUtilities.Messages(1540)))
        ComboBox_Department1.Items.Add(UCase(AppUtilities.Messages(1541)))
        ComboBox_Department1.Items.Add(UCase(AppUtilities.Messages(1542)))

        ' Runs the stored command and reads back the count it leaves in FileSizeBytes. The count
        ' is copied into dims_PVF because FileSizeBytes is reused and zeroed later.
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353939895)
        AppUtilities.FileSizeBytes = 0
        Call AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        dims_PVF = CInt(AppUtilities.FileSizeBytes)

        Me.cluster_PictureBox.Visible = True
        Temp_string = String.Empty

        ' Picks the picture box tooltip by FileTypeCode 1 to 4; any other code leaves the tooltip
        ' text empty.
        Select Case AppUtilities.FileTypeCode
            Case 1
                Temp_string = EnvironmentProbe.dgh(-354177965) & Environment.NewLine & EnvironmentProbe.dgh(-354177082)
            Case 2
                Temp_string = EnvironmentProbe.dgh(-354177045) & Environment.NewLine & EnvironmentProbe.dgh(-354177191)
            Case 3
                Temp_string = EnvironmentProbe.dgh(-354177264) & Environment.NewLine & EnvironmentProbe.dgh(-354177406)
            Case 4
                Temp_string = EnvironmentProbe.dgh(-354177345) & Environment.NewLine & EnvironmentProbe.dgh(-354177496)
        End Select

        Me.ToolTip1.UseFading = True
        Me.ToolTip1.UseAnimation = True
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ShowAlways = True
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.SetToolTip(Me.cluster_PictureBox, Temp_string)

        ' Uses the same 3000 threshold that OkButton_Click checks. At or below it, a seventh sort
        ' entry is offered. Above it, AutoCountRadio is disabled and the total label text is
        ' replaced.
        If AppUtilities.FileSizeBytes <= 3000 Then
            ComboBox_Department1.Items.Add(UCase(AppUtilities.Messages(1543)))
        End If

        If AppUtilities.FileSizeBytes > 3000 Then
            Me.TotalLabel.Text = AppUtilities.Messages(1392) & EnvironmentProbe.dgh(-354184742)
            Me.AutoCountRadio.Enabled = False
        End If

        Me.Label4.Text = AppUtilities.Messages(1472) & EnvironmentProbe.dgh(-354032587) & AppUtilities.Messages(1663)
        Me.FirstChoiceLabel.Text = AppUtilities.Messages(1665)
        Me.ChoiceLabel.Text = AppUtilities.Messages(1666)
        Me.SecondChoiceLabel.Text = AppUtilities.Messages(1667)
        Me.OptionsGroup.Text = AppUtilities.Messages(1669)

        ' Gives StepUpDown the range 2 to 10, a step of 1 and a starting value of 2, which is the
        ' same value FixedRadio restores.
        For I = 2 To 10
            Me.StepUpDown.Maximum = 10
            Me.StepUpDown.Minimum = 2
            Me.StepUpDown.Value = 2
            Me.StepUpDown.Increment = 1
        Next

        ' Preselects the first entry, so OK yields SortColumn 1 if the user never changes it.
        Me.ComboBox_Department1.Text = UCase(AppUtilities.Messages(328))

        ' Because MaxItems is the smaller of EndIndex and 500, this branch runs when EndIndex is
        ' 500 or less. EndIndex 300 shows the status text and hides the limit controls. EndIndex
        ' 800 gives MaxItems 500 and takes the Else layout.
        If AppUtilities.EndIndex <= AppUtilities.MaxItems Then
            Me.StatusLabel.Visible = True
            Me.LimitBox.Visible = False
            Me.WarningLabel.Visible = False

            Me.StatusLabel.Text = EnvironmentProbe.dgh(-354026867) & AppUtilities.Messages(1690) & EnvironmentProbe.dgh(-354184715) & Str(AppUtilities.EndIndex) & EnvironmentProbe.dgh(-354083468) & AppUtilities.Messages(1691) & EnvironmentProbe.dgh(-354108132) & UCase(AppUtilities.Messages(1104)) & EnvironmentProbe.dgh(-354026867) & UCase(AppUtilities.Messages(348))

            Me.ResultGroup.Enabled = True
            Me.ResultGroup.Visible = True
            AppUtilities.CapitalizeWord(AppUtilities.Messages(1690))
            Me.ResultGroup.Text = AppUtilities.Messages(704) & EnvironmentProbe.dgh(-354044420) & AppUtilities.Messages(1690) & EnvironmentProbe.dgh(-354032587) & Trim(Str(AppUtilities.EndIndex)) & EnvironmentProbe.dgh(-354032587) & LCase(AppUtilities.Messages(1380)) & EnvironmentProbe.dgh(-354033111)

            Me.AutoCountRadio.Enabled = False
        Else
            Me.ResultGroup.Enabled = True
            Me.ResultGroup.Visible = True
            AppUtilities.CapitalizeWord(AppUtilities.Messages(1690))
            Me.ResultGroup.Text = AppUtilities.Messages(704) & EnvironmentProbe.dgh(-354044420) & AppUtilities.Messages(1690) & EnvironmentProbe.dgh(-354032587) & Trim(Str(AppUtilities.EndIndex)) & EnvironmentProbe.dgh(-354032587) & LCase(AppUtilities.Messages(1380)) & EnvironmentProbe.dgh(-354033111)

            Me.StatusLabel.Visible = False
            Me.LimitBox.Visible = True
            Me.WarningLabel.Visible = True

            Me.StatusLabel.Text = AppUtilities.Messages(1690) & EnvironmentProbe.dgh(-354108159) & Str(AppUtilities.EndIndex) & EnvironmentProbe.dgh(-354083468) & AppUtilities.Messages(1692) & EnvironmentProbe.dgh(-354108132) & AppUtilities.Messages(1693) & EnvironmentProbe.dgh(-354184707) & AppUtilities.Messages(1694) & EnvironmentProbe.dgh(-354108132) & AppUtilities.Messages(1695) & EnvironmentProbe.dgh(-354026867) & AppUtilities.Messages(1696) & EnvironmentProbe.dgh(-354026867) & AppUtilities.Messages(1697) & EnvironmentProbe.dgh(-354028877)
        End If

        ' Seeds the suggested count from EndIndex. It appears in CountBox on the non-default path
        ' and is the fallback value in DoesMoreOrLess.
        AppUtilities.LastErrorCode = CShort(Statistics.DefaultClassCount(AppUtilities.EndIndex))

        Me.CountBox.Items.Clear()
        ' Offers multiples of 5 from 50, stopping past EndIndex or past 100. EndIndex 120 sets
        ' Steps to 4 and gives 50 to 70. EndIndex 60 gives 50, 55 and 60. EndIndex 250 gives 50 to
        ' 100.
        If Not Me.DefaultRadio.Checked Then
            Select Case AppUtilities.EndIndex
                Case Is < 150
                    Steps = 4
                Case 151 To 200
                    Steps = 7
                Case 201 To 300
                    Steps = 10
                Case Is > 300
                    Steps = 20
            End Select

            For I = 0 To Steps
                If AppUtilities.EndIndex < (50 + (I * 5)) Or (50 + (I * 5)) > 100 Then Exit For
                Me.CountBox.Items.Add(CStr(50 + (I * 5)))
            Next
            Me.CountBox.Text = CStr(AppUtilities.LastErrorCode)
        Else
            N = 0
            ' Lists 50 to MaxItems in tens; for MaxItems 500 this is 50, 60 and so on up to 500.
            For N = 50 To AppUtilities.MaxItems Step 10
                Me.CountBox.Items.Add(CStr(N))
            Next N

            AppUtilities.CommandText = EnvironmentProbe.dgh(-353939895)
            AppUtilities.FileSizeBytes = 0
            Call AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

            ' When the queried count is below MaxItems, that count becomes the only choice.
            ' FileSizeBytes is then zeroed so the value does not linger in shared state.
            If AppUtilities.FileSizeBytes < AppUtilities.MaxItems Then
                Me.CountBox.Items.Clear()
                Me.CountBox.Refresh()
                Me.CountBox.Items.Add(CStr(AppUtilities.FileSizeBytes))
                Me.CountBox.Text = CStr(AppUtilities.FileSizeBytes)
                AppUtilities.FileSizeBytes = 0
            Else
                Me.CountBox.Text = CStr(Me.ValueUpDown.Value)
            End If
        End If

        ' Limits 5 to 25 plus a Custom entry. Elsewhere, Custom is stored as StateCodes(3) = 100,
        ' a value the numeric entries cannot reach.
        Me.LimitBox.Items.Clear()
        For I = 5 To 25
            Me.LimitBox.Items.Add(Trim(Str(I)))
        Next

        Me.LimitBox.Items.Add(Trim("Custom..."))

        ' The default limit grows with EndIndex: below 200 gives 6, 200 to 500 gives 8, and above
        ' 500 gives 10.
        Select Case AppUtilities.EndIndex
            Case Is < 200
                Me.LimitBox.Text = Trim(Str(6))

            Case 200 To 500
                Me.LimitBox.Text = Trim(Str(8))

            Case Is > 500
                Me.LimitBox.Text = Trim(Str(10))
        End Select

        Me.FirstRadio.Enabled = True
        Me.ExtraRadio.Enabled = False

        ' ExtraRadio becomes available if either table exists. The first table counts only when
        ' ReadSecondColumnLong returns at least 2.
        Found = 0
        TableName = EnvironmentProbe.dgh(-354066012)
        If AppUtilities.TableExists(TableName) Then Found = 1

        If Found = 1 Then
            AppUtilities.CommandText = "PAROLE_D_"
            Analyses = 0
            Call AppUtilities.ReadSecondColumnLong(AppUtilities.CommandText, Analyses)

            If Analyses < 2 Then Found = 0
        End If

        Other = 0
        TableName = EnvironmentProbe.dgh(-354037537)
        If AppUtilities.TableExists(TableName) Then Other = 1

        If Found <> 0 Or Other <> 0 Then
            Me.ExtraRadio.Enabled = True
        End If

        Call AppUtilities.ApplyTheme(Me)

        ' Setting IsTrialMode here, after all setup, arms the change handlers. Everything assigned
        ' above this point did not trigger their logic.
        Me.CountBox.Enabled = False
        AppUtilities.IsTrialMode = True
        ' ExportFormat 4 preselects automatic counting and is then consumed by resetting it to 0.
        ' Because handlers are now armed, checking the radio runs RadiButton_crosstab_changed.
        If AppUtilities.ExportFormat = 4 Then
            Me.AutoCountRadio.Checked = True
            AppUtilities.ExportFormat = 0
        End If

        ' Called directly because assigning ValueUpDown.Value earlier may not have changed it,
        ' which would mean its ValueChanged event never fired.
        ValueUpDown_ValueChanged(ComboBox_Department1, New EventArgs)
    End Sub

    Private Sub LimitBox_TextChanged(sender As Object, e As EventArgs) Handles LimitBox.TextChanged
        If AppUtilities.IsTrialMode = False Then Exit Sub

        ' After Load, any text change resets the limit to the EndIndex-based default chosen in
        ' Load. For example, EndIndex 350 always shows 8.
        Select Case AppUtilities.EndIndex
            Case Is < 200
                Me.LimitBox.Text = Trim(Str(6))

            Case 200 To 500
                Me.LimitBox.Text = Trim(Str(8))

            Case Is > 500
                Me.LimitBox.Text = Trim(Str(10))
        End Select
    End Sub

    ''' <summary>
    ''' Maps the chosen limit into StateCodes(3): Custom becomes 100 and numeric entries are parsed
    ''' with Val. OkButton_Click repeats the same mapping.
    ''' </summary>
    Private Sub Combobox9_selected_number_click(sender As Object, e As EventArgs) Handles LimitBox.SelectedIndexChanged
        If AppUtilities.IsTrialMode = False Then Exit Sub

        If Me.LimitBox.Text = String.Empty Then Exit Sub

        If Me.LimitBox.Text = "Custom..." Then
            AppUtilities.StateCodes(3) = 100
        Else
            AppUtilities.StateCodes(3) = CInt(Val(Me.LimitBox.Text))
        End If

    End Sub

    Private Sub RadiButton_crosstab_changed(sender As Object, e As EventArgs) Handles AutoCountRadio.CheckedChanged, DefaultRadio.CheckedChanged
        Dim N As Integer
        Dim Steps As Integer
        If AppUtilities.IsTrialMode = False Then Exit Sub

        ' Both radios raise CheckedChanged when the choice switches. This test acts only for the
        ' radio that became checked, so the work runs once per switch; late-bound sender.Checked
        ' relies on Option Strict being off.
        If sender.Checked Then

            If Me.AutoCountRadio.Checked Then

                ' Rebuilds the 50 to 100 list exactly as Load does for the automatic path.
                AppUtilities.LastErrorCode = CShort(Statistics.DefaultClassCount(AppUtilities.EndIndex))

                Me.CountBox.Items.Clear()

                Select Case AppUtilities.EndIndex
                    Case Is < 150
                        Steps = 4
                    Case 151 To 200
                        Steps = 7
                    Case 201 To 300
                        Steps = 10
                    Case Is > 300
                        Steps = 20
                End Select

                For I = 0 To Steps
                    If AppUtilities.EndIndex < 50 + (I * 5) Or (50 + (I * 5)) > 100 Then Exit For
                    Me.CountBox.Items.Add(CStr(50 + (I * 5)))
                Next

                Me.CountBox.Text = CStr(AppUtilities.LastErrorCode)

            Else
                ' Default path: the same list as Load builds, except that the fallback text is
                ' MaxItems rather than the spin box value.
                Me.CountBox.Items.Clear()

                N = 0
                For N = 50 To AppUtilities.MaxItems Step 10
                    Me.CountBox.Items.Add(CStr(N))
                Next N

                AppUtilities.CommandText = EnvironmentProbe.dgh(-353939895)
                AppUtilities.FileSizeBytes = 0
                Call AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

                If AppUtilities.FileSizeBytes < AppUtilities.MaxItems Then
                    Me.CountBox.Items.Clear()
                    Me.CountBox.Refresh()
                    Me.CountBox.Items.Add(CStr(AppUtilities.FileSizeBytes))
                    Me.CountBox.Text = CStr(AppUtilities.FileSizeBytes)
                    AppUtilities.FileSizeBytes = 0
                Else
                    Me.CountBox.Text = CStr(AppUtilities.MaxItems)
                End If

            End If

            ' Default counting locks the count and limit controls. Automatic counting unlocks them
            ' unless EndIndex exceeds 5000.
            If Me.DefaultRadio.Checked Then
                Me.Label7.Text = LCase(AppUtilities.Messages(599)) & EnvironmentProbe.dgh(-354177861) & LCase(AppUtilities.Messages(1380))
                Me.LimitBox.Enabled = False
                Me.WarningLabel.Enabled = False
                Me.CountBox.Enabled = False

            Else

                Me.CountBox.Enabled = True

                If AppUtilities.EndIndex > 5000 Then
                    MsgBox(AppUtilities.Messages(630) & Str(AppUtilities.EndIndex) & EnvironmentProbe.dgh(-354080709) & AppUtilities.Messages(601) & EnvironmentProbe.dgh(-354037057) & AppUtilities.Messages(699) & EnvironmentProbe.dgh(-354064331) & Str(5000) & EnvironmentProbe.dgh(-354037057) & AppUtilities.Messages(1111) & EnvironmentProbe.dgh(-354028877), MsgBoxStyle.Exclamation)

                    ' Going back to DefaultRadio re-enters this handler with DefaultRadio as
                    ' sender, which takes the locked default layout.
                    Me.DefaultRadio.Checked = True

                Else
                    Me.Label7.Text = "Warning " & LCase(AppUtilities.Messages(599)) & EnvironmentProbe.dgh(-354177861) & LCase(AppUtilities.Messages(635))
                    Me.LimitBox.Enabled = True
                    Me.WarningLabel.Enabled = True
                End If

            End If
        End If

    End Sub

    Private Sub Substitute_Crosstab(sender As Object, e As EventArgs) Handles FirstRadio.CheckedChanged, ExtraRadio.CheckedChanged
        ' Switches between three layouts. ExtraRadio with more than 100 items hides the result
        ' group and locks CountBox. A total of 100 or fewer shows only the status text. Otherwise
        ' the large-set layout from Load is restored.
        If Not AppUtilities.IsTrialMode Then Exit Sub

        If sender.Checked Then
            If Me.ExtraRadio.Checked And AppUtilities.EndIndex > 100 Then
                Me.StatusLabel.Visible = True
                Me.LimitBox.Visible = False
                Me.WarningLabel.Visible = False

                Me.StatusLabel.Text = EnvironmentProbe.dgh(-354026867) & AppUtilities.Messages(1698) & EnvironmentProbe.dgh(-354026867) & AppUtilities.Messages(1699) & EnvironmentProbe.dgh(-354026867) & AppUtilities.Messages(1700)

                Me.ResultGroup.Enabled = False
                Me.ResultGroup.Visible = False
                Me.CountBox.Enabled = False

            ElseIf AppUtilities.EndIndex <= 100 Then
                Me.StatusLabel.Visible = True
                Me.LimitBox.Visible = False
                Me.WarningLabel.Visible = False

                Me.StatusLabel.Text = EnvironmentProbe.dgh(-354026867) & AppUtilities.Messages(1690) & EnvironmentProbe.dgh(-354184715) & Str(AppUtilities.EndIndex) & EnvironmentProbe.dgh(-354083468) & AppUtilities.Messages(1691) & EnvironmentProbe.dgh(-354108132) & UCase(AppUtilities.Messages(1104)) & EnvironmentProbe.dgh(-354026867) & UCase(AppUtilities.Messages(348))

            Else
                Me.ResultGroup.Enabled = True
                Me.ResultGroup.Visible = True
                AppUtilities.CapitalizeWord(AppUtilities.Messages(1690))
                Me.ResultGroup.Text = AppUtilities.Messages(704) & EnvironmentProbe.dgh(-354044420) & AppUtilities.Messages(1690) & EnvironmentProbe.dgh(-354032587) & Trim(Str(AppUtilities.EndIndex)) & EnvironmentProbe.dgh(-354032587) & LCase(AppUtilities.Messages(1380)) & EnvironmentProbe.dgh(-354033111)
                Me.StatusLabel.Visible = False
                Me.LimitBox.Visible = True
                Me.WarningLabel.Visible = True

                Me.StatusLabel.Text = AppUtilities.Messages(1690) & EnvironmentProbe.dgh(-354108159) & Str(AppUtilities.EndIndex) & EnvironmentProbe.dgh(-354083468) & AppUtilities.Messages(1692) & EnvironmentProbe.dgh(-354108132) & AppUtilities.Messages(1693) & EnvironmentProbe.dgh(-354184707) & AppUtilities.Messages(1694) & EnvironmentProbe.dgh(-354108132) & AppUtilities.Messages(1695) & EnvironmentProbe.dgh(-354026867) & AppUtilities.Messages(1696) & EnvironmentProbe.dgh(-354026867) & AppUtilities.Messages(1697) & EnvironmentProbe.dgh(-354028877)

                Me.CountBox.Enabled = True
            End If
        End If
    End Sub

    Private Sub OkButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OkButton.Click
        Dim Dummy_str As String

        ' Blocks the automatic-count plus FirstRadio combination when the count read in Load
        ' exceeds 3000. The dialog stays open and ConnectFailureCode is reset to 0.
        If Me.AutoCountRadio.Checked _
            And Me.FirstRadio.Checked Then
            If dims_PVF > 3000 Then
                Dummy_str = Str(3000)
                MsgBox(AppUtilities.Messages(1392) & EnvironmentProbe.dgh(-354037057) & AppUtilities.Messages(699) & Dummy_str & EnvironmentProbe.dgh(-354032587) & LCase(AppUtilities.Messages(672)), MsgBoxStyle.Exclamation, AppUtilities.Messages(772) & Str(dims_PVF) & EnvironmentProbe.dgh(-354079796))
                AppUtilities.ConnectFailureCode = 0
                Exit Sub
            End If
        End If

        ' MaxItems now carries the user's spin box value, and EndIndex is cleared for the caller.
        AppUtilities.MaxItems = System.Convert.ToInt32(Me.ValueUpDown.Value)

        AppUtilities.EndIndex = 0

        ' TimestampBuffer(16) records the mode: 1 for default counting, 2 for automatic. In
        ' automatic mode TimestampBuffer(15) is 1 for a numeric limit, such as 12 giving
        ' StateCodes(3) = 12, and 2 for Custom, which gives 100.
        AppUtilities.TimestampBuffer(16) = 0
        If Me.DefaultRadio.Checked Then
            AppUtilities.TimestampBuffer(16) = 1
        Else
            AppUtilities.TimestampBuffer(16) = 2
            AppUtilities.TimestampBuffer(15) = 1

            If Me.LimitBox.Text = "Custom..." Then
                AppUtilities.StateCodes(3) = 100
            Else
                AppUtilities.StateCodes(3) = CInt(Val(Me.LimitBox.Text))
            End If

            If AppUtilities.StateCodes(3) = 100 Then
                AppUtilities.TimestampBuffer(15) = 2
            End If
        End If

        ' RedValue records the source choice: 1 for FirstRadio, 2 otherwise.
        If Me.FirstRadio.Checked Then
            AppUtilities.RedValue = 1
        Else
            AppUtilities.RedValue = 2
        End If

        ' Matches the combo text against the entries in order and sets SortColumn to their
        ' position plus one. If the text matches no entry, SortColumn keeps its previous value.
        Dummy_str = Me.ComboBox_Department1.Text

        If Dummy_str = Me.ComboBox_Department1.Items(0).ToString Then
            AppUtilities.SortColumn = 1

        ElseIf Dummy_str = Me.ComboBox_Department1.Items(1).ToString Then
            AppUtilities.SortColumn = 2

        ElseIf Dummy_str = Me.ComboBox_Department1.Items(2).ToString Then
            AppUtilities.SortColumn = 3

        ElseIf Dummy_str = Me.ComboBox_Department1.Items(3).ToString Then
            AppUtilities.SortColumn = 4

        ElseIf Dummy_str = Me.ComboBox_Department1.Items(4).ToString Then
            AppUtilities.SortColumn = 5

        ElseIf Dummy_str = Me.ComboBox_Department1.Items(5).ToString Then
            AppUtilities.SortColumn = 6

        ElseIf Dummy_str = Me.ComboBox_Department1.Items(6).ToString Then
            AppUtilities.SortColumn = 7

        End If

        ' StateCodes(49) holds the step only when PercentRadio is chosen; otherwise it is 0.
        If Me.PercentRadio.Checked Then
            AppUtilities.StateCodes(49) = System.Convert.ToInt32(Me.StepUpDown.Value)
        Else
            AppUtilities.StateCodes(49) = 0
        End If

        AppUtilities.GreenValue = 1
        ' Parses the chosen count into StateCodes(1), for example 60 from the text 60.
        ' LastErrorCode is then cleared because it only served as working state for this dialog.
        AppUtilities.LastErrorCode = CShort(Val(Me.CountBox.Text))
        AppUtilities.StateCodes(1) = AppUtilities.LastErrorCode
        AppUtilities.LastErrorCode = 0
        Me.Close()
    End Sub

    Private Sub HelpButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles HelpButton.Click
        Dim Topic As String = "Split_Into_"
        Dim Owner As Form = Me
        ' Opens the help topic with this form as its owner.
        AppUtilities.ShowHelpTopic(Topic, Owner)
    End Sub

    Private Sub Activates_NumericUpDown(sender1 As Object, e As EventArgs) Handles PercentRadio.CheckedChanged, FixedRadio.CheckedChanged

        If sender1.Checked Then
            ' Fixed mode locks the step spin box and returns it to 2, its minimum.
            If Not Me.FixedRadio.Checked Then
                Me.StepUpDown.Enabled = True

            Else
                Me.StepUpDown.Enabled = False
                Me.StepUpDown.Value = 2
            End If
        End If
    End Sub

    Private Sub ValueUpDown_ValueChanged(sender As Object, e As EventArgs) Handles ValueUpDown.ValueChanged

        ' This handler has no IsTrialMode guard, so it also runs during Load. With EndIndex 800
        ' and value 100, automatic counting and the limit controls are offered. With EndIndex 80
        ' the value is 80, the comparison fails, and they stay off. Both branches copy the value
        ' into CountBox.
        If Me.ValueUpDown.Value < AppUtilities.EndIndex Then
            Me.AutoCountRadio.Enabled = True
            Me.LimitBox.Visible = True
            Me.WarningLabel.Visible = True
            Me.CountBox.Text = CStr(Me.ValueUpDown.Value)
        Else

            Me.AutoCountRadio.Enabled = False

            Me.CountBox.Text = CStr(Me.ValueUpDown.Value)
            Me.LimitBox.Visible = False
            Me.WarningLabel.Visible = False
        End If

    End Sub

End Class
