Imports Gigasoft.ProEssentials.Enums
Imports Microsoft.VisualBasic.CompilerServices

Partial Friend Class ChartForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts both axes of the primary chart on fixed minimum/maximum scaling, then writes one of two
    ''' sets of limits depending on ActionMode; with any other ActionMode the scale control is still
    ''' switched to MinMax, but the manual limits keep whatever values they held before.
    ''' </summary>
    Private Sub ConfigureAxisScaling()
        PrimaryChart.PeGrid.Configure.ManualScaleControlX = ManualScaleControl.MinMax
        PrimaryChart.PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax
        Select Case ActionMode
            Case 1
                PrimaryChart.PeGrid.Configure.ManualMaxX = -1.2
                PrimaryChart.PeGrid.Configure.ManualMinX = 0.5
                PrimaryChart.PeGrid.Configure.ManualMaxY = 1.2
                PrimaryChart.PeGrid.Configure.ManualMinY = -0.2
            Case 2
                PrimaryChart.PeGrid.Configure.ManualMaxX = 1.2
                PrimaryChart.PeGrid.Configure.ManualMinX = -0.5
                PrimaryChart.PeGrid.Configure.ManualMaxY = -1.2
                PrimaryChart.PeGrid.Configure.ManualMinY = 0.2
        End Select
    End Sub

    ''' <summary>
    ''' Handles annotation moves on the primary chart. At level 3, when the format box shows one of
    ''' three specific texts, it returns with no effect. Otherwise it clears Labels(4), the shared
    ''' search text. With that text empty, the level-1 prefix test in OnTitleSearchChanged compares
    ''' an empty prefix and takes no action.
    ''' </summary>
    Private Sub CheckAnnotationMoved(ByVal sender As Object,
                    ByVal e As Gigasoft.ProEssentials.EventArg.GraphAnnotationMovedEventArgs) Handles PrimaryChart.PeGraphAnnotationMoved
        ' And/Or are not short-circuiting, so every lookup in this condition is evaluated even
        ' when LevelIndex is not 3.
        If AppUtilities.LevelIndex = 3 And (Me.FormatBox.Text = EnvironmentProbe.GetString(-354060803) Or Me.FormatBox.Text = ButtonCaptions(15)) Then
            Exit Sub                        'no annotation positions are recorded in the study map
        ElseIf AppUtilities.LevelIndex = 3 And Me.FormatBox.Text = AppUtilities.Messages(1309) Then
            Exit Sub
        End If
        '
        AppUtilities.Labels(4) = String.Empty
    End Sub

    ''' <summary>
    ''' Acts on the search text held in Labels(4). Level 5, or IsInitialized being False, ends it at
    ''' once; OnPointHotSpotClicked raises IsInitialized just around its call so that this handler
    ''' gets past the guard. Level 1 works only against the secondary chart title. Other levels
    ''' reload up to 20 labels and open the similarity dialog.
    ''' </summary>
    Private Sub OnTitleSearchChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        '
        'selects the graph item in the data grid
        '
        If AppUtilities.LevelIndex = 5 Or AppUtilities.IsInitialized = False Then Exit Sub   'deep study
        '
        If AppUtilities.LevelIndex = 1 Then
            ' Case-insensitive prefix test: Labels(4) is compared with the first Len(Labels(4))
            ' characters of the title. With "AB" against the title "abc", both sides are "AB", so
            ' nothing happens. With "XY", the test differs and the inner branch runs.
            If UCase(AppUtilities.Labels(4)) <> Microsoft.VisualBasic.Left(UCase(SecondaryChart.PeString.MainTitle), Microsoft.VisualBasic.Len(AppUtilities.Labels(4))) Then
                If AppUtilities.Labels(4) = String.Empty Then
                    AppUtilities.Labels(4) = UCase(SecondaryChart.PeString.MainTitle)
                Else
                    ' The analysis runs first; the grid row whose first cell equals the same
                    ' search text is then highlighted.
                    RunAnalysis(AppUtilities.Labels(4))
                    SelectMatchingRow()
                End If
            End If
            ' Level 1 finishes here on every path.
            Exit Sub
        End If
        '
        If AppUtilities.Labels(4) = String.Empty Then Exit Sub
        '
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354080973) & NextButton2.Text & EnvironmentProbe.GetString(-354081053) & PreviousButton.Text & EnvironmentProbe.GetString(-354081030)
        ' FileSizeBytes is zeroed and handed to CountRows. The value read afterwards is taken as
        ' the row count of the same command text that FillDataTable runs below.
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        '
        Dim ek As Int32 = 20
        '
        If AppUtilities.FileSizeBytes <= 20 Then ek = AppUtilities.FileSizeBytes
        '
        For _rowIndex = 1 To 50
            ' Empties slots 1 to 50 of _pointLabels (slot 0 is not touched), so labels from an
            ' earlier, longer result cannot survive past the new count.
            _pointLabels(_rowIndex) = String.Empty
        Next
        '
        Dim tmpor As Data.DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        '
        For _rowIndex = 1 To ek
            ' Fills slots 1..ek from the first column of rows 0..ek-1, calling a Strings function
            ' chosen by name at run time and casting its result to String. With 35 counted rows,
            ' ek is 20 and only 20 labels load. With 7 rows, slots 8 to 50 stay empty. This relies
            ' on FillDataTable returning at least as many rows as CountRows reported.
            _pointLabels(_rowIndex) = CStr(NewLateBinding.LateGet(Nothing, GetType(Microsoft.VisualBasic.Strings), EnvironmentProbe.GetString(-354037125), New Object() {tmpor.Rows(_rowIndex - 1).Item(0)}, Nothing, Nothing, Nothing))
        Next
        '
        AppUtilities.Labels(10) = AppUtilities.Labels(4)
        ' These shared labels are written before the modal dialog opens. Labels(8) is tested again
        ' after the dialog closes, so whatever value it holds then decides whether the new-entry
        ' dialog is shown.
        AppUtilities.Labels(8) = EnvironmentProbe.GetString(-354080545)
        AppUtilities.Labels(5) = NextButton2.Text
        AppUtilities.Labels(6) = PreviousButton.Text
        '
        My.Forms.SimilarityForm.Height = 250
        My.Forms.SimilarityForm.DetailsPanel.Height = 200
        My.Forms.SimilarityForm.ShowDialog()
        My.Forms.SimilarityForm.Close()
        My.Forms.SimilarityForm.Dispose()
        '
        If AppUtilities.Labels(8) = EnvironmentProbe.GetString(-354080532) Then
            ' After the new-entry dialog returns, Labels(8) gets another fixed value, which is
            ' cleared straight after.
            ShowNewEntryDialog()
            AppUtilities.Labels(8) = EnvironmentProbe.GetString(-354080525)
        End If
        ' Both labels are cleared on every path that reaches here, so nothing from this dialog
        ' round carries into the next handler.
        AppUtilities.Labels(10) = String.Empty
        AppUtilities.Labels(8) = String.Empty
    End Sub

    ''' <summary>
    ''' Stores a value in Labels(12), then shows a new ChartForm modally; the call returns only when
    ''' that form closes.
    ''' </summary>
    Private Sub ShowNewEntryDialog()
        AppUtilities.Labels(12) = EnvironmentProbe.GetString(-354086820)
        Dim newEntryForm As New ChartForm
        newEntryForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Handles the secondary chart's custom menu. MenuIndex picks the action, and SubmenuIndex
    ''' picks an item by its position in _pointLabels, so that array must line up with the menu
    ''' entries. Level 5 accepts only menu 0. Other levels accept menus 0 and 1, with level 1
    ''' handled on its own branch.
    ''' </summary>
    Private Sub OnCustomMenuItemClicked(ByVal sender As Object, ByVal e As Gigasoft.ProEssentials.EventArg.CustomMenuEventArgs) Handles SecondaryChart.PeCustomMenu
        '
        'menu for the selection of specific graph components
        '
        If AppUtilities.LevelIndex = 5 Then
            '
            'deep study
            '
            If e.MenuIndex <> 0 Then Exit Sub
            '
            AppUtilities.Labels(5) = _pointLabels(e.SubmenuIndex)
            ' The primary chart is hidden before publishing, which reloads chart data on a
            ' confirmed run.
            PrimaryChart.Visible = False
            ConfirmAndPublishRecords()
            Exit Sub
        End If
        '
        If e.MenuIndex > 1 Then Exit Sub
        '
        If AppUtilities.LevelIndex = 1 Then         'main map
            ' At level 1, menu 0 reads the label directly by submenu index, while menu 1 reads it
            ' at an offset taken from a row count.
            PrimaryChart.Visible = False
            If e.MenuIndex = 0 Then
                AppUtilities.Labels(8) = _pointLabels(e.SubmenuIndex)
                ConfirmAndRemoveEntry()
            Else                                            'lists the specific title
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354074486)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                ' The count of a separate query becomes PageOffset, and the label is read at
                ' PageOffset + SubmenuIndex - 1. For example, 4 counted rows and submenu 2 give
                ' slot 5, which must fall inside _pointLabels.
                PageOffset = AppUtilities.FileSizeBytes
                AppUtilities.Labels(8) = _pointLabels(PageOffset + e.SubmenuIndex - 1)
                ConfirmAndRemoveRecord()
            End If
            Exit Sub
        End If
        '
        If e.MenuIndex > 1 Then Exit Sub
        '
        If e.MenuIndex = 0 Then
            ' Menu 0 reloads _pointLabels with the same query and the same cap of 20 used by
            ' OnTitleSearchChanged, so the submenu index is resolved against fresh labels.
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354080973) & NextButton2.Text & EnvironmentProbe.GetString(-354081053) & PreviousButton.Text & EnvironmentProbe.GetString(-354081030)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            '
            Dim ek As Int32 = 20
            '
            If AppUtilities.FileSizeBytes <= 20 Then ek = AppUtilities.FileSizeBytes
            '
            For _rowIndex = 1 To 50
                _pointLabels(_rowIndex) = String.Empty
            Next
            '
            Dim tmpor As Data.DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            '
            For _rowIndex = 1 To ek
                _pointLabels(_rowIndex) = CStr(NewLateBinding.LateGet(Nothing, GetType(Microsoft.VisualBasic.Strings), EnvironmentProbe.GetString(-354037125), New Object() {tmpor.Rows(_rowIndex - 1).Item(0)}, Nothing, Nothing, Nothing))
            Next
            '
            'fewer than 3 cannot be analyzed
            If ek < 3 Then
                ' With fewer than 3 loaded rows, only a warning is shown. For example, 2 rows stop
                ' here while 3 rows go on to the selection; the cursor is reset in case a wait
                ' cursor is active.
                MsgBox(AppUtilities.Messages(344), MsgBoxStyle.Exclamation, EnvironmentProbe.GetString(-354033533))
                System.Windows.Forms.Cursor.Current = Cursors.Default
            Else
                AppUtilities.Labels(8) = _pointLabels(e.SubmenuIndex)
                ConfirmAndRemoveEntry()                           'statistic
            End If
        Else
            ' Menu 1 counts rows of the same query and refuses with a message at 20 or more. For
            ' example, 19 rows continue and 20 stop.
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354080973) & NextButton2.Text & EnvironmentProbe.GetString(-354081053) & PreviousButton.Text & EnvironmentProbe.GetString(-354081030)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            Dim ekx As Int32 = AppUtilities.FileSizeBytes
            If ekx >= 20 Then
                MsgBox(AppUtilities.Messages(528) & EnvironmentProbe.GetString(-354037057) & AppUtilities.Messages(430) & EnvironmentProbe.GetString(-354037057) & AppUtilities.Messages(827), MsgBoxStyle.Exclamation)
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Exit Sub
            End If
            ' labelOffset is not changed anywhere in this method, so rows map to slots 1 upward.
            Dim labelOffset As Int32 = 0
            '
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354080413)
            '
            Dim tmpor As Data.DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' Stops at slot 50; a 60-row result fills slots 1..50 and skips the rest. This branch
            ' does not empty the array first, so slots beyond the row count keep earlier labels.
            For _rowIndex = 1 To tmpor.Rows.Count
                If labelOffset + _rowIndex > 50 Then Exit For
                _pointLabels(labelOffset + _rowIndex) = CStr(NewLateBinding.LateGet(Nothing, GetType(Microsoft.VisualBasic.Strings), EnvironmentProbe.GetString(-354037125), New Object() {tmpor.Rows(_rowIndex - 1).Item(0)}, Nothing, Nothing, Nothing))
            Next
            '
            AppUtilities.Labels(8) = _pointLabels(e.SubmenuIndex)    'group selected from the specific title menu
            ConfirmAndRemoveRecord()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Publishes the item in Labels(5) under _selectedName after confirmation. It stops when
    ''' Labels(5) is empty, when Labels(4) equals one fixed text, or when the count for
    ''' _selectedName is under 4. On Yes it runs a fixed command sequence, rescales one column of a
    ''' loaded table, writes the table back, and reloads the chart.
    ''' </summary>
    Private Sub ConfirmAndPublishRecords()
        '
        'deep study
        '
        If AppUtilities.Labels(5) = String.Empty Then Exit Sub
        '
        If AppUtilities.Labels(4) = EnvironmentProbe.GetString(-354030486) Then
            MsgBox(AppUtilities.Messages(788), MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        '
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354086804) & _selectedName & EnvironmentProbe.GetString(-354086066)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        ' At least 4 rows are required: 3 stops with a warning, 4 proceeds.
        If AppUtilities.FileSizeBytes < 4 Then
            MsgBox(AppUtilities.Messages(788) & EnvironmentProbe.GetString(-354086126), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        '
        'overwrite the old project
        '
        Dim po As Int16
        ' The MsgBox result is kept in an Int16, and the comparison with MsgBoxResult.Yes works on
        ' the enum's numeric value.
        po = MsgBox(AppUtilities.Messages(1356) & EnvironmentProbe.GetString(-354032587) & AppUtilities.Messages(625) & EnvironmentProbe.GetString(-354032587) &
                    UCase(Trim(AppUtilities.Labels(5))) & EnvironmentProbe.GetString(-354086098) & LCase(AppUtilities.Messages(725)) & EnvironmentProbe.GetString(-354032587) &
                    UCase(_selectedName) & EnvironmentProbe.GetString(-354086093), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, EnvironmentProbe.GetString(-354033533))
        '
        If po = MsgBoxResult.Yes Then
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ' The commands run in a fixed order: two combining _selectedName with Labels(5), a
            ' conditional update, one using _selectedName alone, and a fixed one. Only after these
            ' does the normalization start.
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354086202) & _selectedName & EnvironmentProbe.GetString(-354086145) & AppUtilities.Labels(5) & EnvironmentProbe.GetString(-354029258)
            '
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354086248) & _selectedName & EnvironmentProbe.GetString(-354086312) & AppUtilities.Labels(5) & EnvironmentProbe.GetString(-354029258)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354086395))
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354086379) & _selectedName & EnvironmentProbe.GetString(-354029258)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            '
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354085482)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            '
            'values normalized on the new table
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354085564)
            AppUtilities.FileSizeBytes = 0
            ' ReadFirstLong fills FileSizeBytes, and that value becomes the divisor for every row
            ' below.
            AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            '
            Dim skp As Object = AppUtilities.FileSizeBytes
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354085625)
            Dim tmpor As Data.DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' The table is changed only in memory here; the database sees the new values only
            ' through the bulk copy below.
            For _rowIndex = 0 To tmpor.Rows.Count - 1
                tmpor.Rows(_rowIndex).Item(EnvironmentProbe.GetString(-354085664)) = tmpor.Rows(_rowIndex).Item(EnvironmentProbe.GetString(-354085642)) / skp
            Next
            ' One command runs before the bulk copy and one after it, followed by the same
            ' conditional update used earlier in this method.
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354085637)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.BulkCopyValue(tmpor, EnvironmentProbe.GetString(-354086395))
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354085729)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354086395))
            '
            If AppUtilities.IsPaused Then
                ' IsPaused decides which combo box is consulted. When its text equals a message
                ' plus a fixed suffix, LoadChartData3 runs; otherwise LoadChartData runs.
                If Me.UnitComboBox.Text = AppUtilities.Messages(595) & EnvironmentProbe.GetString(-354060868) Then
                    LoadChartData3()
                Else
                    LoadChartData()
                End If
            Else
                If Me.MeasureComboBox.Text = AppUtilities.Messages(595) & EnvironmentProbe.GetString(-354060868) Then
                    LoadChartData3()
                Else
                    LoadChartData()
                End If
            End If
            System.Windows.Forms.Cursor.Current = Cursors.Default
            ' A confirmed publish leaves LastErrorCode at 623; answering No leaves it unchanged.
            AppUtilities.LastErrorCode = 623
            '
        End If
    End Sub

    ''' <summary>
    ''' Returns immediately without reading its arguments.
    ''' </summary>
    Private Sub OnGraphAnnotationMoved(ByVal sender As Object, ByVal e As Gigasoft.ProEssentials.EventArg.GraphAnnotationMovedEventArgs)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Handles a click on a point of the secondary chart. Point indexes start at 0 and labels at 1,
    ''' so point 0 reads _pointLabels(1). IsInitialized is True only for the duration of the call
    ''' and is set False afterwards, whatever it was before.
    ''' </summary>
    Private Sub OnPointHotSpotClicked(ByVal sender As Object, ByVal e As Gigasoft.ProEssentials.EventArg.PointHotSpotEventArgs) Handles SecondaryChart.PePointHotSpot
        If AppUtilities.LevelIndex = 5 Then Exit Sub
        AppUtilities.Labels(4) = _pointLabels(e.PointIndex + 1)
        '
        AppUtilities.IsInitialized = True
        OnTitleSearchChanged(Me, New System.EventArgs)
        AppUtilities.IsInitialized = False
    End Sub

    ''' <summary>
    ''' Selects each grid row whose first-column value equals Labels(4), and moves the current cell
    ''' to it. _rowIndex is the same field the label loops use, so this overwrites it, and it counts
    ''' rows in step with the For Each.
    ''' </summary>
    Private Sub SelectMatchingRow()
        _rowIndex = 0
        For Each gridRow As Windows.Forms.DataGridViewRow In Me.ResultsGrid.Rows()
            Dim columnName = ResultsGrid.Columns(0).Name
            If gridRow.Cells(columnName).Value = AppUtilities.Labels(4) Then
                Me.ResultsGrid.Rows(_rowIndex).Selected = True
                Me.ResultsGrid.CurrentCell = Me.ResultsGrid.Rows(_rowIndex).Cells(0)
            End If
            _rowIndex = _rowIndex + 1
        Next
    End Sub

    ''' <summary>
    ''' Startup button. IsLocked is set True; if it is False again after the readiness check, which
    ''' runs only for levels other than 3, the handler ends. Level 3 shows the study options, builds
    ''' a table if missing, runs a fixed chain of updates and loads results. Other levels show the
    ''' startup screen and fill the grid. Level 2 then hides the charts and disables editing. The
    ''' caption is set last.
    ''' </summary>
    Private Sub OnStartupLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartupButton.Click
        AppUtilities.IsLocked = True
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354060443))
        '
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        '
        If AppUtilities.LevelIndex <> 3 Then ReportExporter2.CheckProjectReady()
        If AppUtilities.IsLocked = False Then
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Exit Sub
        End If
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        '
        If AppUtilities.LevelIndex = 3 Then
            My.Forms.StudyOptionsForm.ShowDialog()
            ' A ConnectFailureCode of 3 after the options dialog ends startup with the wait cursor
            ' still set.
            If AppUtilities.ConnectFailureCode = 3 Then Exit Sub
            ' The table is created only when TableExists reports it missing, so repeated startups
            ' skip this step.
            If AppUtilities.TableExists(EnvironmentProbe.GetString(-354068700)) = False Then
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354084896)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
            ' These updates run strictly in the listed order, after the table step.
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068243))
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354085017)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068355))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354041315))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354060321))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068098))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354062544))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068466))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068552))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068574))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068626))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354060942))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068621))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068448))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068766))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068724))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354061042))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068682))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068700))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068752))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068795))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068587))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068431))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068431))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068603))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354085177))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068656))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068779))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067519))
            MarginPanel.Visible = False
            AppUtilities.StateCounts(50) = 0
            '
            ReportExporter2.ShowResults()
            ' LastErrorCode stays 91 if LoadResultsView throws, and is reset to 0 once it returns.
            AppUtilities.LastErrorCode = 91
            '
            LoadResultsView()
            AppUtilities.LastErrorCode = 0
            AdjustLayout(Me, New System.EventArgs)
        Else
            ReportExporter2.ShowStartupScreen()
            LoadRecordsGrid()
        End If
        '
        If AppUtilities.LevelIndex = 2 Then
            SecondaryChart.Visible = False
            PrimaryChart.Visible = False
            MarginPanel.Visible = False
            StatusLabel.Visible = True
            TitleLabel.Visible = True
            '
            NextButton2.Text = String.Empty
            PreviousButton.Text = String.Empty
            NextButton2.Visible = True
            PreviousButton.Visible = True
            ClearButton.Enabled = False
            SaveButton.Enabled = False
            ApplyButton.Enabled = False
            CancelButton2.Enabled = False
            FormatBox.Enabled = False
        End If
        '
        System.Windows.Forms.Cursor.Current = Cursors.Default
        TitleSuffix = UCase(AppUtilities.DomainName)
        ' The caption combines several messages, the uppercased domain name kept in TitleSuffix,
        ' and Labels(3).
        Text = AppUtilities.Messages(1240) & EnvironmentProbe.GetString(-354041205) & UCase(AppUtilities.Messages(324)) & EnvironmentProbe.GetString(-354041185) & UCase(TitleSuffix) & EnvironmentProbe.GetString(-354041174) & UCase(AppUtilities.Messages(979)) & EnvironmentProbe.GetString(-354041185) & AppUtilities.Labels(3) & EnvironmentProbe.GetString(-354041183)
        '
    End Sub

    ''' <summary>
    ''' Fills ResultsGrid. A total is read into TotalBytes, and the rows of a list query chosen by
    ''' FileTypeCode are counted into _matchCount. When fewer rows match than the total, a summary
    ''' is shown; under 10 matches it also stops with code 855. The grid is then bound to that same
    ''' query, and its first entry is selected.
    ''' </summary>
    Private Sub LoadRecordsGrid()
        '
        'populate the first grid
        '
        Dim senu As String = UCase(AppUtilities.Messages(1552))            'dissimilarity
        Dim terz As String = UCase(AppUtilities.Messages(1553))            'second dimension
        HintToolTip.SetToolTip(Me.ExportButton, EnvironmentProbe.GetString(-354040896) & AppUtilities.Messages(1478))       'dimensions
        '
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354080762)
        AppUtilities.TotalBytes = 0
        AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
        '
        Dim ck As Int32 = AppUtilities.TotalBytes
        Dim it As Data.DataTable
        '
        Dim tou As String = String.Empty
        '
        Select Case AppUtilities.FileTypeCode
            ' FileTypeCode 1 selects one query fragment; every other value selects the other.
            Case 1
                tou = EnvironmentProbe.GetString(-354085165)
            Case Else
                tou = EnvironmentProbe.GetString(-354085146)
        End Select
        ' This CommandText is reused by the SqlDataAdapter below, so no step in between may
        ' overwrite it.
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354085143) & tou & EnvironmentProbe.GetString(-354085199)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        '
        _matchCount = AppUtilities.FileSizeBytes
        '
        If _matchCount < ck Then
            ' Reached only when fewer rows match than the total. For example, ck = 100 and 95
            ' matches report 5 excluded and continue, while 8 matches add a further line and stop.
            My.Forms.ProgressForm.Close()
            If _matchCount >= 10 Then
                MsgBox(AppUtilities.Messages(959) & EnvironmentProbe.GetString(-354044420) & UCase(AppUtilities.Messages(322)) & EnvironmentProbe.GetString(-354081327) _
                    & Str(AppUtilities.StateCodes(48)) & EnvironmentProbe.GetString(-354037057) & Microsoft.VisualBasic.Left(AppUtilities.Messages(630), Microsoft.VisualBasic.Len(AppUtilities.Messages(630)) - 1) & EnvironmentProbe.GetString(-354085260) & Str(ck) & EnvironmentProbe.GetString(-354028804) & AppUtilities.Messages(601) _
                    & EnvironmentProbe.GetString(-354037057) & AppUtilities.Messages(598) & EnvironmentProbe.GetString(-354085249) & Str(ck - _matchCount) _
                    & EnvironmentProbe.GetString(-354037057) & AppUtilities.Messages(597) & EnvironmentProbe.GetString(-354085260) & Str(_matchCount), MsgBoxStyle.Information, EnvironmentProbe.GetString(-354033533))
            Else
                MsgBox(AppUtilities.Messages(959) & EnvironmentProbe.GetString(-354044420) & UCase(AppUtilities.Messages(322)) & EnvironmentProbe.GetString(-354081327) _
                   & Str(AppUtilities.StateCodes(48)) & EnvironmentProbe.GetString(-354037057) & Microsoft.VisualBasic.Left(AppUtilities.Messages(630), Microsoft.VisualBasic.Len(AppUtilities.Messages(630)) - 1) & EnvironmentProbe.GetString(-354085260) & Str(ck) & EnvironmentProbe.GetString(-354028804) & AppUtilities.Messages(601) _
                   & EnvironmentProbe.GetString(-354037057) & AppUtilities.Messages(598) & EnvironmentProbe.GetString(-354085249) & Str(ck - _matchCount) _
                   & EnvironmentProbe.GetString(-354037057) & AppUtilities.Messages(597) & EnvironmentProbe.GetString(-354085260) & Str(_matchCount) & EnvironmentProbe.GetString(-354037057) & UCase(AppUtilities.Messages(640)), MsgBoxStyle.Information, EnvironmentProbe.GetString(-354033533))
                AppUtilities.LastErrorCode = 855
                Exit Sub
            End If
        End If
        '
        ResultsGrid.DataSource = Nothing
        ResultsGrid.Rows.Clear()
        Try
            ' SqlDataAdapter.Fill opens the shared connection if it is closed and restores its
            ' state afterwards. An SqlException is shown and ends loading.
            Dim da As New SqlClient.SqlDataAdapter(AppUtilities.CommandText, AppUtilities.Connection)
            it = New Data.DataTable
            da.Fill(it)
            ' After binding, column 0 is renamed to include the row count. Str puts a leading
            ' space before positive numbers, so 95 rows insert " 95".
            ResultsGrid.DataSource = it
            '
            it.Columns(0).ColumnName = EnvironmentProbe.GetString(-354064348) & Str(it.Rows.Count) & EnvironmentProbe.GetString(-354033111)       'visible cases
            '
        Catch sqlError As SqlClient.SqlException
            MessageBox.Show(sqlError.Message)
            Exit Sub
        End Try
        '
        'select the first entry
        AppUtilities.Labels(12) = ResultsGrid.Rows(0).Cells(0).Value.ToString
        ' Labels(12) takes the first row's first cell, which needs at least one row in the grid.
        Dim firstEntry As String = AppUtilities.Labels(12)
        If AppUtilities.LevelIndex = 1 Then
            ' Level 1 analyses that first entry at once. Other levels instead run a fixed update
            ' and command, then maximize the form.
            RunAnalysis(firstEntry)
        Else
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354069531))
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354085375)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            WindowState = FormWindowState.Maximized
        End If
        ' Column widths are 75% and 20% of the grid width; a 400-pixel grid gives 300 and 80. The
        ' grid must have at least two columns.
        ResultsGrid.Columns(0).Width = ResultsGrid.Width * 75 / 100
        ResultsGrid.Columns(1).Width = ResultsGrid.Width * 20 / 100
        ResultsGrid.Columns(0).ReadOnly = True
        ResultsGrid.Columns(1).ReadOnly = True
        ResultsGrid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ResultsGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ResultsGrid.Cursor = Cursors.Hand
    End Sub

End Class
