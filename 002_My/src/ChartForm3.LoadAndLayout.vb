Partial Friend NotInheritable Class ChartForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Load handler for both kinds of window. LevelIndex 1 and 2 take the first branch, 3 to 5 the
    ''' second; FileTypeCode 1 to 4 picks the texts. Every path except the early close at 158 ends
    ''' with the window maximized.
    ''' </summary>
    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ActiveIndex is reset to 0 on every load. The wait cursor set next stays until
        ' Cursor.Current is set back to Default after the final layout pass, and the early close
        ' for error code 855 returns before that reset.
        AppUtilities.ActiveIndex = 0
        Cursor.Current = Cursors.WaitCursor
        ' At level 2 the form is hidden while it is being set up. It becomes visible again only
        ' through Me.Visible = True near the end of this handler.
        If (AppUtilities.LevelIndex = 2) Then
            Me.Hide()
        End If
        ' SecondOption is assigned, upper-cased, only for FileTypeCode 1 to 4. Any other code
        ' leaves it with the value it already had.
        Select Case AppUtilities.FileTypeCode
            Case 1
                SecondOption = UCase(EnvironmentProbe.GetText(-354058816))
            Case 2
                SecondOption = UCase(EnvironmentProbe.GetText(-354058785))
            Case 3
                SecondOption = UCase(EnvironmentProbe.GetText(-354058755))
            Case 4
                SecondOption = UCase(EnvironmentProbe.GetText(-354058857))
        End Select
        ' The chart license is applied before PopulateGallery builds any chart, and then locked.
        Dim license As New Nevron.NLicense(EnvironmentProbe.GetText(-354030344))
        Nevron.NLicenseManager.Instance.SetLicense(license)
        Nevron.NLicenseManager.Instance.LockLicense = True
        ' The dark-color pass below runs after PopulateGallery, so it reaches whatever child
        ' controls exist once the gallery is built.
        PopulateGallery()
        ' Dark colors are applied to all child controls only when IsAnimated is set.
        If (AppUtilities.IsAnimated = True) Then
            AppUtilities.ApplyDarkColorsRecursive(Me, AppUtilities.HighlightColor, AppUtilities.BorderColor)
        End If
        If (AppUtilities.LevelIndex = 5) Then
            ' Statistics.Initialize runs before the level 5 branch calls HandleFormLoad and,
            ' later, PrepareGrid.
            Statistics.Initialize()
        End If
        ' Multiline lets the hosted text box move to the top edge and later take the 63-pixel
        ' height set at 495.
        Me.SearchTextBox.TextBox.Multiline = True
        Me.SearchTextBox.TextBox.Location = New System.Drawing.Point(Me.SearchTextBox.TextBox.Location.X, 0)

        ' templateText starts empty and is passed to BuildTemplate with the template name and
        ' SearchKeyword. Whatever it holds afterwards is shown upper-cased. The non-paused path
        ' repeats the same three steps after resizing the search strip.
        Dim templateName As String = EnvironmentProbe.GetText(-354052731)
        Dim caption As String
        Dim templateText As String = String.Empty
        AppUtilities.BuildTemplate(templateName, templateText, AppUtilities.SearchKeyword)
        Me.SearchTextBox.TextBox.Text = UCase(templateText)

        ' Level 1 shows LayoutGroup and hides ClearButton. Every other level, including 3 to 5,
        ' gets the reverse, and level 2 later also disables ClearButton.
        If (AppUtilities.LevelIndex = 1) Then
            Me.ClearButton.Visible = False
            Me.LayoutGroup.Visible = True
        Else
            Me.ClearButton.Visible = True
            Me.LayoutGroup.Visible = False
        End If
        ' LayoutGroup shares Messages(1016) with ClearButton, which gets the same text in the
        ' level 1 and 2 branch, and with SummaryGroup in the paused state.
        Me.LayoutGroup.Text = AppUtilities.Messages(1016)

        ' caption joins two upper-cased messages with separator texts. It becomes the second
        ' ThemeComboBox entry.
        caption = UCase(AppUtilities.Messages(1489)) + EnvironmentProbe.GetText(-354044420) + UCase(AppUtilities.Messages(322)) + EnvironmentProbe.GetText(-354033111)
        AppUtilities.IsInitialized = False

        ' My.Forms.MainForm is the default instance, so the icon comes from the same main window
        ' that this handler later hides and minimizes.
        Me.Icon = My.Forms.MainForm.Icon
        AppUtilities.HoverIndex = 3
        _compactMode = True
        AppUtilities.VerifyLicenseState()
        ' Case Else repeats the case 1 texts, except that ResetButton2.Text is not passed through
        ' UCase there. ResetButton2.Text is read again later as the first and preselected
        ' SortComboBox entry in the paused state.
        Select Case AppUtilities.FileTypeCode
            Case 1
                HintToolTip.SetToolTip(Me.ResetButton2, EnvironmentProbe.GetText(-354058838))
                Me.ResetButton2.Text = UCase(EnvironmentProbe.GetText(-354058902))
                FirstOption = UCase(EnvironmentProbe.GetText(-354058888))
                _addCaption = UCase(EnvironmentProbe.GetText(-354058992))
            Case 2
                HintToolTip.SetToolTip(Me.ResetButton2, EnvironmentProbe.GetText(-354058965))
                Me.ResetButton2.Text = UCase(EnvironmentProbe.GetText(-354059018))
                FirstOption = UCase(EnvironmentProbe.GetText(-354059130))
                _addCaption = UCase(EnvironmentProbe.GetText(-354059100))
            Case 3
                HintToolTip.SetToolTip(Me.ResetButton2, EnvironmentProbe.GetText(-354059194))
                Me.ResetButton2.Text = UCase(EnvironmentProbe.GetText(-354059251))
                FirstOption = UCase(EnvironmentProbe.GetText(-354059246))
                _addCaption = UCase(EnvironmentProbe.GetText(-354059210))
            Case 4
                HintToolTip.SetToolTip(Me.ResetButton2, EnvironmentProbe.GetText(-354058282))
                Me.ResetButton2.Text = UCase(EnvironmentProbe.GetText(-354058345))
                FirstOption = UCase(EnvironmentProbe.GetText(-354058334))
                _addCaption = UCase(EnvironmentProbe.GetText(-354058432))
            Case Else
                HintToolTip.SetToolTip(Me.ResetButton2, EnvironmentProbe.GetText(-354058838))
                Me.ResetButton2.Text = EnvironmentProbe.GetText(-354058902)
                _addCaption = UCase(EnvironmentProbe.GetText(-354058992))
                FirstOption = UCase(EnvironmentProbe.GetText(-354058888))
        End Select

        ' Each list is cleared before it is refilled so reopening the window does not duplicate
        ' entries. Setting Text to the first entry makes that entry the starting choice.
        Me.ThemeComboBox.Items.Clear()
        ' _addCaption and FirstOption come from the FileTypeCode switch just above, so that switch
        ' must run before this list is filled. The resulting order is the default message, the
        ' composed caption, _addCaption, then FirstOption.
        Me.ThemeComboBox.Items.Add(UCase(AppUtilities.Messages(499)))
        Me.ThemeComboBox.Items.Add(caption)
        Me.ThemeComboBox.Items.Add(_addCaption)
        Me.ThemeComboBox.Items.Add(FirstOption)
        Me.ThemeComboBox.Text = UCase(AppUtilities.Messages(499))

        ' These menus are indexed directly, so HeaderMenu and RowMenu need at least four items and
        ' GridMenu two. A shorter collection throws ArgumentOutOfRangeException.
        Me.HeaderMenu.Items.Item(0).Text = AppUtilities.Messages(1718) + EnvironmentProbe.GetText(-354058393)
        Me.HeaderMenu.Items.Item(1).Text = AppUtilities.Messages(1742)
        Me.HeaderMenu.Items.Item(2).Text = AppUtilities.Messages(1737)
        Me.HeaderMenu.Items.Item(3).Text = AppUtilities.Messages(1736)

        Me.GridMenu.Items.Item(0).Text = AppUtilities.Messages(1737)
        Me.GridMenu.Items.Item(1).Text = AppUtilities.Messages(1736)

        Me.RowMenu.Items.Item(0).Text = AppUtilities.Messages(1733)
        Me.RowMenu.Items.Item(1).Text = AppUtilities.Messages(1732)
        Me.RowMenu.Items.Item(2).Text = AppUtilities.Messages(1728)
        Me.RowMenu.Items.Item(3).Text = AppUtilities.Messages(1729)
        Me.SecondaryButton.Text = EnvironmentProbe.GetText(-354055243)
        ' Covers levels 1 and 2. Any other value below 3 matches neither case but still gets the
        ' shared setup that follows.
        If (AppUtilities.LevelIndex < 3) Then
            Select Case AppUtilities.LevelIndex
                ' Level 1 hides the navigation and title controls that level 2 shows, together
                ' with CancelButton2 and SaveButton.
                Case 1
                    Me.CancelButton2.Visible = False
                    Me.SaveButton.Visible = False
                    Me.LogoPicture2.Visible = False
                    Me.StatusLabel.Visible = False
                    Me.NextButton2.Visible = False
                    Me.TitleLabel.Visible = False
                    Me.PreviousButton.Visible = False
                Case 2
                    ' Levels above 2 hide these two RowMenu items later as well, so they remain
                    ' visible only for LevelIndex values of 1 or lower.
                    Me.RowMenu.Items(2).Visible = False
                    Me.RowMenu.Items(3).Visible = False
                    ' The logo is shown only when IsAnimated is false.
                    If Not (AppUtilities.IsAnimated) Then Me.LogoPicture2.Visible = True
                    Me.StatusLabel.Visible = True
                    Me.NextButton2.Visible = True
                    Me.TitleLabel.Visible = True
                    Me.PreviousButton.Visible = True
                    ' OptionsGroup is hidden and then shown again two statements later, so it ends
                    ' visible. MeasureComboBox and PrimaryChart are hidden at level 2.
                    Me.MeasureComboBox.Visible = False
                    Me.OptionsGroup.Visible = False
                    Me.PrimaryChart.Visible = False
                    Me.OptionsGroup.Visible = True
                    Me.FormatBox.Visible = True
                    Me.SaveButton.Visible = True
                    If Not (AppUtilities.IsAnimated) Then Me.LogoPicture2.Visible = True
                    ' Fixed positions stack the level 2 controls in one column at y = 3, 23, 67
                    ' and 91.
                    Me.ClearButton.Location = New System.Drawing.Point(3, 3)
                    Me.OptionsGroup.Location = New System.Drawing.Point(3, 23)
                    ' Refresh repaints the group at its new position before the remaining controls
                    ' are moved.
                    Me.OptionsGroup.Refresh()
                    Me.SaveButton.Location = New System.Drawing.Point(3, 67)
                    Me.SearchButton.Location = New System.Drawing.Point(3, 91)
                    ' The navigation buttons lose their text at level 2. StatusLabel, TitleLabel,
                    ' NextButton2 and PreviousButton are set visible a second time here, with no
                    ' change in effect.
                    Me.NextButton2.Text = String.Empty
                    Me.PreviousButton.Text = String.Empty
                    Me.StatusLabel.Visible = True
                    Me.TitleLabel.Visible = True
                    Me.SearchButton.Visible = True
                    Me.NextButton2.Visible = True
                    Me.PreviousButton.Visible = True
                    ' At level 2 these controls start disabled.
                    Me.ClearButton.Enabled = False
                    Me.SaveButton.Enabled = False
                    Me.SecondaryChart.Visible = False
                    Me.DragButton.Enabled = False
                    ' At level 2 FormatBox gets three entries, with the first preselected, and
                    ' stays disabled. Level 1 fills it with five entries instead.
                    Me.FormatBox.Items.Clear()
                    Me.FormatBox.Items.Add(AppUtilities.Messages(595))
                    Me.FormatBox.Items.Add(AppUtilities.Messages(363))
                    Me.FormatBox.Items.Add(EnvironmentProbe.GetText(-354061252))
                    Me.FormatBox.Text = AppUtilities.Messages(595)
                    Me.FormatBox.Enabled = False
            End Select
            ' Reset here. Both level cases below set it to 1 before loading the grid.
            _viewMode = 0
            ' IsTrialMode stays False through the level setup and grid loading. It is set True
            ' again at the end of this branch only for levels other than 2; level 2 gets True only
            ' in the shared steps further down.
            AppUtilities.IsTrialMode = False

            ' Error code 855 stops the load here. The code is cleared so that a later load is not
            ' closed again, and the window closes without the rest of the setup or any of the
            ' maximize steps.
            If AppUtilities.LastErrorCode = 855 Then
                AppUtilities.LastErrorCode = 0
                Me.Close()
                Exit Sub
            End If

            AppUtilities.FileIndex = 0
            Me.ClearButton.Text = AppUtilities.Messages(1016)
            ' The caption set here is replaced by each level case and again by the title built
            ' after them.
            Me.Text = AppUtilities.Messages(1240)
            HintToolTip.SetToolTip(Me.HelpButton, AppUtilities.Messages(1112))
            Me.SearchButton.Text = AppUtilities.Messages(164)
            HintToolTip.SetToolTip(Me.RefreshButton, AppUtilities.Messages(185))
            Me.SortBox.Text = AppUtilities.Messages(328)
            HintToolTip.SetToolTip(Me.DragButton, AppUtilities.Messages(891))

            Me.OptionsGroup.Text = AppUtilities.Messages(485)
            Me.MeasureComboBox.Text = AppUtilities.Messages(1409)

            ' The level 2 case writes the same value again.
            Me.SearchBox.Text = UCase(AppUtilities.OutputPath2)

            Select Case AppUtilities.LevelIndex
                Case 1
                    ' For level 1 this title is replaced by the Messages(1240)-based title built
                    ' after this Select, in both of its branches.
                    Me.Text = AppUtilities.Messages(1056)

                    ' Str puts a leading space before a non-negative number, so Str(3) gives " 3".
                    Me.RowMenu.Items(2).Text = AppUtilities.Messages(1728) + EnvironmentProbe.GetText(-354058392) + Str(AppUtilities.StateCodes(48))
                    ' SearchButton is only ever enabled here, never disabled. When Labels(1) does
                    ' not match, it keeps its earlier Enabled state.
                    If (AppUtilities.Labels(1) = EnvironmentProbe.GetText(-354062089)) Then
                        Me.SearchButton.Enabled = True
                    End If

                    ' Six entries are always added and a seventh depends on the query below, so
                    ' the list holds six or seven items. The first is preselected.
                    Me.SortBox.Items.Clear()
                    Me.SortBox.Items.Add(UCase(AppUtilities.Messages(328)))
                    Me.SortBox.Items.Add(UCase(AppUtilities.Messages(364)))
                    Me.SortBox.Items.Add(UCase(AppUtilities.Messages(602)))

                    Me.SortBox.Items.Add(UCase(AppUtilities.Messages(1540)))
                    Me.SortBox.Items.Add(UCase(AppUtilities.Messages(1541)))
                    Me.SortBox.Items.Add(UCase(AppUtilities.Messages(1542)))

                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354061164)
                    ' Cleared before the query so an earlier value of this shared field is not
                    ' reused.
                    AppUtilities.FileSizeBytes = 0
                    ' The result is read from FileSizeBytes. Because the field was zeroed first, a
                    ' call that leaves it unchanged reads as 0, which passes the 3000 check and
                    ' adds the extra entry.
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    ' The extra sort option is offered only for a result of 3000 or less. This is
                    ' the same limit that disables the radios at 476.
                    If AppUtilities.FileSizeBytes <= 3000 Then
                        Me.SortBox.Items.Add(UCase(AppUtilities.Messages(1543)))
                    End If

                    Me.SortBox.Text = UCase(AppUtilities.Messages(328))
                    ' Labels(6) is emptied for both level 1 and level 2.
                    AppUtilities.Labels(6) = String.Empty

                    ' The third FormatBox entry copies SortBox.Text, so it must come after
                    ' SortBox.Text is set. That text is already upper-case, so UCase leaves it
                    ' unchanged. The first entry is preselected.
                    Me.FormatBox.Items.Clear()
                    Me.FormatBox.Items.Add(AppUtilities.Messages(363))
                    Me.FormatBox.Items.Add(AppUtilities.Messages(363) + EnvironmentProbe.GetText(-354060343))
                    Me.FormatBox.Items.Add(UCase(Me.SortBox.Text))
                    Me.FormatBox.Items.Add(UCase(AppUtilities.Messages(322)))
                    Me.FormatBox.Items.Add(AppUtilities.Messages(1309))
                    Me.FormatBox.Text = AppUtilities.Messages(363)

                    _viewMode = 1

                    LoadRecordsGrid()

                Case 2
                    ' Before enabling SearchButton, level 2 compares Labels(1) with a different
                    ' text than level 1 does.
                    If (AppUtilities.Labels(1) = EnvironmentProbe.GetText(-354058381)) Then
                        Me.SearchButton.Enabled = True
                    End If

                    ' The menu text uses StateCodes(48) as it was on entry, before the next lines
                    ' set it to 1. For example, an entry value of 3 gives the suffix " 3", and a
                    ' later level 2 load shows " 1" unless something else changes the code in
                    ' between.
                    Me.RowMenu.Items(2).Text = AppUtilities.Messages(1728) + EnvironmentProbe.GetText(-354058392) + Str(AppUtilities.StateCodes(48))

                    AppUtilities.FileIndex = 0
                    AppUtilities.StateCodes(48) = 1
                    AppUtilities.Labels(6) = String.Empty

                    ' Only level 2 undoes level 1's hiding of these two buttons. SaveButton was
                    ' already made visible, but disabled, in the first level 2 case.
                    Me.CancelButton2.Visible = True
                    Me.SaveButton.Visible = True


                    Me.Text = AppUtilities.Messages(1061)

                    Me.CancelButton2.Text = AppUtilities.Messages(485)
                    Me.StatusLabel.Text = AppUtilities.Messages(656)
                    Me.TitleLabel.Text = AppUtilities.Messages(658)

                    Me.SaveButton.Text = EnvironmentProbe.GetText(-354058494) + AppUtilities.Messages(1409)
                    Me.SearchButton.Text = AppUtilities.Messages(164)

                    HintToolTip.SetToolTip(Me.ExportButton, EnvironmentProbe.GetText(-354040896) + AppUtilities.Messages(1478))

                    HintToolTip.SetToolTip(Me.DragButton, AppUtilities.Messages(891))

                    Me.SearchBox.Text = UCase(AppUtilities.OutputPath2)

                    _viewMode = 1

                    ' Only level 2 sets ColumnCount to 1 before the grid loads.
                    AppUtilities.ColumnCount = 1
                    LoadRecordsGrid()
            End Select

            ' Both branches set the same suffix. The Else branch also appends the Labels(3) part
            ' when Labels(1) is not empty. Levels other than 1 and 2 keep the title set earlier.
            If AppUtilities.Labels(1) = String.Empty Then
                TitleSuffix = UCase(AppUtilities.DomainName)
                ' At level 1 the title starts from Messages(1240) and at level 2 from
                ' Messages(1061). The upper-cased domain name is set between separator texts.
                If AppUtilities.LevelIndex = 1 Then Me.Text = AppUtilities.Messages(1240) + EnvironmentProbe.GetText(-354041205) +
                                             UCase(AppUtilities.Messages(324)) + EnvironmentProbe.GetText(-354041185) +
                                             UCase(TitleSuffix) + EnvironmentProbe.GetText(-354041183)
                If AppUtilities.LevelIndex = 2 Then Me.Text = AppUtilities.Messages(1061) + EnvironmentProbe.GetText(-354041205) +
                                             UCase(AppUtilities.Messages(324)) + EnvironmentProbe.GetText(-354041185) +
                                             UCase(TitleSuffix) + EnvironmentProbe.GetText(-354041183)
            Else
                TitleSuffix = UCase(AppUtilities.DomainName)
                ' TitleSuffix is already upper-case, so the second UCase has no effect. Labels(3)
                ' is appended as it stands, without UCase.
                If AppUtilities.LevelIndex = 1 Then Me.Text = AppUtilities.Messages(1240) + EnvironmentProbe.GetText(-354041205) +
                                             UCase(AppUtilities.Messages(324)) + EnvironmentProbe.GetText(-354041185) +
                                             UCase(TitleSuffix) + EnvironmentProbe.GetText(-354041174) +
                                             UCase(AppUtilities.Messages(979)) + EnvironmentProbe.GetText(-354041185) +
                                             AppUtilities.Labels(3) + EnvironmentProbe.GetText(-354041183)
                If AppUtilities.LevelIndex = 2 Then Me.Text = AppUtilities.Messages(1061) + EnvironmentProbe.GetText(-354041205) +
                                             UCase(AppUtilities.Messages(324)) + EnvironmentProbe.GetText(-354041185) +
                                             UCase(TitleSuffix) + EnvironmentProbe.GetText(-354041174) +
                                             UCase(AppUtilities.Messages(979)) + EnvironmentProbe.GetText(-354041185) +
                                             AppUtilities.Labels(3) + EnvironmentProbe.GetText(-354041183)
            End If

            ' Within this branch this means level 1 or any value below 1. Level 2 stays hidden and
            ' unmaximized until the shared steps later.
            If (AppUtilities.LevelIndex <> 2) Then
                AppUtilities.IsTrialMode = True
                Me.WindowState = FormWindowState.Maximized
            End If

        Else
            ' Each of levels 3, 4 and 5 clears IsTrialMode only around its own loader, and the
            ' flag is set True right after. A LevelIndex above 5 runs no loader but still ends
            ' with True.
            If AppUtilities.LevelIndex = 3 Then
                AppUtilities.IsTrialMode = False
                LoadResultsView()
            End If
            If AppUtilities.LevelIndex = 4 Then
                AppUtilities.IsTrialMode = False
                InitializeControls()
                ' Level 4 gets this text here and again after the branches.
                Me.ApplyButton2.Text = AppUtilities.Messages(164)
            End If
            If AppUtilities.LevelIndex = 5 Then
                AppUtilities.IsTrialMode = False
                HandleFormLoad()
            End If
            AppUtilities.IsTrialMode = True
        End If
        ' Levels above 2 hide the same two row-menu items as level 2.
        If AppUtilities.LevelIndex > 2 Then
            Me.RowMenu.Items(2).Visible = False
            Me.RowMenu.Items(3).Visible = False
        End If

        ' For a FileTypeCode outside 1 to 4 the text stays empty, and the tooltips below are set
        ' to empty.
        Dim toolTipText As String = String.Empty
        Select Case AppUtilities.FileTypeCode
            Case 1
                toolTipText = EnvironmentProbe.GetText(-354058468)
            Case 2
                toolTipText = EnvironmentProbe.GetText(-354058441)
            Case 3
                toolTipText = EnvironmentProbe.GetText(-354058542)
            Case 4
                toolTipText = EnvironmentProbe.GetText(-354058506)
        End Select

        ' Level 3 gets its own ApplyButton tooltip. Every other level uses the file-type text.
        If (AppUtilities.LevelIndex = 3) Then
            HintToolTip.SetToolTip(Me.ApplyButton, EnvironmentProbe.GetText(-354058609))
        Else
            HintToolTip.SetToolTip(Me.ApplyButton, toolTipText)
        End If

        ' SecondaryButton always gets the file-type text, which is empty for an unknown
        ' FileTypeCode.
        HintToolTip.SetToolTip(Me.SecondaryButton, toolTipText)
        ' This is set for every level, so the level 4 assignment above only repeats it.
        Me.ApplyButton2.Text = AppUtilities.Messages(164)
        If (AppUtilities.LevelIndex = 3) Then HintToolTip.SetToolTip(Me.SaveButton, toolTipText)
        ' Level 1 builds the polar plot here and again near the end, after the final layout pass.
        If (AppUtilities.LevelIndex = 1) Then BuildPolarPlot()

        Me.ExportButton.Enabled = True
        Me.ResetButton.Enabled = True
        ' In Windows Forms, setting Visible to False and calling Hide have the same effect, so the
        ' level 3 call repeats the previous line. The main window is also minimized later.
        My.Forms.MainForm.Visible = False
        If AppUtilities.LevelIndex = 3 Then My.Forms.MainForm.Hide()

        ' Only in the paused state are the caption, summary and detail texts set. For a matching
        ' Labels(35), the sort, unit and filter lists are filled too.
        If AppUtilities.IsPaused = True Then
            Dim captionSuffix As String = Nothing
            Select Case AppUtilities.FileTypeCode
                Case 1
                    ActionCaption = EnvironmentProbe.GetText(-354058586)
                    captionSuffix = EnvironmentProbe.GetText(-354054953)
                Case 2
                    ActionCaption = EnvironmentProbe.GetText(-354058572)
                    captionSuffix = EnvironmentProbe.GetText(-354058683)
                Case 3
                    ActionCaption = EnvironmentProbe.GetText(-354058664)
                    captionSuffix = EnvironmentProbe.GetText(-354058648)
                Case 4
                    ActionCaption = EnvironmentProbe.GetText(-354058740)
                    captionSuffix = EnvironmentProbe.GetText(-354058724)
            End Select


            Me.SummaryGroup.Text = AppUtilities.Messages(1016)
            Me.DetailsGroup.Text = AppUtilities.Messages(485)

            Me.DetailsLabel.Text = AppUtilities.Messages(1159)

            Me.BackButton.Text = AppUtilities.Messages(878)

            ' If FileTypeCode is outside 1 to 4, captionSuffix stays Nothing and VB string
            ' concatenation treats it as empty. ActionCaption then keeps whatever value it had
            ' before.
            Me.NextButton.Text = ActionCaption + captionSuffix
            ' ActionCaption is reassigned inside this block. NextButton keeps the caption from the
            ' first switch, while SortComboBox may receive the second one.
            If (AppUtilities.Labels(35) = EnvironmentProbe.GetText(-354058697)) Then
                AppUtilities.IsTrialMode = False
                ' SortComboBox gets seven fixed entries, plus a fifth one in the middle when the
                ' table exists. The first entry repeats ResetButton2.Text, which the FileTypeCode
                ' switch set near the start.
                Me.SortComboBox.Items.Clear()
                Me.SortComboBox.Items.Add(Me.ResetButton2.Text)
                Me.SortComboBox.Items.Add(AppUtilities.Messages(1009) + EnvironmentProbe.GetText(-354060984))
                Me.SortComboBox.Items.Add(AppUtilities.Messages(315))
                Me.SortComboBox.Items.Add(EnvironmentProbe.GetText(-354060963))

                Select Case AppUtilities.FileTypeCode
                    Case 1
                        ActionCaption = EnvironmentProbe.GetText(-354058693)
                    Case 2
                        ActionCaption = EnvironmentProbe.GetText(-354065956)
                    Case 3
                        ActionCaption = EnvironmentProbe.GetText(-354065941)
                    Case 4
                        ActionCaption = EnvironmentProbe.GetText(-354066036)
                End Select
                ' The same table is checked again below before FilterComboBox is filled.
                If AppUtilities.TableExists(EnvironmentProbe.GetText(-354066012)) Then
                    Me.SortComboBox.Items.Add(ActionCaption)
                End If

                Me.SortComboBox.Items.Add(AppUtilities.Messages(672) + EnvironmentProbe.GetText(-354060952) + AppUtilities.Messages(1427))
                Me.SortComboBox.Items.Add(AppUtilities.Messages(1654))

                Me.SortComboBox.Items.Add(EnvironmentProbe.GetText(-354066005))

                Me.SortComboBox.Text = Me.ResetButton2.Text
                ' UnitComboBox gets four entries. The first is preselected by assigning the same
                ' composed text to Text.
                Me.UnitComboBox.Items.Clear()
                Me.UnitComboBox.Items.Add(AppUtilities.Messages(595) + EnvironmentProbe.GetText(-354060868))
                Me.UnitComboBox.Items.Add(AppUtilities.Messages(595) + EnvironmentProbe.GetText(-354060896))

                Me.UnitComboBox.Items.Add(AppUtilities.Messages(1309))
                Me.UnitComboBox.Items.Add(Trim(UCase(AppUtilities.Messages(21))))

                Me.UnitComboBox.Text = AppUtilities.Messages(595) + EnvironmentProbe.GetText(-354060868)

                If AppUtilities.TableExists(EnvironmentProbe.GetText(-354066012)) Then
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354066110)
                    Dim dt As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                    ' The first column of each row becomes a filter choice and the first row is
                    ' preselected. With no rows the box is disabled and keeps its old items.
                    If dt.Rows.Count > 0 Then
                        Me.FilterComboBox.Items.Clear()
                        For _rowIndex = 0 To dt.Rows.Count - 1
                            Me.FilterComboBox.Items.Add(dt.Rows(_rowIndex).Item(0))
                        Next
                        ' Text is set from the first row's value with CStr, matching the first
                        ' item added.
                        Me.FilterComboBox.Text = CStr(dt.Rows(0).Item(0))
                    Else
                        Me.FilterComboBox.Enabled = False
                    End If
                End If
            ElseIf AppUtilities.Labels(35) = EnvironmentProbe.GetText(-354066160) Then
            End If

        End If

        ' Level 2 skips this refresh and maximize. It is maximized only by the later unconditional
        ' steps.
        If (AppUtilities.LevelIndex <> 2) Then

            If (AppUtilities.LevelIndex = 3) Then Me.PrimaryChart.Refresh()
            AppUtilities.IsTrialMode = True
            Me.ShowInTaskbar = True

            ' AdjustLayout is skipped for level 4 here and at the other conditional calls, but the
            ' unconditional call after the window is shown reaches level 4 as well.
            If (AppUtilities.LevelIndex <> 4) Then AdjustLayout(Me, New EventArgs())

            Me.WindowState = FormWindowState.Maximized
            Me.Refresh()
        End If

        ' Level 3 refreshes PrimaryChart in the block above. Level 4 does it here, after its
        ' window has been maximized in that block.
        If (AppUtilities.LevelIndex = 4) Then Me.PrimaryChart.Refresh()

        If AppUtilities.IsPaused Then
            ' Runs only while the table named here is missing. The statements below then run in
            ' the order shown, with grid binding and closing the wait form in the middle.
            If Not AppUtilities.TableExists(EnvironmentProbe.GetText(-354066139)) Then
                ' The export handler is called directly, with Nothing for both the sender and the
                ' event arguments.
                ExportReportClick(Nothing, Nothing)

                AppUtilities.CommandText = EnvironmentProbe.GetText(-354066133)
                Dim dt As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Dim itemName As String

                For _rowIndex = 0 To dt.Rows.Count - 1
                    itemName = CStr(dt.Rows(_rowIndex).Item(0))
                    ' One statement per row of the query at 430, with the row's first column
                    ' inserted twice.
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354066193) + itemName + EnvironmentProbe.GetText(-354066302) + itemName + EnvironmentProbe.GetText(-354066274)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Next

                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetText(-354066258))

                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetText(-354061042))
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354066246)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                ' The summary grid is bound while the wait form is still open, and the wait form
                ' is closed before the remaining updates run.
                BindSummaryGrid()
                My.Forms.WaitForm.Close()
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetText(-354065512))
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354065493)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = EnvironmentProbe.GetText(-354065659)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetText(-354065724))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetText(-354065724))

                AppUtilities.CommandText = EnvironmentProbe.GetText(-354065712)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                ' itemValue is inserted twice, in the same way as the loop's item name. The
                ' statement ends with the same closing text as the loop's statements.
                Dim itemValue As String = EnvironmentProbe.GetText(-354025640)
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354065908) + itemValue + EnvironmentProbe.GetText(-354065875) + itemValue + EnvironmentProbe.GetText(-354066274)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetText(-354065512))
            End If
        End If
        ' The first query's result is overwritten by the second whenever the table exists. Above
        ' 3000 both radios are disabled: 3001 disables them, 3000 leaves them enabled.
        If AppUtilities.IsPaused Then
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354047959)
            AppUtilities.FileSizeBytes = 0
            ' The first count uses TryExecuteScalarInt and the second uses ExecuteScalarInt, each
            ' after FileSizeBytes is zeroed.
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

            If AppUtilities.TableExists(EnvironmentProbe.GetText(-354066139)) Then
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354064958)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            End If

            If AppUtilities.FileSizeBytes > 3000 Then
                ' The radios are only ever disabled here. At 3000 or less, their Enabled state is
                ' left as it was.
                Me.PercentRadio.Enabled = False
                Me.MatrixRadio.Enabled = False
            End If
        Else
            ' Outside the paused state the chart group is hidden. The tool strip is sized to 1600
            ' by 63 and then given height 60, so it ends 1600 wide and 60 high. If the strip sits
            ' at the top of the client area, AdjustLayout then starts the content at y = 65.
            Me.ChartGroup.Visible = False
            Me.MainToolStrip.Size = New System.Drawing.Size(1600, 63)
            Me.MainToolStrip.Height = 60
            Me.MainToolStrip.Visible = True

            ' Maximizing changes the size, which raises Resize and so runs AdjustLayout. Except at
            ' level 4, the explicit call below repeats that pass.
            Me.WindowState = FormWindowState.Maximized


            If AppUtilities.LevelIndex <> 4 Then AdjustLayout(Me, New EventArgs())
            ' OnFormLoad2 is invoked directly here and again at the end of this path, after the
            ' search strip and panel changes.
            OnFormLoad2(Me, New EventArgs())

            Me.SearchTextBox.TextBox.Multiline = True
            Me.SearchTextBox.TextBox.Location = New System.Drawing.Point(Me.SearchTextBox.TextBox.Location.X, 0)

            ' The search strip is resized to 1200 by 63 after the hosted text box has been made
            ' multiline and moved to the top edge.
            Me.SearchTextBox.Size = New System.Drawing.Size(1200, 63)

            ' These are the same template steps as at the start of the handler, so the box ends
            ' with the same upper-cased template text.
            templateName = EnvironmentProbe.GetText(-354052731)
            templateText = String.Empty
            AppUtilities.BuildTemplate(templateName, templateText, AppUtilities.SearchKeyword)
            Me.SearchTextBox.TextBox.Text = UCase(templateText)

            If AppUtilities.LevelIndex <> 4 Then AdjustLayout(Me, New EventArgs())
            Me.SearchTextBox.Visible = True
            Me.SearchTextBox.TextBox.Refresh()
            ' HidePanel runs after the search strip is made visible and refreshed, and before the
            ' second OnFormLoad2 call.
            HidePanel(Me, New EventArgs())
            OnFormLoad2(Me, New EventArgs())
        End If

        '''''REFRESH_USER_CONTROLS
        If AppUtilities.LevelIndex = 5 And Not (_galleryLoaded) Then
            PrepareGrid()
            _galleryLoaded = True
        End If

        ' IsTrialMode is set True for every level that reaches this point, whatever the branches
        ' above left.
        AppUtilities.IsTrialMode = True

        ' Level 4 triggers its action handler directly, with this form as sender. Every other
        ' level gets a layout pass, and level 1 also rebuilds the polar plot.
        If AppUtilities.LevelIndex = 4 Then HandleActionClick(Me, New EventArgs())
        If AppUtilities.LevelIndex <> 4 Then AdjustLayout(Me, New EventArgs())
        If AppUtilities.LevelIndex = 1 Then BuildPolarPlot()

        ' The main window is minimized and this form is made visible, which also shows a level 2
        ' form that was hidden at the start.
        My.Forms.MainForm.WindowState = FormWindowState.Minimized
        Me.Visible = True
        ' Form.Opacity is a fraction from 0 to 1, and Windows Forms clamps larger values to 1.0,
        ' so 100 gives a fully opaque window.
        Me.Opacity = 100
        ' This layout pass runs for every level, including 4, after the form is visible.
        AdjustLayout(Me, New EventArgs())
        Me.WindowState = FormWindowState.Maximized

        Cursor.Current = Cursors.Default

        Dim askUser As Boolean = False
        ' The prompt appears only at level 4 when BlueValue is 0. A Yes answer changes
        ' LanguageBox.Text.
        If AppUtilities.LevelIndex = 4 And AppUtilities.BlueValue = 0 Then askUser = True
        If askUser = True Then

            ' The dialog offers Yes and No. No leaves LanguageBox.Text unchanged.
            Dim answer As DialogResult = MessageBox.Show(EnvironmentProbe.GetText(-354064915),
                                                      EnvironmentProbe.GetText(-354057766), MessageBoxButtons.YesNo)
            If (answer = Windows.Forms.DialogResult.Yes) Then
                Me.LanguageBox.Text = AppUtilities.Messages(350)
            End If
        End If

        ' Setting TopMost to true and then back to false brings the window to the front without
        ' keeping it above other windows.
        If AppUtilities.LevelIndex > 3 Then
            Me.WindowState = FormWindowState.Maximized
            Me.Refresh()
            Me.TopMost = True
            Me.WindowState = FormWindowState.Maximized
            Me.ShowInTaskbar = True
            Me.Refresh()
            Me.TopMost = False
        End If

        ' GridMenu needs at least three items here, one more than the two renamed at the start.
        ' Minimizing and then maximizing makes the Resize handler lay the form out again once the
        ' window is back to full size.
        If AppUtilities.LevelIndex = 5 And Not (Me.ChartGroup.Visible) Then
            Me.GridMenu.Items(2).Text = EnvironmentProbe.GetText(-354064971)
            Me.GridMenu.Items(2).Visible = True
            Me.ShowInTaskbar = True
            Me.WindowState = FormWindowState.Minimized
            Me.WindowState = FormWindowState.Maximized
        End If

        ' When ChartGroup is visible, the same minimize-and-maximize sequence is followed by an
        ' explicit layout pass.
        If AppUtilities.LevelIndex = 5 And (Me.ChartGroup.Visible) Then
            Me.ShowInTaskbar = True
            Me.WindowState = FormWindowState.Minimized
            Me.WindowState = FormWindowState.Maximized
            AdjustLayout(Me, New EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' The form's resize handler, also called directly after the window is maximised or a view
    ''' is shown. The gallery keeps the right edge, the option panels stand to its left, and the
    ''' chart and grid area (MarginPanel, with FooterPanel over the same place) fills the width
    ''' between the left column and the option panels, under the search strip when it is shown.
    ''' </summary>
    Private Sub AdjustLayout(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        ' While the window is minimized the client area has no usable size, so the heights below
        ' would come out wrong. The minimize-and-maximize sequences rely on the later change to
        ' Maximized to run the layout.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub

        ' Without the tool strip, content starts 55 pixels from the top; with it, content starts 5
        ' pixels below its bottom edge. Every column runs down to 5 pixels above the client
        ' bottom. For example, a strip bottom of 60 and a client height of 900 give topEdge 65 and
        ' areaHeight 830.
        Dim topEdge As Integer = 55
        If MainToolStrip.Visible Then topEdge = MainToolStrip.Bottom + 5
        Dim areaHeight As Integer = Me.ClientSize.Height - topEdge - 5

        ' The gallery keeps its own width and sits 5 pixels from the right edge. A client width of
        ' 1600 and a gallery width of 300 put its left edge at 1295.
        GalleryPanel.Location = New Point(Me.ClientSize.Width - GalleryPanel.Width - 5, topEdge)
        GalleryPanel.Height = areaHeight

        ' columnLeft leaves room for ToolbarPanel's width plus a 5-pixel gap left of the gallery.
        ' With ToolbarPanel 250 wide and the gallery at 1295, it is 1040. The five panels share
        ' this left edge but keep their widths and tops, so a panel wider than ToolbarPanel
        ' reaches under the gallery.
        Dim columnLeft As Integer = GalleryPanel.Left - ToolbarPanel.Width - 5
        StatusPanel.Left = columnLeft
        HeaderPanel.Left = columnLeft
        ToolbarPanel.Left = columnLeft
        EditPanel.Left = columnLeft
        ContentPanel.Left = columnLeft

        ' The chart and grid area starts 10 pixels right of LayoutPanel and ends 10 pixels before
        ' columnLeft, with a minimum width of 100. A LayoutPanel.Right of 200 gives a left edge of
        ' 210 and a width of 1040 - 210 - 10 = 820. In a window narrow enough to push the width
        ' below 100, the area overlaps the option panels.
        MarginPanel.Location = New Point(LayoutPanel.Right + 10, topEdge)
        MarginPanel.Size = New Size(Math.Max(columnLeft - MarginPanel.Left - 10, 100), areaHeight)
        ' Bounds is a Rectangle value, so FooterPanel takes MarginPanel's position and size as
        ' they are now and does not follow later changes to MarginPanel.
        FooterPanel.Bounds = MarginPanel.Bounds
    End Sub

End Class
