' Routes one click of the action button to an analysis chosen by the text in LanguageBox, which is
' compared with entries of AppUtilities.Messages or with decoded strings. The branches share their
' state through AppUtilities fields such as IsStopped, IsTrialMode, GreenValue, BlueValue,
' CommandText, TotalBytes, LastErrorCode and Labels, which also pass flags to dialogs and to chart
' builders like InitializeChart2. One branch builds a row-normalised square matrix from a query,
' trains a ChartOptions instance on it for StepSize cycles and reads the resulting coordinates
' back into _dataSeries before redrawing. The other branches toggle ColumnBox, PageSizeBox and
' ZoomBox, redraw charts or export tables. Some exports first check row counts, and one also waits
' out a cooldown timer.
Imports System.Threading

Partial Friend NotInheritable Class ChartForm3
    Inherits Form

#Region "Variables"

#End Region
    Private Sub HandleActionClick(ByVal sender As Object, ByVal e As EventArgs)

        ' The panel is shown and IsStopped is cleared before any early return, so every click
        ' leaves both in this state even when no analysis runs.
        Me.MarginPanel.Visible = True
        AppUtilities.IsStopped = False
        ' The handler goes on only while IsTrialMode is True. The redraw branches below clear it
        ' while they work and set it back to True when they finish.
        If AppUtilities.IsTrialMode = False Then Return

        Dim escapeString As String = EnvironmentProbe.DecodeString(-354041672)
        AppUtilities.RunConditionalUpdate(escapeString)

        If (LanguageBox.Text = String.Empty) Then
            Return
        End If

        ' At LevelIndex 3 the Messages(1309) option (the frequency branch further down) is
        ' refused.
        If (AppUtilities.LevelIndex = 3 And LanguageBox.Text = AppUtilities.Messages(1309)) Then
            Return
        End If
        '
        ' -------------------------------------
        ' Corpus Analysis
        ' -------------------------------------
        '
        If (LanguageBox.Text = AppUtilities.Messages(350)) Then
            ' BlueValue picks which of the two report exports runs. This If stands on its own, so
            ' the chain below still tests the same text afterwards.
            If (AppUtilities.BlueValue = 1) Then
                ExportDendrogramReport()
            Else
                ExportReport6()
            End If
        End If

        If (LanguageBox.Text = EnvironmentProbe.DecodeString(-354063908)) Then
            RunProximityAnalysis()

            '
            ' -------------------------------------
            ' Multidendrograms
            ' -------------------------------------
            '
        ElseIf (LanguageBox.Text = EnvironmentProbe.DecodeString(-354064841)) Then

            ' These defaults feed the training below: StartValue becomes cellSize, EndValue
            ' becomes numberOfLines and StepSize is the number of training cycles.
            AppUtilities.IsStopped = True
            AppUtilities.StartValue = 10
            AppUtilities.EndValue = 10
            AppUtilities.StepSize = 500

            ' LastErrorCode is reset to 0 before the dialog, so a 3 read afterwards can only come
            ' from the dialog. A 3 aborts the run and restores IsStopped to False.
            If (AppUtilities.IsLoggedIn) Then
                AppUtilities.LastErrorCode = 0
                Call My.Forms.SettingsDialog2.ShowDialog()
                Call My.Forms.SettingsDialog2.Close()
                If (AppUtilities.LastErrorCode = 3) Then
                    AppUtilities.IsStopped = False
                    AppUtilities.LastErrorCode = 0
                    Return
                End If
            End If

            ' A wait cursor is shown and ZoomBox is disabled while the matrix is built and
            ' trained.
            Cursor.Current = Cursors.WaitCursor
            ZoomBox.Enabled = False

            escapeString = EnvironmentProbe.DecodeString(-354060321)
            AppUtilities.RunConditionalUpdate(escapeString)
            '
            ' ---------------------------------------------
            ' STEP 1
            ' Standardizes data
            ' ---------------------------------------------
            '
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354083417)
            ' Column 0 of the result is skipped; columns 1 and onward hold the numeric values for
            ' each row.
            Dim table_data As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            Dim num_nodes As Integer
            ' num_nodes is the last row index, so each dimension of the arrays holds Rows.Count
            ' elements. The query must return exactly one value column per row: 4 rows with 5
            ' columns (label plus 4 values) fill a 4x4 matrix.
            num_nodes = table_data.Rows.Count - 1

            Dim matrix(num_nodes, num_nodes) As Double
            Dim sum_squared(num_nodes) As Double

            For _rowIndex = 0 To table_data.Rows.Count - 1
                For _columnIndex = 1 To table_data.Columns.Count - 1
                    ' A DBNull is written back into the DataTable as 0, so the matrix and the sum
                    ' of squares both treat it as zero.
                    If IsDBNull(table_data.Rows(_rowIndex)(_columnIndex)) Then
                        table_data.Rows(_rowIndex)(_columnIndex) = 0
                    End If
                    matrix(_rowIndex, _columnIndex - 1) = table_data.Rows(_rowIndex)(_columnIndex)
                    ' sum_squared collects the squared length of each row, diagonal included.
                    sum_squared(_rowIndex) += (table_data.Rows(_rowIndex)(_columnIndex) ^ 2)
                Next
            Next

            ' Each off-diagonal cell is divided by its row's Euclidean norm, and the diagonal is
            ' left as read. For the row [2, 3, 4] with the diagonal at column 0, the norm is
            ' sqrt(29) ≈ 5.385, so 3 becomes 0.557, 4 becomes 0.743 and 2 stays. In an all-zero
            ' row, Double 0/0 gives NaN.
            For _rowIndex = 0 To table_data.Rows.Count - 1
                For _columnIndex = 0 To table_data.Rows.Count - 1
                    If _rowIndex <> _columnIndex Then
                        matrix(_rowIndex, _columnIndex) = matrix(_rowIndex, _columnIndex) / Math.Sqrt(sum_squared(_rowIndex))
                    End If
                Next
            Next

            ' The 2-D matrix is copied into a jagged array, one Double() per row, because
            ' ChartOptions.Vectors takes _dataValues in that form. Each
            ' Math.Max(Interlocked.Increment(...)) line only advances its counter by one; the Max
            ' result is discarded.
            Dim myList As New List(Of Double())()

            _rowIndex = 0
            While _rowIndex < matrix.GetLength(0)

                Dim tempArray(matrix.GetLength(0) - 1) As Double
                Dim idd As Integer = 0

                While idd < matrix.GetLength(0)
                    tempArray(idd) = matrix(_rowIndex, idd)
                    Math.Max(System.Threading.Interlocked.Increment(idd), idd - 1)
                End While
                myList.Add(tempArray)
                Math.Max(System.Threading.Interlocked.Increment(_rowIndex), _rowIndex - 1)

            End While
            ' _dataValues gets one slot per matrix row.
            ReDim _dataValues(myList.Count - 1)

            For listIndex = 0 To myList.Count - 1
                _dataValues(listIndex) = myList(listIndex)
            Next
            '
            ' Run cluster analysis
            '
            Dim cellSize As Double
            Dim numberOfLines As Double

            cellSize = AppUtilities.StartValue
            numberOfLines = AppUtilities.EndValue

            ' The readout below uses components 0 and 1 of each returned vector.
            _chartOptions = New ChartOptions(cellSize, 2, numberOfLines)

            _chartOptions.Vectors(_dataValues)
            '
            ' -----------------------------------------
            ' SELF - ORGANIZING STEPS
            ' cycles
            ' -----------------------------------------
            '
            For cycle = 0 To AppUtilities.StepSize - 1
                ' One TrainStep per cycle, 500 cycles with the defaults above.
                _chartOptions.TrainStep()
            Next

            ' Vectors() with no argument returns the vectors after training, and these drive the
            ' plot.
            _dataSeries = _chartOptions.Vectors()

            ' -----------------------------------------
            ' Derives the coordinates (readout)
            ' -----------------------------------------
            '
            Dim située As Boolean = False

            ' Components 0 and 1 of every vector are formatted with Str, trimmed and compared with
            ' a decoded marker. Once any match is found, située stays True for the rest of the
            ' loop.
            For _rowIndex = 0 To _dataSeries.Length - 1
                Dim ree As String
                ree = Nothing
                ree = Trim(Str(_dataSeries(_rowIndex)(0)))
                If ree = EnvironmentProbe.DecodeString(-354051328) Then
                    située = True
                End If
                If Not située Then
                    ree = Trim(Str(_dataSeries(_rowIndex)(1)))
                    If ree = EnvironmentProbe.DecodeString(-354051328) Then
                        située = True
                    End If
                End If
            Next

            ' Both paths redraw and set GreenValue to 1, which the CTA branch later reads to call
            ' AdvanceWorkflow. Only a marker match shows the message and clears IsStopped;
            ' otherwise IsStopped stays True from the start of this branch.
            If située Then
                MsgBox(EnvironmentProbe.DecodeString(-354051318))
                AppUtilities.IsStopped = False
                InitializeChart2()
                AppUtilities.GreenValue = 1
            Else
                AppUtilities.IsStopped = True
                InitializeChart2()
                AppUtilities.GreenValue = 1
            End If

        Else
            '
            ' -------------------------------------
            ' CTA
            ' -------------------------------------
            '
            If (LanguageBox.Text = Trim(UCase(AppUtilities.Messages(21)))) Then

                ' The CTA branch advances the workflow when GreenValue is 1, while the frequency
                ' branch does so when it is 0.
                If (AppUtilities.GreenValue = 1) Then
                    AdvanceWorkflow()
                End If

                ' The frequency branch sets Labels(62) only around its own InitializeChart2 call
                ' and then clears it. Here a matching value stops the CTA redraw.
                If (AppUtilities.Labels(62) = EnvironmentProbe.DecodeString(-354027394)) Then
                    Return
                End If

                ' IsTrialMode stays False during the redraw and is set back to True at the end of
                ' this branch.
                AppUtilities.IsTrialMode = False
                InitializeChart2()
                Call PrimaryChart.Refresh()

                ColumnBox.Enabled = True
                PageSizeBox.Enabled = True

                Call ZoomBox.Items.Clear()

                ' ZoomBox gets the entries 1 through ZoomLevel. When ZoomLevel is below 1, the
                ' list stays empty apart from the text set next.
                For _rowIndex = 1 To AppUtilities.ZoomLevel
                    Call ZoomBox.Items.Add(Str(_rowIndex))
                Next
                ZoomBox.Text = EnvironmentProbe.DecodeString(-354041232)
                ZoomBox.Visible = True
                ZoomBox.Enabled = True

                AppUtilities.IsTrialMode = True

            End If

            ' BlueValue picks the export query. Every remaining option sits in this Else, while
            ' the CTA If above is separate and has already been tested.
            If LanguageBox.Text = AppUtilities.Messages(595) Then

                If AppUtilities.BlueValue = 1 Then
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354100461)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354100510)
                End If

                Call AppUtilities.ExportTableAs(AppUtilities.FillDataTable(AppUtilities.CommandText), EnvironmentProbe.DecodeString(-354100680))
            Else
                ' FREQUENCY
                '
                If (LanguageBox.Text = AppUtilities.Messages(1309)) Then

                    Dim escape_string As String = EnvironmentProbe.DecodeString(-354060321)
                    AppUtilities.RunConditionalUpdate(escape_string)

                    ' The same IsTrialMode guard as in the CTA branch: cleared here and restored
                    ' once the chart is refreshed.
                    AppUtilities.IsTrialMode = False
                    ColumnBox.Enabled = False
                    PageSizeBox.Enabled = False
                    Call ZoomBox.Items.Clear()
                    Call ZoomBox.Items.Add(EnvironmentProbe.DecodeString(-354041232))
                    Call ZoomBox.Items.Add(EnvironmentProbe.DecodeString(-354041224))
                    ZoomBox.Text = EnvironmentProbe.DecodeString(-354041232)

                    ZoomBox.Enabled = True

                    ' This branch advances the workflow when GreenValue is still 0, the reverse of
                    ' the CTA branch.
                    If AppUtilities.GreenValue = 0 Then
                        AdvanceWorkflow()
                    End If

                    Dim dialog_result As DialogResult

                    ' With BlueValue 1, a scalar query stores a count in TotalBytes. Above 200
                    ' (for example 201, but not 200) the user is asked; a Yes sets Labels(62) only
                    ' for the duration of InitializeChart2, after which it is cleared along with
                    ' TotalBytes.
                    If AppUtilities.BlueValue = 1 Then
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354099775)
                        AppUtilities.TotalBytes = 0
                        AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)

                        If AppUtilities.TotalBytes > 200 Then
                            dialog_result = MessageBox.Show(EnvironmentProbe.DecodeString(-354099724), EnvironmentProbe.DecodeString(-354057766), MessageBoxButtons.YesNo)

                            If dialog_result = DialogResult.Yes Then
                                AppUtilities.Labels(62) = EnvironmentProbe.DecodeString(-354039647)
                            End If

                            InitializeChart2()

                            AppUtilities.Labels(62) = String.Empty
                            AppUtilities.TotalBytes = 0
                        Else
                            InitializeChart2()
                        End If
                    Else
                        InitializeChart2()
                    End If

                    Call PrimaryChart.Refresh()

                    AppUtilities.IsTrialMode = True

                End If
                '
                ' correspondance text analysis
                '
                If (LanguageBox.Text = AppUtilities.Messages(1310)) Then
                    ' Correspondence analysis disables all three option boxes and draws through
                    ' RenderPlot.
                    ColumnBox.Enabled = False
                    PageSizeBox.Enabled = False

                    ZoomBox.Enabled = False
                    RenderPlot()
                    Call PrimaryChart.Refresh()
                End If
                '
                ' evolution
                '
                If (LanguageBox.Text = AppUtilities.Messages(218)) Then
                    ' Evolution disables the same boxes and builds its chart through BuildChart2.
                    ColumnBox.Enabled = False
                    PageSizeBox.Enabled = False
                    ZoomBox.Enabled = False
                    BuildChart2()
                End If

                If LanguageBox.Text = EnvironmentProbe.DecodeString(-354064837) Then
                    ' Clicks within _cooldownSeconds of the last accepted run are ignored.
                    ' _lastRunTime is updated before the count check, so a run rejected for its
                    ' count still starts the cooldown.
                    If (DateTime.Now - _lastRunTime).TotalSeconds < _cooldownSeconds Then
                        Return
                    End If
                    _lastRunTime = DateTime.Now
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354099775)
                    AppUtilities.TotalBytes = 0
                    AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)

                    ' The count must lie between 20 and 500 inclusive. For example, 19 or 501
                    ' shows a message with the count, and nothing runs.
                    If (AppUtilities.TotalBytes < 20) Or (AppUtilities.TotalBytes > 500) Then
                        MsgBox(EnvironmentProbe.DecodeString(-354099869) & Str(AppUtilities.TotalBytes) & EnvironmentProbe.DecodeString(-354099911))
                    Else

                        If AppUtilities.BlueValue = 1 Then
                            escapeString = EnvironmentProbe.DecodeString(-354068879)
                            ' If the table already exists, the options dialog is shown. Afterwards
                            ' LastErrorCode 3 closes MainForm5 and returns, and 2 sets Labels(0)
                            ' for the export only.
                            If AppUtilities.TableExists(escapeString) = True Then

                                Dim dialog_circular_inclusion As New SelectionDialog

                                dialog_circular_inclusion.Text = EnvironmentProbe.DecodeString(-354100017)
                                dialog_circular_inclusion.HeadingLabel.Text = AppUtilities.Messages(911)
                                dialog_circular_inclusion.HeadingLabel.Visible = True
                                dialog_circular_inclusion.SubheadingLabel.Text = EnvironmentProbe.DecodeString(-354100000)
                                dialog_circular_inclusion.SubheadingLabel.Visible = True
                                dialog_circular_inclusion.DetailLabel.Text = EnvironmentProbe.DecodeString(-354100078)
                                dialog_circular_inclusion.DetailLabel.Visible = True
                                dialog_circular_inclusion.DismissButton.Text = EnvironmentProbe.DecodeString(-354100034)
                                dialog_circular_inclusion.ApplyButton.Text = EnvironmentProbe.DecodeString(-354100158)
                                dialog_circular_inclusion.ExtraButton.Text = AppUtilities.Messages(1255)
                                dialog_circular_inclusion.DismissButton.Visible = True
                                dialog_circular_inclusion.ApplyButton.Visible = True
                                dialog_circular_inclusion.ExtraButton.Visible = True
                                dialog_circular_inclusion.HelpIcon.Visible = True
                                dialog_circular_inclusion.MarkerBox.Visible = False

                                dialog_circular_inclusion.ShowDialog(Me)
                                dialog_circular_inclusion.Dispose()

                                ' TimeSourceName is set once the dialog is closed, whatever the
                                ' button pressed.
                                AppUtilities.TimeSourceName = EnvironmentProbe.DecodeString(-354100138)

                                If AppUtilities.LastErrorCode = 3 Then
                                    Call My.Forms.MainForm5.Close()
                                    Return
                                Else
                                    If AppUtilities.LastErrorCode = 2 Then
                                        AppUtilities.Labels(0) = EnvironmentProbe.DecodeString(-354100121)
                                    Else
                                        AppUtilities.Labels(0) = String.Empty
                                    End If

                                    Call ReportExport.ExportSpanningTree()
                                    ' Labels(0) is cleared after the export so the value does not
                                    ' carry over to later calls.
                                    AppUtilities.Labels(0) = String.Empty
                                End If
                            Else
                                ' When the table is absent, it is built before exporting: one row
                                ' per word from the first query, with a 1-based sequential id and
                                ' the same fixed value in every row. These rows are bulk-copied
                                ' under the same table name that was checked above.
                                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354100119)
                                Dim table_words As DataTable
                                table_words = AppUtilities.FillDataTable(AppUtilities.CommandText)

                                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354099258)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                Dim table_lexicon As New DataTable
                                table_lexicon.Columns.Add(EnvironmentProbe.DecodeString(-354061972))
                                table_lexicon.Columns.Add(EnvironmentProbe.DecodeString(-354029601))

                                Dim data_row As DataRow

                                For _rowIndex = 0 To table_words.Rows.Count - 1
                                    data_row = table_lexicon.NewRow()
                                    data_row(EnvironmentProbe.DecodeString(-354061972)) = _rowIndex + 1
                                    data_row(EnvironmentProbe.DecodeString(-354029601)) = EnvironmentProbe.DecodeString(-354041232)
                                    table_lexicon.Rows.Add(data_row)
                                Next

                                AppUtilities.BulkCopyValue(table_lexicon, EnvironmentProbe.DecodeString(-354068879))
                                Call ReportExport.ExportSpanningTree()
                            End If

                        Else

                            ' With BlueValue other than 1, the text table is limited to 500 rows.
                            ' Beyond that, only a message with the row count is shown; otherwise a
                            ' second table is loaded and both tables go to ExportRelations.
                            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354099318)
                            Dim table_text As DataTable
                            table_text = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            If table_text.Rows.Count > 500 Then
                                MsgBox(EnvironmentProbe.DecodeString(-354099335) & Str(table_text.Rows.Count) & EnvironmentProbe.DecodeString(-354099911))
                            Else

                                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354099422)
                                Dim dt_v_lessic As DataTable
                                dt_v_lessic = AppUtilities.FillDataTable(AppUtilities.CommandText)
                                ReportExporter.ExportRelations(table_text, dt_v_lessic)
                            End If
                        End If
                    End If
                End If
            End If
        End If

    End Sub

End Class
