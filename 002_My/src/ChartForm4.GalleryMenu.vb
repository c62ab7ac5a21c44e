Option Strict Off
Option Explicit On

Imports Nevron.UI.WinForm.Controls

Partial Friend NotInheritable Class ChartForm4
    Inherits Form

    ''' <summary>
    ''' Personalizza menu
    ''' </summary>
    Private Sub RebuildGalleryItems()
        ' Every item that any of the three layouts adds is removed here first, along with the
        ' other named items, so the AddRange below starts from a panel holding none of them and
        ' its order alone sets each item's Index.
        ItemPanel().Items.Remove(VocabularyItem())
        ItemPanel().Items.Remove(EditingItem())
        ItemPanel().Items.Remove(TextSelectionItem())
        ItemPanel().Items.Remove(TextPartItem())
        ItemPanel().Items.Remove(TextFilteringItem())
        ItemPanel().Items.Remove(PunctuationItem())
        ItemPanel().Items.Remove(MergerItem())
        ItemPanel().Items.Remove(ThesaurusItem())
        ItemPanel().Items.Remove(RemoveDashItem())
        ItemPanel().Items.Remove(SubdividePagesItem())
        ItemPanel().Items.Remove(GalleryItem1())
        ItemPanel().Items.Remove(GalleryItem2())
        ItemPanel().Items.Remove(GalleryItem3())
        ItemPanel().Items.Remove(GalleryItem4())
        ItemPanel().Items.Remove(GalleryItem5())
        ItemPanel().Items.Remove(GalleryItem6())
        ItemPanel().Items.Remove(GalleryItem7())
        ItemPanel().Items.Remove(GalleryItem8())
        ItemPanel().Items.Remove(GalleryItem9())
        ItemPanel().Items.Remove(GalleryItem10())
        ItemPanel().Items.Remove(GalleryItem11())
        ItemPanel().Items.Remove(GalleryItem12())
        ItemPanel().Items.Remove(GalleryItem13())
        ItemPanel().Items.Remove(GalleryItem14())
        ItemPanel().Items.Remove(GalleryItem15())
        ItemPanel().Items.Remove(GalleryItem16())
        ItemPanel().Items.Remove(GalleryItem17())
        ItemPanel().Items.Remove(GalleryItem18())
        ItemPanel().Items.Remove(GalleryItem19())
        ItemPanel().Items.Remove(GalleryItem20())
        ItemPanel().Items.Remove(GalleryItem21())
        ItemPanel().Items.Remove(GalleryItem22())
        ItemPanel().Items.Remove(GalleryItem23())
        ItemPanel().Items.Remove(GalleryItem24())
        ItemPanel().Items.Remove(GalleryItem25())
        ItemPanel().Items.Remove(GalleryItem26())
        ItemPanel().Items.Remove(GalleryItem27())
        ItemPanel().Items.Remove(GalleryItem28())
        ItemPanel().Items.Remove(GalleryItem29())
        ItemPanel().Items.Remove(GalleryItem30())
        ItemPanel().Items.Remove(GalleryItem31())
        ItemPanel().Items.Remove(GalleryItem32())
        ItemPanel().Items.Remove(GalleryItem33())
        ItemPanel().Items.Remove(GalleryItem34())
        ItemPanel().Items.Remove(GalleryItem35())

        ' The list order defines e.Item.Index in OnGalleryItemSelectionChanged, so moving or
        ' inserting an item means renumbering the branches there. The branches follow the item:
        ' GalleryItem11 reaches ShowSettingsDialog at index 0 here, at 3 in the TopMargin layout
        ' and at 1 in the last one.
        If AppUtilities.IsCollapsed Then
            Me.ItemPanel.Items.AddRange(New NGalleryItem() _
             {Me.GalleryItem11(), Me.GalleryItem27(), Me.GalleryItem16(),
              Me.TextSelectionItem(), Me.GalleryItem17(),
              Me.GalleryItem26(), Me.GalleryItem20(), Me.GalleryItem5()})
        ElseIf AppUtilities.TopMargin = 10 Then
            ' Eight items at indexes 0 to 7; TextPartItem at 1 pairs with message 1149 in the
            ' handler, while the last layout places it at 7 with message 1247.
            Me.ItemPanel.Items.AddRange(New NGalleryItem() _
             {Me.SubdividePagesItem(), Me.TextPartItem(), Me.TextSelectionItem(),
              Me.GalleryItem11(), Me.GalleryItem21(), Me.GalleryItem16(),
              Me.GalleryItem17(), Me.GalleryItem5()})
        Else
            ' The only layout with nine entries; RemoveDashItem at index 8 is handled by the one
            ' branch that first checks AppUtilities.Labels(11).
            Me.ItemPanel.Items.AddRange(New NGalleryItem() _
             {Me.SubdividePagesItem(), Me.GalleryItem11(), Me.TextSelectionItem(),
              Me.GalleryItem21(), Me.GalleryItem16(), Me.GalleryItem17(),
              Me.GalleryItem5(), Me.TextPartItem(), Me.RemoveDashItem()})
        End If

        ' Repeats the layout test from the AddRange block in the same order, so each tooltip lands
        ' on an item that was just added. GalleryItem11, GalleryItem17 and GalleryItem5 get the
        ' same key in all three layouts, and TextSelectionItem gets a different one only when
        ' collapsed.
        If AppUtilities.IsCollapsed Then
            Me.GalleryItem11.Label.TooltipText = EnvironmentProbe.GetString(-354050641)
            Me.GalleryItem27.Label.TooltipText = EnvironmentProbe.GetString(-354050741)
            Me.GalleryItem16.Label.TooltipText = EnvironmentProbe.GetString(-354050709)
            Me.TextSelectionItem.Label.TooltipText = EnvironmentProbe.GetString(-354050791)
            Me.GalleryItem17.Label.TooltipText = EnvironmentProbe.GetString(-354050865)
            Me.GalleryItem26.Label.TooltipText = EnvironmentProbe.GetString(-354050835)
            Me.GalleryItem20.Label.TooltipText = EnvironmentProbe.GetString(-354050908)
            Me.GalleryItem5.Label.TooltipText = EnvironmentProbe.GetString(-354050972)

        ElseIf AppUtilities.TopMargin = 10 Then
            Me.SubdividePagesItem.Label.TooltipText = EnvironmentProbe.GetString(-354051067)
            Me.TextPartItem.Label.TooltipText = EnvironmentProbe.GetString(-354051030)
            Me.TextSelectionItem.Label.TooltipText = EnvironmentProbe.GetString(-354050094)
            Me.GalleryItem11.Label.TooltipText = EnvironmentProbe.GetString(-354050641)
            Me.GalleryItem21.Label.TooltipText = EnvironmentProbe.GetString(-354050164)
            Me.GalleryItem16.Label.TooltipText = EnvironmentProbe.GetString(-354050124)
            Me.GalleryItem17.Label.TooltipText = EnvironmentProbe.GetString(-354050865)
            Me.GalleryItem5.Label.TooltipText = EnvironmentProbe.GetString(-354050972)
        Else
            Me.SubdividePagesItem.Label.TooltipText = EnvironmentProbe.GetString(-354051067)
            Me.GalleryItem11.Label.TooltipText = EnvironmentProbe.GetString(-354050641)
            Me.TextSelectionItem.Label.TooltipText = EnvironmentProbe.GetString(-354050094)
            Me.GalleryItem21.Label.TooltipText = EnvironmentProbe.GetString(-354050164)
            Me.GalleryItem16.Label.TooltipText = EnvironmentProbe.GetString(-354050124)
            Me.GalleryItem17.Label.TooltipText = EnvironmentProbe.GetString(-354050865)
            Me.GalleryItem5.Label.TooltipText = EnvironmentProbe.GetString(-354050972)
            Me.TextPartItem.Label.TooltipText = EnvironmentProbe.GetString(-354051030)
            Me.RemoveDashItem.Label.TooltipText = EnvironmentProbe.GetString(-354050223)

        End If
    End Sub

    ''' <summary>
    ''' Flips between two thumbnail bitmaps on each click, with _imageToggled recording which one is
    ''' showing. When it is False, the click shows ResourceBitmap24 and sets the flag.
    ''' ArrangeControls is then rerun on the form so the layout is recomputed after the swap.
    ''' </summary>
    Private Sub ToggleImage(ByVal sender As Object, ByVal e As EventArgs) Handles ThumbnailBox.Click
        If _imageToggled = True Then
            Me.ThumbnailBox.Image = Resources2.ResourceBitmap14
            _imageToggled = False
        Else
            Me.ThumbnailBox.Image = Resources2.ResourceBitmap24
            _imageToggled = True
        End If

        ArrangeControls(Me, New EventArgs())
    End Sub

    ''' <summary>
    ''' Only a Selected change runs an action, so a deselection just sets and restores the cursor.
    ''' e.Item.Index is the position given by RebuildGalleryItems, and each layout branch here must
    ''' match that method's list.
    ''' </summary>
    Private Sub OnGalleryItemSelectionChanged(ByVal sender As System.Object, ByVal e As NGalleryItemSelectionChangedEventArgs) Handles ItemPanel.ItemSelectionChanged
        Cursor.Current = Cursors.WaitCursor

        If e.Change = GalleryItemSelectionChange.Selected Then

            If AppUtilities.IsCollapsed Then

                If e.Item.Index = 0 Then
                    ShowSettingsDialog(StatusLabel(), New EventArgs())

                ElseIf e.Item.Index = 1 Then
                    ShowSortedGrid(SortItem(), New EventArgs())

                ElseIf e.Item.Index = 2 Then
                    ' Several entries set SettingToggle().Text to a message from
                    ' AppUtilities.Messages and then pass that same control to Options_Dialog, so
                    ' the text is what tells these entries apart.
                    SettingToggle().Text = AppUtilities.Messages(672)
                    Options_Dialog(SettingToggle(), New EventArgs())

                ElseIf e.Item.Index = 3 Then
                    RunSelectedAction(ActionItem(), New EventArgs())

                ElseIf e.Item.Index = 4 Then
                    MsgBox(EnvironmentProbe.GetString(-354050191))

                ElseIf e.Item.Index = 5 Then
                    BuildReport(OptionsGroup(), New EventArgs())

                ElseIf e.Item.Index = 6 Then
                    BuildReport(OptionsGroup(), New EventArgs())
                    ' After building the report, a click on column 0, row 0 is simulated by
                    ' passing new DataGridViewCellEventArgs(0, 0) to OnGridCellClicked.
                    Dim evnt As DataGridViewCellEventArgs = New DataGridViewCellEventArgs(0, 0)
                    OnGridCellClicked(Me, evnt)

                ElseIf e.Item.Index = 7 Then
                    RunWorkflow(WorkflowItem(), New EventArgs())

                End If

            ElseIf AppUtilities.TopMargin = 10 Then

                ' Index 0 here is SubdividePagesItem, which also reaches OnSettingsClick at index
                ' 0 in the last layout.
                If e.Item.Index = 0 Then
                    OnSettingsClick(SettingsItem(), New EventArgs())

                ElseIf e.Item.Index = 1 Then
                    SettingToggle().Text = AppUtilities.Messages(1149)
                    Options_Dialog(SettingToggle(), New EventArgs())

                ElseIf e.Item.Index = 2 Then
                    RunSelectedAction(ActionItem(), New EventArgs())

                ElseIf e.Item.Index = 3 Then
                    ShowSettingsDialog(StatusLabel(), New EventArgs())

                ElseIf e.Item.Index = 4 Then
                    OnChartMenuClick(ChartOptionsItem(), New EventArgs())

                ElseIf e.Item.Index = 5 Then
                    SettingToggle().Text = AppUtilities.Messages(672)
                    Options_Dialog(SettingToggle(), New EventArgs())

                ElseIf e.Item.Index = 6 Then
                    MsgBox(EnvironmentProbe.GetString(-354050191))

                ElseIf e.Item.Index = 7 Then
                    RunWorkflow(WorkflowItem(), New EventArgs())

                End If

            Else

                If e.Item.Index = 0 Then
                    OnSettingsClick(SettingsItem(), New EventArgs())

                ElseIf e.Item.Index = 1 Then
                    ShowSettingsDialog(StatusLabel(), New EventArgs())

                ElseIf e.Item.Index = 2 Then
                    RunSelectedAction(ActionItem(), New EventArgs())

                ElseIf e.Item.Index = 3 Then
                    OnChartMenuClick(ChartOptionsItem(), New EventArgs())

                ElseIf e.Item.Index = 4 Then
                    SettingToggle().Text = AppUtilities.Messages(672)
                    Options_Dialog(SettingToggle(), New EventArgs())

                ElseIf e.Item.Index = 5 Then
                    MsgBox(EnvironmentProbe.GetString(-354050191))

                ElseIf e.Item.Index = 6 Then
                    RunWorkflow(WorkflowItem(), New EventArgs())

                ElseIf e.Item.Index = 7 Then
                    SettingToggle().Text = AppUtilities.Messages(1247)
                    Options_Dialog(SettingToggle(), New EventArgs())

                ElseIf e.Item.Index = 8 Then
                    ' Index 8 is RemoveDashItem. It opens Options_Dialog with message 1360 only
                    ' when AppUtilities.Labels(11) equals the compared string, and otherwise shows
                    ' the same message box as index 5.
                    If AppUtilities.Labels(11) = EnvironmentProbe.GetString(-354026898) Then
                        SettingToggle().Text = AppUtilities.Messages(1360)
                        Options_Dialog(SettingToggle(), New EventArgs())
                    Else
                        MsgBox(EnvironmentProbe.GetString(-354050191))
                    End If

                End If

            End If
        End If

        ' Restores the default cursor, which was set to WaitCursor on entry; this runs for every
        ' change, selected or not.
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Selects VocabularyItem, which RebuildGalleryItems removes and none of its layouts add back.
    ''' </summary>
    Private Sub SelectDefaultItem(ByVal sender As Object, ByVal e As EventArgs)
        Me.VocabularyItem.Selected = True
    End Sub

    ''' <summary>
    ''' Builds a command from a fixed head, 50 numbered pieces and a fixed tail, runs it through
    ''' AppUtilities.FillDataTable, and shows the resulting table in TopGrid with the other three
    ''' views hidden.
    ''' </summary>
    Private Sub LoadDataGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        '
        Dim txt_01 As String = EnvironmentProbe.GetString(-354050277)
        For _rowIndex = 1 To 50
            ' Single-digit numbers get the GetString prefix in front, while 12 is used unchanged.
            ' Each piece also embeds the following number, so iteration 7 uses 8 and iteration 50
            ' uses 51.
            Dim n As String = Trim(Str(_rowIndex))
            If n.Length = 1 Then n = EnvironmentProbe.GetString(-354053509) + n
            txt_01 += EnvironmentProbe.GetString(-354037834) + Trim(Str(_rowIndex + 1)) + EnvironmentProbe.GetString(-354053629) + n

        Next
        txt_01 += EnvironmentProbe.GetString(-354050358)

        ' Kept in AppUtilities.CommandText before the call, as every other command in this file
        ' is.
        AppUtilities.CommandText = txt_01
        Dim dt As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' Unbinding first matters, because a DataGridView raises InvalidOperationException on
        ' Rows.Clear while its DataSource is set.
        Me.TopGrid().DataSource = Nothing
        Me.TopGrid().Rows.Clear()
        Me.TopGrid().DataSource = dt

        ' Column 0's style may carry no font of its own, in which case the grid's default font is
        ' used. Or-ing in FontStyle.Bold keeps any italic or underline already present.
        Dim otyle As DataGridViewCellStyle = Me.TopGrid().Columns(0).DefaultCellStyle
        Dim cellFont As Font = otyle.Font
        If cellFont Is Nothing Then
            cellFont = Me.TopGrid().DefaultCellStyle.Font
        End If
        otyle.Font = New Font(cellFont, cellFont.Style Or FontStyle.Bold)
        With Me.TopGrid()
            .RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            .AlternatingRowsDefaultCellStyle.BackColor = Color.Lavender
        End With

        ' Column 0 is widened to 150 pixels and frozen at the end, so it stays in view when the
        ' right-aligned columns from index 1 onward scroll horizontally.
        TopGrid.Columns(0).Width = 150

        For n = 1 To Me.TopGrid().Columns.Count - 1
            Me.TopGrid().Columns(n).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next

        Me.RightView().Visible = False
        Me.BottomView().Visible = False
        Me.LeftView().Visible = False

        Me.TopGrid().Visible = True
        Me.TopGrid().Refresh()

        Me.GridMenuItem().Enabled = True

        Me.TopGrid.Columns(0).Frozen = True
    End Sub

    ''' <summary>
    ''' Shows SelectionDialog modally, with ApplyButton disabled when the scalar query gives 1.
    ''' After it closes, AppUtilities.LastErrorCode decides what happens. Values 1 and 2 set
    ''' ColumnCount to that value and LeftMargin to 2, then rerun Statistics.InitDesktop. Value 3
    ''' goes to ConfirmAndRecalculate, and any other value changes nothing.
    ''' </summary>
    Private Sub ShowSettingsDialog2(ByVal sender As Object, ByVal e As EventArgs) Handles SettingsItem.Click
        Dim frm As SelectionDialog = New SelectionDialog()
        frm.Text = EnvironmentProbe.GetString(-354050318)
        frm.HeadingLabel.Text = EnvironmentProbe.GetString(-354050422)
        frm.HeadingLabel.Visible = True

        frm.SubheadingLabel.Text = EnvironmentProbe.GetString(-354050379)
        frm.SubheadingLabel.Visible = True

        frm.DetailLabel.Text = EnvironmentProbe.GetString(-354050479)
        frm.DetailLabel.Visible = True

        frm.DismissButton.Text = EnvironmentProbe.GetString(-354050441)
        frm.ApplyButton.Text = EnvironmentProbe.GetString(-354033894)
        frm.ExtraButton.Text = EnvironmentProbe.GetString(-354050554)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354050537)
        ' TotalBytes is zeroed before the call and again after the check, so the tested value
        ' comes only from this query and the field is left at 0 for its next user.
        AppUtilities.TotalBytes = 0
        AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
        If AppUtilities.TotalBytes = 1 Then frm.ApplyButton.Enabled = False
        AppUtilities.TotalBytes = 0

        frm.DismissButton.Visible = True
        frm.ApplyButton.Visible = True
        frm.ExtraButton.Visible = True
        frm.HelpIcon.Visible = False
        frm.MarkerBox.Visible = False
        ' ShowDialog blocks until the dialog closes, so LastErrorCode below is read only after the
        ' user has finished with it.
        frm.ShowDialog(Me)

        If AppUtilities.LastErrorCode = 1 Then
            ' Explorer_Titolo is closed before the desktop is reinitialized in cases 1 and 2, and
            ' before the confirmation prompt in case 3.
            Explorer_Titolo.Close()
            AppUtilities.ColumnCount = 1
            AppUtilities.LeftMargin = 2
            Statistics.InitDesktop()
        ElseIf AppUtilities.LastErrorCode = 2 Then
            Explorer_Titolo.Close()
            AppUtilities.ColumnCount = 2
            AppUtilities.LeftMargin = 2
            Statistics.InitDesktop()
        ElseIf AppUtilities.LastErrorCode = 3 Then
            Explorer_Titolo.Close()
            ConfirmAndRecalculate()
        End If
    End Sub

    ''' <summary>
    ''' Asks a Yes/No question. Yes builds one summary row per data row and bulk-copies them with
    ''' the bu value. No only runs the conditional update and a different command.
    ''' </summary>
    Private Sub ConfirmAndRecalculate()
        '
        Dim dv As Boolean = True
        Dim risp As System.Windows.Forms.DialogResult = MessageBox.Show(EnvironmentProbe.GetString(-354050500), EnvironmentProbe.GetString(-354057766), MessageBoxButtons.YesNo)
        If risp = System.Windows.Forms.DialogResult.Yes Then dv = False
        If risp = System.Windows.Forms.DialogResult.No Then dv = True

        Dim bu As String
        If dv = False Then
            Dim dt_0 As DataTable
            Dim dt As DataTable

            ' dt is filled before RunConditionalUpdate and the command below run, so the rows
            ' summarized come from data read ahead of them.
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354057746)
            dt = AppUtilities.FillDataTable(AppUtilities.CommandText)

            bu = EnvironmentProbe.GetString(-354041784)
            AppUtilities.RunConditionalUpdate(bu)

            AppUtilities.CommandText = EnvironmentProbe.GetString(-354057941)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            dt_0 = New DataTable
            dt_0.Columns.Add(EnvironmentProbe.GetString(-354058110))
            dt_0.Columns.Add(EnvironmentProbe.GetString(-354058090))
            dt_0.Columns.Add(EnvironmentProbe.GetString(-354058085))

            ' The column count picks the layout. With more than 30 columns, column 53 is copied
            ' and columns 3 to 52 are averaged (50 values); otherwise column 23 is copied and
            ' columns 3 to 22 are averaged (20 values). dt must therefore have at least 54 columns
            ' in the first case and 24 to 30 in the second.
            Dim Ncols As Integer = dt.Columns.Count
            If Ncols > 30 Then
                Ncols = 53
            Else
                Ncols = 23
            End If
            Dim droppw2 As Boolean = True

            For _rowIndex = 0 To dt.Rows.Count - 1
                Dim dr_0 As DataRow = dt_0.NewRow
                ' Column 0 of each source row fills the first column of dt_0 and column Ncols the
                ' second.
                dr_0(EnvironmentProbe.GetString(-354058110)) = dt.Rows(_rowIndex)(0)
                dr_0(EnvironmentProbe.GetString(-354058090)) = dt.Rows(_rowIndex)(Ncols)
                Dim w As Single = 0
                If droppw2 = True Then
                    For _columnIndex = 3 To Ncols - 1
                        ' With Option Strict Off, each Object cell is converted to a number
                        ' implicitly; a DBNull or non-numeric cell throws at run time.
                        w += dt.Rows(_rowIndex)(_columnIndex)
                    Next
                    ' Example: 20 values in columns 3 to 22 summing to 90 give 90 / (23 - 3) =
                    ' 4.5.
                    w = w / (Ncols - 3)
                Else
                    For _columnIndex = 3 To Ncols - 1
                        w += dt.Rows(_rowIndex)(_columnIndex) ^ 2
                    Next
                End If
                dr_0(EnvironmentProbe.GetString(-354058085)) = w
                dt_0.Rows.Add(dr_0)
            Next

            bu = EnvironmentProbe.GetString(-354041784)
            ' dt_0 is passed together with the same bu value that RunConditionalUpdate received
            ' earlier.
            AppUtilities.BulkCopyValue(dt_0, bu)
            MsgBox(EnvironmentProbe.GetString(-354058072))
        Else
            ' The No path also calls RunConditionalUpdate with the same bu, but then runs a
            ' different command and copies nothing.
            bu = EnvironmentProbe.GetString(-354041784)
            AppUtilities.RunConditionalUpdate(bu)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354058052)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If
    End Sub

End Class
