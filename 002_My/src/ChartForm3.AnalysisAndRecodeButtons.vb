Partial Friend NotInheritable Class ChartForm3
    Inherits Form

    ''' <summary>
    ''' Handles BrowseButton.Click and does nothing unless AppUtilities.IsTrialMode is True. When
    ''' LevelIndex is 3, it dispatches on the UnitComboBox text. Otherwise it either loads one of
    ''' two chart data sets or runs the full recode-and-analysis pipeline. That pipeline builds
    ''' working tables, runs StatisticsReport.RunAnalysis, shows the result form modally and then
    ''' clears the working tables.
    ''' </summary>
    Private Sub OnActionButtonClick(sender As Object, e As EventArgs) Handles BrowseButton.Click

        ' Precondition for the whole handler. Several branches below set IsTrialMode back to True
        ' after they finish, so the next click passes this check again.
        If AppUtilities.IsTrialMode = False Then Exit Sub

        ' Level 3 path: each branch either sets a view or action mode and redraws, or prepares a
        ' table and loads a chart or report. Unmatched text falls through to the polar plot.
        If AppUtilities.LevelIndex = 3 Then

            Dim tableName As String
            Dim selection As String

            Cursor.Current = Cursors.WaitCursor

            ' The first and the Messages(1309) comparisons use the raw message text. The other
            ' comparisons use upper-cased text, so for those the combo box must hold the
            ' upper-case form to match.
            selection = UnitComboBox.Text

            If selection = AppUtilities.Messages(363) Then
                ' _viewMode is assigned before each build call. Value 1 pairs with BuildPolarPlot,
                ' while 2 and 3 both go through ResetAndBuildChart.
                _viewMode = 1 : BuildPolarPlot()

            ElseIf selection = UCase(SortBox.Text) Then
                _viewMode = 2 : ResetAndBuildChart()

            ElseIf selection = UCase(AppUtilities.Messages(322)) Then
                _viewMode = 3 : ResetAndBuildChart()

            ElseIf selection = UCase(AppUtilities.Messages(796)) Then
                ' ActionMode, not _viewMode, distinguishes these two PlotData branches: 1 for this
                ' caption and 2 for the next.
                ActionMode = 1 : PlotData()

            ElseIf selection = UCase(AppUtilities.Messages(890)) Then
                ActionMode = 2 : PlotData()

            ElseIf selection = UCase(EnvironmentProbe.GetString(-354060803)) Then
                ' The next three branches run the same RunConditionalUpdate on the same table
                ' name. They differ only in the BoxedFlag value and in whether LoadChart2 or
                ' ExportReport5 follows.
                tableName = EnvironmentProbe.GetString(-354060321)
                AppUtilities.RunConditionalUpdate(tableName)
                AppUtilities.BoxedFlag = True
                LoadChart2()

            ElseIf selection = UCase(EnvironmentProbe.GetString(-354060913)) Then
                tableName = EnvironmentProbe.GetString(-354060321)
                AppUtilities.RunConditionalUpdate(tableName)
                AppUtilities.BoxedFlag = True
                ExportReport5()

            ElseIf selection = ButtonCaptions(15) Then

                tableName = EnvironmentProbe.GetString(-354060321)
                AppUtilities.RunConditionalUpdate(tableName)
                ' This is the one variant that clears BoxedFlag before LoadChart2, whereas the
                ' caption branch above sets it to True.
                AppUtilities.BoxedFlag = False
                LoadChart2()

            ElseIf selection = AppUtilities.Messages(1309) Then
                ' The enclosing branch already requires LevelIndex 3, so this test always passes
                ' here.
                If AppUtilities.LevelIndex = 3 Then

                    tableName = EnvironmentProbe.GetString(-354041672)
                    AppUtilities.RunConditionalUpdate(tableName)

                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354080762)
                    ' FileSizeBytes is zeroed before ExecuteScalarInt writes the count into it, so
                    ' a value left from an earlier command cannot reach the threshold test.
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

                    ' Check
                    If AppUtilities.FileSizeBytes < 50 Then
                        ' Fewer than 50 counted rows stops the run with a message quoting the
                        ' count. For example, 49 stops and 50 continues. Exiting here skips the
                        ' MarginPanel and cursor lines at the end of the branch.
                        MsgBox(EnvironmentProbe.GetString(-354060399) & Str(AppUtilities.FileSizeBytes) & EnvironmentProbe.GetString(-354060458), MsgBoxStyle.OkOnly) : Exit Sub
                    End If

                    Cursor.Current = Cursors.WaitCursor

                    tableName = EnvironmentProbe.GetString(-354060443)
                    ' The dictionary is built only when its table is absent, so later clicks reuse
                    ' the existing table.
                    If AppUtilities.TableExists(tableName) = False Then Statistics.BuildDictionary()

                    LoadChartData4()

                    Cursor.Current = Cursors.Default

                End If

            Else : _viewMode = 1 : BuildPolarPlot()

            End If

            ' MarginPanel is shown after every level 3 branch that did not exit early, including
            ' the fallback polar plot.
            MarginPanel.Visible = True
            Cursor.Current = Cursors.Default

        Else

            ' Non-level-3 path: two fixed captions, formed from Messages(595) plus a suffix, load
            ' chart data directly. Any other caption runs the analysis pipeline below.
            If AppUtilities.IsTrialMode = False Then Exit Sub

            If UnitComboBox.Text = AppUtilities.Messages(595) & EnvironmentProbe.GetString(-354060896) Then
                LoadChartData()
                DataGrid.Visible = False
                MarginPanel.Visible = True

            ElseIf UnitComboBox.Text = AppUtilities.Messages(595) & EnvironmentProbe.GetString(-354060868) Then
                LoadChartData3()
                DataGrid.Visible = False
                MarginPanel.Visible = True

            Else

                ' Locals for the analysis pipeline. The matrix, labels, count and weights are
                ' handed to RunAnalysis without being filled first.
                Dim sameMatrix, isLocal As Boolean, valuesTable As DataTable

                Dim codesTable As DataTable, resultForm As MainForm9, optionsForm As MainForm11

                Dim matrix(,) As Single, itemLabels() As String, itemCount As Integer

                Dim sourceTable As DataTable, choiceDialog As ChoiceDialog4

                Dim dendrogramDialog As DendrogramForm

                Dim labelsTable As DataTable, frequencyTable As DataTable

                ' Inits
                ' -------------------------------------------------
                Dim otherResultForm As MainForm9, valueCount As Integer, weights(0) As Single

                ' This is the same title string later passed as RunAnalysis's title argument in
                ' both the local and non-local paths.
                AppUtilities.ApplicationTitle = EnvironmentProbe.GetString(-354135036)
                Dim keepResults As Boolean = False

                Dim cancelled As Boolean = False, headerText As String = String.Empty, answer As Int16, savedLabel As String

                ' Reading Columns(0) requires the grid to have at least one column. With none, the
                ' indexer raises an ArgumentOutOfRangeException before any check runs.
                headerText = DataGrid.Columns(0).HeaderText.ToString
                ' The confirmation is asked only when the grid is visible, its first header
                ' matches the expected text, and FontBox and MeasureComboBox indicate the same
                ' matrix is selected.
                If DataGrid.Visible = True And headerText = EnvironmentProbe.GetString(-354112766) Then

                    ' Same matrix?
                    sameMatrix = FontBox.Text = ActionCaption And MeasureComboBox.Text <> AppUtilities.Messages(1309)

                    If sameMatrix = True Then

                        ' Answering No sets cancelled and leaves the handler immediately, so
                        ' nothing below runs.
                        answer = MsgBox(EnvironmentProbe.GetString(-354135026) & AppUtilities.Labels(2) & EnvironmentProbe.GetString(-354134025), MsgBoxStyle.YesNo, EnvironmentProbe.GetString(-354033533))
                        If answer = vbNo Then cancelled = True : Exit Sub

                    End If

                End If

                ' Check conditions
                ' -------------------------------------------------
                isLocal = SortComboBox.Text = ActionCaption And UnitComboBox.Text <> AppUtilities.Messages(1309) And cancelled = False

                ' Local path: chosen when SortComboBox shows ActionCaption and the unit is not the
                ' Messages(1309) caption. It builds the coverage table from FooterText and
                ' analyses it with IsHighlighted raised.
                If isLocal = True Then

                    ' Labels(2) is saved here and written back after the result form closes.
                    ' Whatever the options dialog or the analysis leaves in it does not outlive
                    ' this run.
                    savedLabel = AppUtilities.Labels(2)

                    ' When the comparison table is missing, Labels(2) must be non-empty. The
                    ' options form is offered only while the grid is hidden, and a still-empty
                    ' label clears LastErrorCode and aborts.
                    If AppUtilities.TableExists(EnvironmentProbe.GetString(-354068779)) = False Then

                        If AppUtilities.Labels(2) = String.Empty And DataGrid.Visible = False Then
                            optionsForm = New MainForm11
                            optionsForm.ShowDialog()
                        End If

                        If AppUtilities.Labels(2) = String.Empty Then
                            AppUtilities.LastErrorCode = 0 : Exit Sub

                        End If

                        ' The comparison grid is rebuilt only in the missing-table case. An
                        ' existing table is reused as is.
                        BuildComparisonGrid()

                    End If

                    ' After LoadColumnValues, FooterText is used as the query text for the source
                    ' table.
                    AppUtilities.LoadColumnValues(AppUtilities.FooterText, Nothing)

                    sourceTable = AppUtilities.FillDataTable(AppUtilities.FooterText)

                    ' At least four columns are needed. A three-column result shows a message and
                    ' stops before any table is modified.
                    If sourceTable.Columns.Count < 4 Then MsgBox(EnvironmentProbe.GetString(-354134022), MsgBoxStyle.OkOnly) : Exit Sub

                    ' correct dataset
                    For _rowIndex = 0 To sourceTable.Rows.Count - 1
                        For _columnIndex = 1 To sourceTable.Columns.Count - 1

                            ' Column 0 is skipped, so only columns 1 and up are cleaned. For
                            ' example, a row (A, DBNull, 3, DBNull) becomes (A, 0, 3, 0).
                            If IsDBNull(sourceTable.Rows(_rowIndex).Item(_columnIndex)) = True Then sourceTable.Rows(_rowIndex).Item(_columnIndex) = 0

                        Next _columnIndex
                    Next _rowIndex

                    Dim coverageTable As New DataTable
                    ' DataTable.Copy duplicates both schema and rows, so the cleaned source and
                    ' the analysed copy are independent. The empty table created on the line above
                    ' is discarded.
                    coverageTable = sourceTable.Copy

                    ' -----------------------------------------
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354134166)
                    labelsTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    ' RowLabels gets one slot per column, but only slots 1 and up are filled. With
                    ' four columns, RowLabels(0) stays unset and RowLabels(1..3) take the column
                    ' names.
                    ReDim AppUtilities.RowLabels(labelsTable.Columns.Count - 1)
                    For _rowIndex = 1 To labelsTable.Columns.Count - 1
                        AppUtilities.RowLabels(_rowIndex) = labelsTable.Columns(_rowIndex).ColumnName
                    Next
                    ' The name passed here is the BulkCopyValue target two steps later and is
                    ' passed again in the cleanup block after the result form.
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067596))

                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354134652)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)          ' recode missing

                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354134667)
                    valuesTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    ' The fetched values are bulk-copied into the table prepared above. The
                    ' frequency query below reads from that table, so this order must hold.
                    AppUtilities.BulkCopyValue(valuesTable, EnvironmentProbe.GetString(-354067596))

                    ' Extract values and frequencies
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354134726)
                    frequencyTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                    ' Delete temp tables
                    ' --------------------------------------
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067577))
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354134217)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354134392))
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354134362)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354134401))
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354134501)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    Dim entryCount As Integer = frequencyTable.Rows.Count

                    ' TopMargin is set to 13 before RunAnalysis in both analysis paths.
                    AppUtilities.TopMargin = 13

                    ' IsHighlighted stays True through RunAnalysis and the modal result form and
                    ' is cleared only after the form closes.
                    AppUtilities.IsHighlighted = True
                    StatisticsReport.RunAnalysis(coverageTable, matrix, itemLabels, itemCount, weights, EnvironmentProbe.GetString(-354135036), keepResults)

                    AppUtilities.IsSorted = False

                    ' ShowDialog blocks, so the flag resets and table cleanup below run only after
                    ' the user closes the results.
                    resultForm = New MainForm9
                    resultForm.ShowDialog()

                    ' Setting IsTrialMode again keeps the entry check at the top of this handler
                    ' passing on the next click.
                    AppUtilities.IsTrialMode = True
                    AppUtilities.IsHighlighted = False

                    ' Cleanup passes the same four names used while building the working tables,
                    ' in the same order.
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067596))
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067577))
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354134392))
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354134401))

                    AppUtilities.Labels(2) = savedLabel

                ElseIf isLocal = False Then

                    ' Non-local path: it refills the values table, then branches on whether the
                    ' unit is the Messages(1309) caption. That caption leads to dialogs; any other
                    ' caption runs the analysis with TimestampBuffer(16) raised.
                    Cursor.Current = Cursors.WaitCursor

                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067596))
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354134652)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354134667)
                    codesTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                    AppUtilities.BulkCopyValue(codesTable, EnvironmentProbe.GetString(-354067596))

                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354134726)
                    ' Only the row count of the frequency query is kept here, not its rows.
                    valueCount = AppUtilities.FillDataTable(AppUtilities.CommandText).Rows.Count

                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068779))

                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354134799)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    Dim columnValues As String = Nothing

                    AppUtilities.LoadColumnValues(AppUtilities.FooterText, columnValues)
                    sourceTable = AppUtilities.FillDataTable(AppUtilities.FooterText)

                    For _rowIndex = 0 To sourceTable.Rows.Count - 1
                        For _columnIndex = 1 To sourceTable.Columns.Count - 1
                            ' Convert.ToString turns DBNull into an empty string, so both DBNull
                            ' and empty text become 0 here. The local path replaced only DBNull.
                            If Convert.ToString(sourceTable.Rows(_rowIndex).Item(_columnIndex)) = String.Empty Then sourceTable.Rows(_rowIndex).Item(_columnIndex) = 0

                        Next _columnIndex
                    Next _rowIndex

                    If UnitComboBox.Text = AppUtilities.Messages(1309) Then


                        ' A non-empty _selectedName overrides Labels(4). If both are empty, the
                        ' chart dialog in the Else branch runs instead of ChoiceDialog4.
                        If _selectedName <> String.Empty Then AppUtilities.Labels(4) = _selectedName

                        If AppUtilities.Labels(4) <> String.Empty Then

                            ' LastErrorCode is preset to 544 before the dialog. Only 3, 1 or 2
                            ' afterwards selects a branch; any other value runs none of them and
                            ' leaves the code as it is.
                            AppUtilities.LastErrorCode = 544

                            choiceDialog = New ChoiceDialog4
                            choiceDialog.ShowDialog()

                            If AppUtilities.LastErrorCode = 3 Then
                                AppUtilities.LastErrorCode = 0
                                ' Code 3 only closes the progress form and leaves every table
                                ' untouched.
                                My.Forms.ProgressForm.Close()

                            ElseIf AppUtilities.LastErrorCode = 1 Then
                                AppUtilities.LastErrorCode = 0
                                ' Code 1 raises the lock, a label, error code 341 and LicenseFlags
                                ' 4 for the dendrogram dialog. Each is reset once it closes, with
                                ' the same table update run before and after.
                                AppUtilities.IsSelectionLocked = True : AppUtilities.Labels(7) = EnvironmentProbe.GetString(-354026392)
                                AppUtilities.LastErrorCode = 341
                                AppUtilities.LicenseFlags = 4
                                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354041672))
                                dendrogramDialog = New DendrogramForm : dendrogramDialog.ShowDialog()

                                AppUtilities.LicenseFlags = 0 : AppUtilities.Labels(7) = String.Empty
                                AppUtilities.IsSelectionLocked = False : AppUtilities.LastErrorCode = 0
                                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354041672))

                                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354133517))
                                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354070462))

                                AppUtilities.Labels(19) = String.Empty
                                ' Labels(19) is cleared just before the statistics are rebuilt.
                                Statistics.RebuildStatistics()

                            ElseIf AppUtilities.LastErrorCode = 2 Then
                                AppUtilities.LastErrorCode = 0      ' user pressed CANCEL
                                ' Code 2 and the Else branch below run the same chart-dialog
                                ' sequence: set Labels(12), show ChartForm modally, zero
                                ' ConnectFailureCode, run two table updates and restore
                                ' IsTrialMode.
                                AppUtilities.Labels(12) = EnvironmentProbe.GetString(-354134924) : Dim chartDialog = New ChartForm

                                chartDialog.ShowDialog()
                                AppUtilities.ConnectFailureCode = 0
                                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068779))

                                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354041315))
                                AppUtilities.IsTrialMode = True

                            End If

                        Else : AppUtilities.Labels(12) = EnvironmentProbe.GetString(-354134924) : Dim otherChartDialog = New ChartForm

                            ' This duplicates the code-2 sequence and is reached when no name is
                            ' available for ChoiceDialog4.
                            otherChartDialog.ShowDialog()
                            AppUtilities.ConnectFailureCode = 0
                            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068779))

                            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354041315))
                            AppUtilities.IsTrialMode = True
                        End If

                    Else
                        ' Other lexical table:
                        ' it needs to be completed and restructured

                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067577))
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354134217)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354134392))
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354134362)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354134401))
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354134501)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068779))

                        ' Here RowLabels takes its names from the source table itself rather than
                        ' from a separate labels query. Slot 0 again stays unset.
                        ReDim AppUtilities.RowLabels(sourceTable.Columns.Count - 1)

                        For _rowIndex = 1 To sourceTable.Columns.Count - 1 : AppUtilities.RowLabels(_rowIndex) = sourceTable.Columns(_rowIndex).ColumnName : Next

                        AppUtilities.TopMargin = 13

                        ' Working data frame (data are organized by rows)
                        ' --------------------------------------
                        Dim workingTable As New DataTable
                        workingTable = sourceTable.Copy
                        ' TimestampBuffer(16) is 1 only for the duration of RunAnalysis on this
                        ' path and is reset before the result form opens.
                        AppUtilities.TimestampBuffer(16) = 1
                        StatisticsReport.RunAnalysis(workingTable, matrix, itemLabels, itemCount, weights, EnvironmentProbe.GetString(-354135036), keepResults)
                        AppUtilities.TimestampBuffer(16) = 0
                        AppUtilities.IsSorted = False
                        otherResultForm = New MainForm9
                        otherResultForm.ShowDialog()

                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067596))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067577))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354134392))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354134401))

                        ' Global
                        AppUtilities.IsTrialMode = True
                    End If
                End If

            End If

        End If


    End Sub

    ''' <summary>
    ''' Handles TitleLabel2.Click. With LogRadio checked, it composes AppUtilities.LastError from
    ''' fixed text, the upper-cased DomainName and labels, then shows DetailsForm modally. Otherwise
    ''' it delegates to OnReportClick.
    ''' </summary>
    Private Sub OnPreviewClick(sender As Object, e As EventArgs) Handles TitleLabel2.Click

        If LogRadio.Checked = True Then

            AppUtilities.Labels(1) = AppUtilities.Labels(1)

            ' An empty Labels(1) selects the shorter message ending in Labels(4). Otherwise the
            ' message embeds Labels(3) twice around an extra fixed fragment.
            If AppUtilities.Labels(1) = String.Empty Then
                AppUtilities.LastError = EnvironmentProbe.GetString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-354061308) & AppUtilities.Labels(4)

            Else
                AppUtilities.LastError = EnvironmentProbe.GetString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-354029097) & AppUtilities.Labels(3) & EnvironmentProbe.GetString(-354061308) & AppUtilities.Labels(3)

            End If

            ' Labels(20) is cleared both before and after the details dialog, so neither the
            ' dialog nor later code sees a stale value. EndIndex is set to 3 after it closes.
            AppUtilities.Labels(20) = String.Empty
            My.Forms.DetailsForm.ShowDialog()

            AppUtilities.EndIndex = 3
            AppUtilities.Labels(20) = String.Empty

        Else

            OnReportClick(Nothing, Nothing)

        End If


    End Sub

    ''' <summary>
    ''' Handles BackButton.Click. If the checked table exists, it shows a message and disables the
    ''' button. The button stays disabled, since nothing in this handler re-enables it. Otherwise it
    ''' opens the selected item.
    ''' </summary>
    Private Sub OnVerifyClick(sender As Object, e As EventArgs) Handles BackButton.Click

        ' -----------------------
        If AppUtilities.TableExists(EnvironmentProbe.GetString(-354068552)) = True Then
            MsgBox(EnvironmentProbe.GetString(-354152873), MsgBoxStyle.OkOnly)

            BackButton.Enabled = False : Exit Sub

        Else
            OpenSelectedItem(Nothing, Nothing)

        End If

    End Sub

    ''' <summary>
    ''' Handles NextButton.Click and imports a data file through a chain of validations. Each
    ''' failure shows a message and runs the same three table updates. Only a file that passes every
    ''' check gets its patterns applied and the summary grid bound.
    ''' </summary>
    Private Sub OnRunClick(sender As Object, e As EventArgs) Handles NextButton.Click

        Dim firstValue, secondValue As String, sourceTable As DataTable
        Dim newRow As DataRow

        ' FileTypeCode 1 to 4 chooses the two button captions. Any other code leaves both strings
        ' Nothing when the dialog is filled.
        Select Case AppUtilities.FileTypeCode
            Case 1 : firstValue = EnvironmentProbe.GetString(-354152915) : secondValue = EnvironmentProbe.GetString(-354152910)
            Case 2 : firstValue = EnvironmentProbe.GetString(-353898041) : secondValue = EnvironmentProbe.GetString(-353898025)
            Case 3 : firstValue = EnvironmentProbe.GetString(-353898009) : secondValue = EnvironmentProbe.GetString(-353897994)
            Case 4 : firstValue = EnvironmentProbe.GetString(-353898107) : secondValue = EnvironmentProbe.GetString(-353898092)

        End Select

        ' -------------------------------------------------------
        Dim dialog As New SelectionDialog

        ' The selection dialog shows only the subheading and three buttons, uses the upper-cased
        ' NextButton caption as its title, and is owned by this form.
        dialog.Text = UCase(NextButton.Text) : dialog.HeadingLabel.Visible = False
        dialog.SubheadingLabel.Text = AppUtilities.Messages(274) : dialog.SubheadingLabel.Visible = True
        dialog.DetailLabel.Visible = False : dialog.DismissButton.Text = UCase(firstValue)
        dialog.ApplyButton.Text = UCase(secondValue) : dialog.ExtraButton.Text = AppUtilities.Messages(1255)
        dialog.DismissButton.Visible = True : dialog.ApplyButton.Visible = True
        dialog.ExtraButton.Visible = True : dialog.HelpIcon.Visible = True
        dialog.MarkerBox.Visible = False : dialog.ShowDialog(Me)

        ' The dialog reports its result through LastErrorCode: 3 aborts, 1 imports, and every
        ' other value falls through to ExportClick.
        If AppUtilities.LastErrorCode = 3 Then          ' escape key pressed or [close]
            My.Forms.ProgressForm.Close() : Exit Sub

        ElseIf AppUtilities.LastErrorCode = 1 Then

            ' --------------------------
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067612))
            ' These three updates use the same three names as every failure and cleanup block
            ' below, so each run starts and ends with the same tables handled.
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353898085))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353898058))
            ReportExporter2.ImportDataFile()

            ' LeftMargin 99 after the import aborts the run. The value is reset to 0 so the next
            ' click is not blocked.
            If AppUtilities.LeftMargin = 99 Then AppUtilities.LeftMargin = 0 : Exit Sub

            AppUtilities.CommandText = EnvironmentProbe.GetString(-353898176)
            AppUtilities.FileSizeBytes = 0
            ' Two independent counts must agree. For example, 120 against 118 shows a message
            ' containing both numbers and handles only the first of the three tables.
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

            Dim rowCount As Integer = 0 : AppUtilities.CommandText = EnvironmentProbe.GetString(-353898127)
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, rowCount)

            If AppUtilities.FileSizeBytes <> rowCount Then
                MsgBox(EnvironmentProbe.GetString(-353898204) & Str(AppUtilities.FileSizeBytes) & EnvironmentProbe.GetString(-353898297) & Str(rowCount) & EnvironmentProbe.GetString(-353898253), MsgBoxStyle.OkOnly)
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067612))

            Else
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354135834)
                sourceTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353898085))

                AppUtilities.CommandText = EnvironmentProbe.GetString(-353898311)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Dim scoreTable = New DataTable

                ' The score table has three columns. Rows are copied from the first two source
                ' columns, with the third transformed below.
                scoreTable.Columns.Add(EnvironmentProbe.GetString(-354058697)) : scoreTable.Columns.Add(EnvironmentProbe.GetString(-354114589)) : scoreTable.Columns.Add(EnvironmentProbe.GetString(-354084187))

                For _rowIndex = 0 To sourceTable.Rows.Count - 1

                    newRow = scoreTable.NewRow
                    newRow(EnvironmentProbe.GetString(-354058697)) = sourceTable.Rows(_rowIndex).Item(0)
                    newRow(EnvironmentProbe.GetString(-354114589)) = sourceTable.Rows(_rowIndex).Item(1)
                    ' The third value becomes e raised to 1000 times the source value. For
                    ' example, 0.002 gives e^2, about 7.389. Any source value above about 0.7098
                    ' exceeds Double's range, and Math.Exp returns positive infinity.
                    newRow(EnvironmentProbe.GetString(-354084187)) = Math.Exp(sourceTable.Rows(_rowIndex).Item(2) * 1000)

                    scoreTable.Rows.Add(newRow)

                Next _rowIndex
                ' The scores are bulk-copied into the table prepared earlier. The duplicate counts
                ' below read from that table.
                AppUtilities.BulkCopyValue(scoreTable, EnvironmentProbe.GetString(-353898085))
                AppUtilities.CommandText = EnvironmentProbe.GetString(-353898480)
                AppUtilities.FileSizeBytes = 0
                ' FileSizeBytes is reused here as a second counter. Both counts are zeroed before
                ' being filled, and a mismatch is treated as duplicates.
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)                  ' duplicates
                rowCount = 0
                AppUtilities.CommandText = EnvironmentProbe.GetString(-353897530)
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, rowCount)

                If AppUtilities.FileSizeBytes <> rowCount Then
                    MsgBox(EnvironmentProbe.GetString(-353897481), MsgBoxStyle.OkOnly)

                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067612))
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353898085))
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353898058))

                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353897692)
                    rowCount = 0
                    AppUtilities.CountRows(AppUtilities.CommandText, rowCount)

                    ' Any row returned by this count stops the import with the same message and
                    ' three-table cleanup used for duplicates.
                    If rowCount > 0 Then
                        MsgBox(EnvironmentProbe.GetString(-353897481), MsgBoxStyle.OkOnly)
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067612))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353898085))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353898058))

                    Else
                        ' The order below is fixed: remove, recode, update, then recode missing,
                        ' stem, a further command and a second recode missing. The count that
                        ' follows checks what these steps left.
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-353897820)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)                          ' remove
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-353897891)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)                          ' recode
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353898058))

                        ' -------------------------------
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-353897088)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)          ' recode missing
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-353897194)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)          ' stem

                        AppUtilities.CommandText = EnvironmentProbe.GetString(-353897276)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                        AppUtilities.CommandText = EnvironmentProbe.GetString(-353897408)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)      ' recode missing

                        rowCount = 0
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-353897456)
                        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, rowCount)

                        ' Zero remaining rows ends the import with a message and the usual
                        ' cleanup, so pattern matching never runs on an empty set.
                        If rowCount = 0 Then
                            MsgBox(EnvironmentProbe.GetString(-353897409), MsgBoxStyle.OkOnly)
                            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067612))
                            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353898085))
                            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353898058))

                        Else : AppUtilities.CommandText = EnvironmentProbe.GetString(-353896539)

                            ' Each pattern row supplies two values, column 0 and column 1. Both
                            ' are upper-cased and spliced into six commands. The last command
                            ' places the first value ahead of the second, reversing the order used
                            ' in the other five.
                            Dim patternTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                            For _rowIndex = 0 To patternTable.Rows.Count - 1

                                ' Assigning a cell to a String variable converts it. A DBNull cell
                                ' raises InvalidCastException here.
                                firstValue = patternTable.Rows(_rowIndex).Item(0)
                                secondValue = patternTable.Rows(_rowIndex).Item(1)

                                AppUtilities.CommandText = EnvironmentProbe.GetString(-353896627) & UCase(secondValue) & EnvironmentProbe.GetString(-353896579) & UCase(firstValue) & EnvironmentProbe.GetString(-354029258)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)          ' normalize

                                AppUtilities.CommandText = EnvironmentProbe.GetString(-353896678) & UCase(secondValue) & EnvironmentProbe.GetString(-353896750) & UCase(firstValue) & EnvironmentProbe.GetString(-354029258)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)          ' recode multiple

                                AppUtilities.CommandText = EnvironmentProbe.GetString(-353896709) & UCase(secondValue) & EnvironmentProbe.GetString(-353896779) & UCase(firstValue) & EnvironmentProbe.GetString(-354029258)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)          ' recode incompatible

                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354125649) & UCase(secondValue) & EnvironmentProbe.GetString(-354125730) & UCase(firstValue) & EnvironmentProbe.GetString(-354095969)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                                AppUtilities.CommandText = EnvironmentProbe.GetString(-353896877) & UCase(secondValue) & EnvironmentProbe.GetString(-354125730) & UCase(firstValue) & EnvironmentProbe.GetString(-354095969)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354125709) & UCase(firstValue) & EnvironmentProbe.GetString(-354125802) & UCase(secondValue) & EnvironmentProbe.GetString(-354125798)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                            Next _rowIndex

                            ' After all patterns are applied, the three working tables are handled
                            ' before the grid is bound. BindSummaryGrid and PrepareGrid run only
                            ' on this fully successful path.
                            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067612))
                            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353898085))
                            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353898058))

                            Call BindSummaryGrid()
                            Call PrepareGrid()

                        End If

                    End If

                End If
            End If

        Else
            ExportClick(Nothing, Nothing)
        End If


    End Sub

    ' PATTERN MATCHING
    ' ///////////////////////////////////////

    Private Sub OnEditOptionsClick(sender As Object, e As EventArgs) Handles GridRadio.CheckedChanged
        ' Handles GridRadio.CheckedChanged, so unchecking also raises it. The checked test makes
        ' unchecking a no-op, including the re-entry caused when this method itself clears
        ' GridRadio. The options dialog runs with recording on; code 3 undoes that and unchecks.
        ' Otherwise Labels(41) chooses the patterns form or the heat map. Code 2 skips the
        ' configuration check and keeps recording off during that form. IsRecording is always
        ' False when the method ends.
        Dim optionsDialog As OptionsDialog3

        If GridRadio.Checked = True Then

            ' General Options
            '--------------------
            AppUtilities.IsPaused = False : AppUtilities.IsRecording = True
            optionsDialog = New OptionsDialog3
            optionsDialog.ShowDialog(Me)

            ' cancel button
            If AppUtilities.LastErrorCode = 3 Then
                AppUtilities.IsRecording = False : AppUtilities.IsPaused = True
                GridRadio.Checked = False

            Else
                ' Labels(39) captures the filter text only when the dialog was not cancelled.
                AppUtilities.IsPaused = True : AppUtilities.Labels(39) = FilterComboBox.Text

                If AppUtilities.Labels(41) <> String.Empty Then
                    If AppUtilities.LastErrorCode = 2 Then
                        AppUtilities.IsRecording = False
                        Dim patternsForm As New MainForm14
                        patternsForm.ShowDialog()
                        ' After the patterns form closes, StackedRadio is checked rather than
                        ' GridRadio being cleared directly.
                        StackedRadio.Checked = True
                        AppUtilities.IsRecording = False

                    Else
                        EnsureConfigExists()
                        AppUtilities.IsRecording = True
                        Dim patternsForm As New MainForm14
                        patternsForm.ShowDialog()
                        StackedRadio.Checked = True
                        AppUtilities.IsRecording = False

                    End If

                Else
                    If AppUtilities.LastErrorCode = 2 Then
                        AppUtilities.IsRecording = False
                        Dim heatMap As New HeatMapForm
                        heatMap.ShowDialog()
                        ' After the heat map closes, GridRadio is unchecked. This re-raises
                        ' CheckedChanged, which the checked test ignores.
                        GridRadio.Checked = False
                        AppUtilities.IsRecording = False

                    Else
                        EnsureConfigExists()
                        AppUtilities.IsRecording = True
                        Dim heatMap As New HeatMapForm
                        heatMap.ShowDialog()
                        GridRadio.Checked = False
                        AppUtilities.IsRecording = False

                    End If

                End If
            End If
        End If
    End Sub

    ' SUPPORT SUBS
    ' //////////////////////////////////////////////////////

    Private Sub EnsureConfigExists()

        ' The configuration is built only when its table is absent, so repeated calls after the
        ' first do nothing.
        If AppUtilities.TableExists(EnvironmentProbe.GetString(-354152566)) = False Then Statistics.BuildConfiguration()

    End Sub

End Class
