' Two routines build a bubble chart from a database query. GenerateChart and LoadSelectedChart
' read two column numbers from ZAxisCombo and LegendCombo and check them against
' AppUtilities.ZoomLevel. They then fill the shared AppUtilities arrays, 1-based from the row
' data, and open a modal BubbleChartForm. When that dialog closes, they shrink the arrays back to
' one slot and reset ProcessedCount, the templates and LastErrorCode, so the setup must come
' before ShowDialog and the cleanup after it. OnCustomMenuClick routes chart menu picks by menu
' index, submenu index and YAxisCombo's text, often passing the choice onward through
' LastErrorCode.
Partial Friend NotInheritable Class MainForm9
    Inherits System.Windows.Forms.Form

    Sub GenerateChart()

        Dim startColumn, endColumn, nextColumn As Int16, pointsTable As DataTable, rowCount As Integer, modeFlag As Int16, maxTable As DataTable

        ' Fewer than three columns in ZoomLevel means no valid pair can be chosen, so the routine
        ' stops with a message.
        If AppUtilities.ZoomLevel < 3 Then MsgBox(EnvironmentProbe.GetString("clsSZxr").ToString) : Exit Sub
        ' The first column must be strictly below the second. Equal values such as 2 and 2 are
        ' rejected too.
        If Val(Trim(ZAxisCombo.Text)) >= Val(Trim(LegendCombo.Text)) Then MsgBox(EnvironmentProbe.GetString("clsSZPD").ToString) : Exit Sub
        ' The second column cannot equal ZoomLevel, because nextColumn is one more and would then
        ' fall outside the 1..ZoomLevel range checked below. The text is compared with the number,
        ' and the message shows the limit.
        If LegendCombo.Text = AppUtilities.ZoomLevel Then MsgBox(EnvironmentProbe.GetString("clsSZK0").ToString & Str(AppUtilities.ZoomLevel)) : Exit Sub
        UpperLimit = AppUtilities.ZoomLevel
        ' On an out-of-range entry, focus returns to the offending combo and file number 2 is
        ' closed before exiting.
        If Val(Trim(ZAxisCombo.Text)) < 1 Or Val(Trim(ZAxisCombo.Text)) > UpperLimit Then MsgBox(AppUtilities.Messages(835).ToString) : ZAxisCombo.Focus() : FileClose(2) : Exit Sub
        If Val(Trim(LegendCombo.Text)) < 1 Or Val(Trim(LegendCombo.Text)) > UpperLimit Then MsgBox(AppUtilities.Messages(919).ToString) : LegendCombo.Focus() : FileClose(2) : Exit Sub
        ' For example, ZAxisCombo 2 and LegendCombo 4 give columns 2, 4 and 5. These are spliced
        ' into the query text, and IsLocked picks a different set of surrounding fragments.
        startColumn = Val(Trim(ZAxisCombo.Text))
        endColumn = Val(Trim(LegendCombo.Text))
        nextColumn = 1 + Val(Trim(LegendCombo.Text))
        If AppUtilities.IsLocked = True Then AppUtilities.CommandText = EnvironmentProbe.GetString("clsSZJL") & Trim(Str(startColumn)) & EnvironmentProbe.GetString("sz700") & Trim(Str(endColumn)) & EnvironmentProbe.GetString("sz700") & Trim(Str(nextColumn)) & EnvironmentProbe.GetString("clsSZJX") Else AppUtilities.CommandText = EnvironmentProbe.GetString("clsSZqP") & Trim(Str(startColumn)) & EnvironmentProbe.GetString("sz40") & Trim(Str(endColumn)) & EnvironmentProbe.GetString("sz40") & Trim(Str(nextColumn)) & EnvironmentProbe.GetString("clsSZqQ")
        pointsTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' CategoryNames is sized to the row count here but not filled by this routine.
        ReDim AppUtilities.CategoryNames(0 To pointsTable.Rows.Count - 1)
        rowCount = pointsTable.Rows.Count
        ' Slots 0..rowCount let the loop use indices 1..rowCount, leaving slot 0 unused.
        ' MaximumValues is filled 0-based later, so it needs only rowCount slots.
        ReDim AppUtilities.MeanValues(0 To rowCount) : ReDim AppUtilities.DeviationValues(0 To rowCount) : ReDim AppUtilities.ReportHeaders(0 To rowCount) : ReDim AppUtilities.MinimumValues(0 To rowCount)
        ReDim AppUtilities.MaximumValues(0 To rowCount - 1)
        ' Array index i reads DataTable row i-1. Column 0 becomes the label, and columns 1 to 3
        ' become the three plotted values.
        For _rowIndex = 1 To pointsTable.Rows.Count
            AppUtilities.MeanValues(_rowIndex) = pointsTable.Rows(_rowIndex - 1).Item(1)
            AppUtilities.DeviationValues(_rowIndex) = pointsTable.Rows(_rowIndex - 1).Item(2)
            AppUtilities.MinimumValues(_rowIndex) = pointsTable.Rows(_rowIndex - 1).Item(3)
            AppUtilities.ReportHeaders(_rowIndex) = pointsTable.Rows(_rowIndex - 1).Item(0)
            ' Exact zeros become 0.001, so no plotted value passed to the chart is zero.
            If AppUtilities.MeanValues(_rowIndex) = 0 Then AppUtilities.MeanValues(_rowIndex) = 0.001
            If AppUtilities.DeviationValues(_rowIndex) = 0 Then AppUtilities.DeviationValues(_rowIndex) = 0.001
            If AppUtilities.MinimumValues(_rowIndex) = 0 Then AppUtilities.MinimumValues(_rowIndex) = 0.001
        Next
        ' After the loop, _rowIndex is one past its last value: 12 rows leave 13, giving
        ' PointCount 12. With no rows, the loop never runs and PointCount is 0.
        If AppUtilities.IsReadOnly = False Then PointCount = _rowIndex - 1
        modeFlag = 1 : PointCount = _rowIndex - 1
        ' Above 150 points this only warns and carries on, whereas LoadSelectedChart aborts above
        ' 50.
        If PointCount > 150 Then MsgBox(AppUtilities.Messages(1745).ToString & EnvironmentProbe.GetString("clsSZqR") & Str(PointCount) & EnvironmentProbe.GetString("clsSZqS"))

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString("Points"))
        ' Which command runs first depends on whether the named table exists. RunConditionalUpdate
        ' brackets this step before and after.
        If AppUtilities.TableExists(EnvironmentProbe.GetString("clsSZKN")) = True Then
            AppUtilities.CommandText = EnvironmentProbe.GetString("clsSZqT")
        Else
            AppUtilities.CommandText = EnvironmentProbe.GetString("clsSZqU")
        End If
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.GetString("clsSZqV")
        maxTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        ' MaximumValues has rowCount slots, so this query must return no more rows than
        ' pointsTable did.
        For _rowIndex = 0 To maxTable.Rows.Count - 1
            AppUtilities.MaximumValues(_rowIndex) = maxTable.Rows(_rowIndex).Item(1)
        Next
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString("Points"))
        AppUtilities.TopMargin = AppUtilities.TopMargin
        ' A TopMargin of 13 selects a template without Labels(11). Otherwise Labels(11) is
        ' appended.
        If AppUtilities.TopMargin = 13 Then AppUtilities.ExportTemplate = AppUtilities.Messages(1151) & EnvironmentProbe.GetString("clsSZqW") Else AppUtilities.ExportTemplate = AppUtilities.Messages(1151) & EnvironmentProbe.GetString("clsSZ6p") & AppUtilities.Labels(11)
        ' Str gives positive numbers a leading space, so each column number is preceded by a space
        ' in ImportTemplate.
        AppUtilities.ImportTemplate = EnvironmentProbe.GetString("clsSZYd") & Str(startColumn) & EnvironmentProbe.GetString("clsSZKC") & Str(endColumn) & EnvironmentProbe.GetString("clsSZ5k") & Str(nextColumn)
        AppUtilities.Labels(20) = EnvironmentProbe.GetString("clsSZqX")
        AppUtilities.ProcessedCount = 1
        ' This path sets IsTemplateLoaded to True before the chart form opens, while
        ' LoadSelectedChart sets it to False.
        AppUtilities.IsTemplateLoaded = True
        AppUtilities.Labels(60) = EnvironmentProbe.GetString("clsSZqY")
        SurfaceChart.Visible = True : SurfaceChart.Refresh()
        Dim chartForm As New BubbleChartForm
        ' ShowDialog blocks until the chart form closes, so the shared arrays stay intact while
        ' the form is open and are reset only afterwards.
        chartForm.ShowDialog()
        SurfaceChart.Visible = True
        SurfaceChart.Refresh()
        ' Arrays are shrunk to a single slot rather than set to Nothing, so later readers still
        ' find an array.
        ReDim AppUtilities.ReportHeaders(0 To 0) : ReDim AppUtilities.MeanValues(0 To 0) : ReDim AppUtilities.DeviationValues(0 To 0) : ReDim AppUtilities.MinimumValues(0 To 0) : ReDim AppUtilities.MaximumValues(0 To 0) : ReDim AppUtilities.CategoryNames(0 To 0)
        AppUtilities.ProcessedCount = 0 : AppUtilities.ExportTemplate = Nothing : AppUtilities.ImportTemplate = Nothing : AppUtilities.LastErrorCode = False : AppUtilities.Labels(20) = ""

    End Sub

    ''' <summary>
    ''' Uses the same two combos as GenerateChart but reads three data columns from one query. It
    ''' exits silently when the first column is not below the second.
    ''' </summary>
    Sub LoadSelectedChart()

        UpperLimit = AppUtilities.ZoomLevel
        If Val(Trim(ZAxisCombo.Text)) >= Val(Trim(LegendCombo.Text)) Then Exit Sub
        ' A second column equal to ZoomLevel jumps to the label at the end and skips everything
        ' without a message.
        If LegendCombo.Text = AppUtilities.ZoomLevel Then GoTo 111
        If Val(Trim(ZAxisCombo.Text)) < 1 Or Val(Trim(ZAxisCombo.Text)) > UpperLimit Then MsgBox(AppUtilities.Messages(835).ToString) : ZAxisCombo.Focus() : FileClose(2) : Exit Sub

        If Val(Trim(LegendCombo.Text)) < 1 Or Val(Trim(LegendCombo.Text)) > UpperLimit Then MsgBox(AppUtilities.Messages(919).ToString) : LegendCombo.Focus() : FileClose(2) : Exit Sub

        Dim xColumn, yColumn, zColumn As Int16, scoresTable As DataTable, rowCount As Integer, nodesTable As DataTable, hasSavedTable As Int16
        Dim paletteName As String

        hasSavedTable = 0
        ' The table check, IsLocked and whether YAxisCombo shows Messages(1149) together choose
        ' one of six queries.
        If AppUtilities.TableExists("_(_HHS") = True Then hasSavedTable = 1
        If AppUtilities.IsLocked = True Then
            If hasSavedTable <> 1 Then
                If YAxisCombo.Text = AppUtilities.Messages(1149) Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString("bzdvgmVA")
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetString("bzdvgcTC")
                End If
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetString("clsSZqG")
            End If
        Else
            If hasSavedTable <> 1 Then
                If YAxisCombo.Text = AppUtilities.Messages(1149) Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString("clsSZdB")
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetString("clsSZdC")
                End If
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetString("clsSZqH")
            End If
        End If

        scoresTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' Fewer than two rows stop the routine before any shared array is touched.
        If scoresTable.Rows.Count < 2 Then MsgBox(EnvironmentProbe.GetString("clsSZqI").ToString) : Exit Sub
        rowCount = scoresTable.Rows.Count
        ReDim AppUtilities.MeanValues(0 To rowCount) : ReDim AppUtilities.DeviationValues(0 To rowCount) : ReDim AppUtilities.ReportHeaders(0 To rowCount) : ReDim AppUtilities.MinimumValues(0 To rowCount)
        ReDim AppUtilities.MaximumValues(0 To rowCount - 1)
        ReDim AppUtilities.CategoryNames(0 To 0)
        ' Each offset is one higher because column 0 holds the row label. ZAxisCombo 1 and
        ' LegendCombo 3 read columns 2, 4 and 5.
        xColumn = 1 + Val(Trim(ZAxisCombo.Text))
        yColumn = 1 + Val(Trim(LegendCombo.Text))
        zColumn = 2 + Val(Trim(LegendCombo.Text))
        For _rowIndex = 1 To scoresTable.Rows.Count

            AppUtilities.MeanValues(_rowIndex) = scoresTable.Rows(_rowIndex - 1).Item(xColumn)
            AppUtilities.DeviationValues(_rowIndex) = scoresTable.Rows(_rowIndex - 1).Item(yColumn)
            AppUtilities.MinimumValues(_rowIndex) = scoresTable.Rows(_rowIndex - 1).Item(zColumn)
            AppUtilities.ReportHeaders(_rowIndex) = scoresTable.Rows(_rowIndex - 1).Item(0)
            If AppUtilities.MeanValues(_rowIndex) = 0 Then AppUtilities.MeanValues(_rowIndex) = 0.001
            If AppUtilities.DeviationValues(_rowIndex) = 0 Then AppUtilities.DeviationValues(_rowIndex) = 0.001
            If AppUtilities.MinimumValues(_rowIndex) = 0 Then AppUtilities.MinimumValues(_rowIndex) = 0.001
        Next
        PointCount = _rowIndex - 1
        ' Above 50 points the routine aborts after the arrays are already filled. They keep that
        ' data, and ProcessedCount is not reset.
        If PointCount > 50 Then MsgBox(AppUtilities.Messages(1745).ToString & EnvironmentProbe.GetString("clsSZqR") & Str(PointCount) & EnvironmentProbe.GetString("clsSZqS")) : FileClose(2) : Exit Sub


        ' TopMargin and the table check pick the second query, which fills MaximumValues.
        If AppUtilities.TopMargin = 13 Then
            If hasSavedTable = 1 Then
                AppUtilities.CommandText = EnvironmentProbe.GetString("clsSZqK")
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetString("clsSZqJ")
            End If

        Else
            paletteName = Trim(PaletteCombo.Text)
            If hasSavedTable = 1 Then
                AppUtilities.CommandText = EnvironmentProbe.GetString("clsSZxm")
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetString("clsSZ9g")
            End If
        End If
        nodesTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' At least three rows are required. Column 2 fills MaximumValues 0-based, so this query
        ' must return no more than rowCount rows.
        If nodesTable.Rows.Count < 3 Then MsgBox(EnvironmentProbe.GetString("clsSZ6c").ToString) : Exit Sub
        For _rowIndex = 0 To nodesTable.Rows.Count - 1
            AppUtilities.MaximumValues(_rowIndex) = nodesTable.Rows(_rowIndex).Item(2)
        Next
        If AppUtilities.TopMargin = 13 Then
            AppUtilities.ExportTemplate = AppUtilities.Messages(1151) & EnvironmentProbe.GetString("clsSZkq")
        Else
            AppUtilities.ExportTemplate = AppUtilities.Messages(1151) & EnvironmentProbe.GetString("clsSZPn") & AppUtilities.Labels(11)
        End If
        ' One is subtracted to report the column numbers as the user entered them, undoing the
        ' label offset.
        AppUtilities.ImportTemplate = EnvironmentProbe.GetString("clsSZYd") & Str(xColumn - 1) & EnvironmentProbe.GetString("clsSZKC") & Str(yColumn - 1) & EnvironmentProbe.GetString("clsSZ5k") & Str(zColumn - 1)
        AppUtilities.ProcessedCount = 1
        ' IsTemplateLoaded is False here, which tells this path apart from GenerateChart for
        ' anything reading it while the chart form is open.
        AppUtilities.IsTemplateLoaded = False
        Dim chartForm As New BubbleChartForm
        chartForm.ShowDialog()
        ReDim AppUtilities.ReportHeaders(0 To 0) : ReDim AppUtilities.MeanValues(0 To 0) : ReDim AppUtilities.DeviationValues(0 To 0) : ReDim AppUtilities.MinimumValues(0 To 0) : ReDim AppUtilities.MaximumValues(0 To 0)
        AppUtilities.ProcessedCount = 0 : AppUtilities.ExportTemplate = Nothing : AppUtilities.ImportTemplate = Nothing : AppUtilities.LastErrorCode = False : ReDim AppUtilities.CategoryNames(0 To 0)

111:

    End Sub

    Private Sub OnCustomMenuClick(ByVal sender As Object, ByVal e As Gigasoft.ProEssentials.EventArg.CustomMenuEventArgs) Handles SurfaceChart.PeCustomMenu

        ' With YAxisCombo showing Messages(672), menu 3 sets Labels(62) only for the duration of
        ' UpdateChart, then clears it.
        If YAxisCombo.Text = AppUtilities.Messages(672) Then If e.MenuIndex = 3 Then AppUtilities.Labels(62) = EnvironmentProbe.GetString("Mcl") : UpdateChart() : AppUtilities.Labels(62) = "" : Exit Sub

        ' IsChecked is reset on every click, before any menu is dispatched.
        AppUtilities.IsChecked = False
        If YAxisCombo.Text = AppUtilities.Messages(672) Then
            If e.MenuIndex = 1 Then
                ' Submenu 1 turns IsChecked on, and any other submenu turns it off. Both then
                ' redraw.
                If e.SubmenuIndex = 1 Then AppUtilities.IsChecked = True : UpdateChart() Else AppUtilities.IsChecked = False : UpdateChart()
                Exit Sub
            End If
        End If
        If YAxisCombo.Text = AppUtilities.Messages(672) Then
            If e.MenuIndex = 2 Then
                ' Only submenu 1 regenerates the chart. Other submenus of menu 2 do nothing.
                If e.SubmenuIndex = 1 Then GenerateChart()
                Exit Sub
            End If
        End If
        ' The first character of YAxisCombo decides which menu layout is in use.
        If Strings.Left(YAxisCombo.Text, 1) <> EnvironmentProbe.GetString("clsSZ5E") Then
            If e.MenuIndex = 0 Then If e.SubmenuIndex = 1 Then RunMainFlow() Else Exit Sub
            ' LastErrorCode carries the display mode into ShowChart: 75 for submenu 1, otherwise
            ' False (0). OnDisplayModeMenu uses the same two values.
            If e.MenuIndex = 1 Then If e.SubmenuIndex = 1 Then AppUtilities.LastErrorCode = 75 : ShowChart() Else AppUtilities.LastErrorCode = False : ShowChart() : Exit Sub
            ' Here LastErrorCode holds 1 or 2 for the submenu pick, and the next line calls
            ' ShowChart with it.
            If e.MenuIndex = 2 Then If e.SubmenuIndex = 1 Then AppUtilities.LastErrorCode = 1 Else AppUtilities.LastErrorCode = 2
            If e.MenuIndex = 2 Then ShowChart()
        Else
            If e.MenuIndex = 0 Then
                If e.SubmenuIndex = 1 Then
                    If YAxisCombo.Text = AppUtilities.Messages(667) Then
                        ' EndIndex is set before the input dialog opens.
                        AppUtilities.EndIndex = 3
                        My.Forms.InputDialog.Text = AppUtilities.Messages(1101)
                        My.Forms.InputDialog.Label1.Visible = False
                        My.Forms.InputDialog.Label2.Text = AppUtilities.Messages(1494)
                        My.Forms.InputDialog.Label2.Visible = True
                        My.Forms.InputDialog.Text2.Visible = False
                        My.Forms.InputDialog.Label3.Text = AppUtilities.Messages(672)
                        ' Text3 gets Messages(1160) without its last character.
                        My.Forms.InputDialog.Text3.Text = Strings.Left(AppUtilities.Messages(1160), Len(AppUtilities.Messages(1160)) - 1)
                        My.Forms.InputDialog.Text1.Text = AppUtilities.Messages(1255)
                        My.Forms.InputDialog.Label3.Visible = True : My.Forms.InputDialog.Text3.Visible = True : My.Forms.InputDialog.Text1.Visible = True : My.Forms.InputDialog.Label5.Visible = True : My.Forms.InputDialog.Label4.Visible = False : My.Forms.InputDialog.Label5.Visible = False

                        My.Forms.InputDialog.ShowDialog()
                        ' After the modal dialog, LastErrorCode decides the next step: 3 exits, 1
                        ' opens the options dialog and 2 runs the main flow. Any other value does
                        ' nothing.
                        If AppUtilities.LastErrorCode = 3 Then
                            My.Forms.InputDialog.Close()
                            Exit Sub
                        End If
                        My.Forms.InputDialog.Close()
                        If AppUtilities.LastErrorCode = 1 Then AppUtilities.IsOptionApplied = False : ShowOptionsDialog()
                        If AppUtilities.LastErrorCode = 2 Then RunMainFlow()
                    Else
                        AppUtilities.IsOptionApplied = False : ShowOptionsDialog()
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Only menu 0 acts: submenu 1 shows the chart with mode 0, and any other submenu shows it with
    ''' mode 75.
    ''' </summary>
    Private Sub OnDisplayModeMenu(ByVal sender As Object, ByVal e As Gigasoft.ProEssentials.EventArg.CustomMenuEventArgs)

        If e.MenuIndex = 0 Then
            If e.SubmenuIndex = 1 Then
                AppUtilities.LastErrorCode = 0 : ShowChart()
            Else
                AppUtilities.LastErrorCode = 75 : ShowChart()
            End If
        End If

    End Sub

    Private Sub ShowOptionsDialog()
        ' IsOptionApplied is cleared before the options dialog opens, so the flag reflects only
        ' what this dialog run sets.
        AppUtilities.IsOptionApplied = False
        My.Forms.OptionsDialog.ShowDialog()
        ' EndIndex is set after the modal options dialog returns, so ShowChart sees 3 whatever
        ' the dialog left.
        AppUtilities.EndIndex = 3
        ShowChart()
    End Sub

End Class
