Imports System.Data.SqlClient

Partial Friend NotInheritable Class ChartForm3
    Inherits Form

    ''' <summary>
    ''' Runs the full analysis for one selected item and returns nothing. Its results live in shared
    ''' AppUtilities state, in the database commands it runs, and in the enabled or visible state of
    ''' the form's buttons and chart. It is called directly by both click handlers below.
    ''' </summary>
    Private Sub RunAnalysis(ByRef itemName As String)

        AppUtilities.Labels(4) = itemName
        AppUtilities.FileIndex = 0

        ClearButton.Enabled = True
        ' Each normal exit path below sets the cursor back to Default. An exception escaping an
        ' unguarded call would leave the wait cursor showing.
        Cursor.Current = Cursors.WaitCursor

        Dim newRow As DataRow
        Dim commandKey As String, isMatch As Boolean
        Dim totalCount As Integer, matrixTable As DataTable
        Dim currentName As String, scoreValue As Double
        Dim resultCode As Short, optionText1, optionText2, optionText3 As String
        Dim pairMode As Short
        Dim levelValue As Byte

        ' StateCodes(35) equal to 15 makes the total come from ReadFirstLong. Any other value
        ' makes it come from CountRows on one of three commands. In both cases the value comes
        ' back through FileSizeBytes, which is zeroed first so that a call that writes nothing
        ' leaves a total of 0.
        Dim isSpecialState As Boolean = (AppUtilities.StateCodes(35) = 15)

        If isSpecialState Then
            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354062122)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            totalCount = AppUtilities.FileSizeBytes
        Else
            ' The CountRows command depends on Labels(1) and Labels(2). A match on Labels(1)
            ' selects one of two commands according to Labels(2). A mismatch selects a third.
            Dim isFirstMatch As Boolean = (AppUtilities.Labels(1) = EnvironmentProbe.DecodeText(-354062089))
            If isFirstMatch Then
                Dim isSecondDifferent As Boolean = (AppUtilities.Labels(2) <> EnvironmentProbe.DecodeText(-354029095))
                If isSecondDifferent Then
                    AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354062201)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354062314)
                End If

            Else
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354061395)
            End If

            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            totalCount = AppUtilities.FileSizeBytes
        End If

        commandKey = EnvironmentProbe.DecodeText(-354069216)
        AppUtilities.RunConditionalUpdate(commandKey)
        commandKey = EnvironmentProbe.DecodeText(-354069033)
        AppUtilities.RunConditionalUpdate(commandKey)
        commandKey = EnvironmentProbe.DecodeText(-354069958)
        AppUtilities.RunConditionalUpdate(commandKey)
        commandKey = EnvironmentProbe.DecodeText(-354052725)
        AppUtilities.RunConditionalUpdate(commandKey)

        Dim hasLabel As Boolean = (AppUtilities.Labels(4) <> String.Empty)
        If hasLabel Then
            currentName = AppUtilities.Labels(4)
        Else
            currentName = itemName
            AppUtilities.Labels(4) = currentName
        End If

        commandKey = EnvironmentProbe.DecodeText(-354069216)
        AppUtilities.RunConditionalUpdate(commandKey)
        commandKey = EnvironmentProbe.DecodeText(-354069033)
        AppUtilities.RunConditionalUpdate(commandKey)

        ' The command is built by splicing currentName between two fixed fragments and runs before
        ' any size check.
        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354076604) & currentName & EnvironmentProbe.DecodeText(-354029258)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        optionText1 = UCase(AppUtilities.Messages(1540))
        optionText2 = UCase(AppUtilities.Messages(1541))
        optionText3 = UCase(AppUtilities.Messages(1542))

        ' The size guard applies only when the third option is selected. For example, a total of
        ' 600000 with optionText3 shows the message and leaves early, while 600000 with any other
        ' option carries on.
        Dim tooLarge As Boolean = (totalCount > 500000 And SortBox.Text = optionText3)
        If tooLarge Then
            MsgBox(EnvironmentProbe.DecodeText(-354075686) & Str(totalCount) & EnvironmentProbe.DecodeText(-354037057) & UCase(AppUtilities.Messages(1538)) & EnvironmentProbe.DecodeText(-354074392) & SortBox.Text & EnvironmentProbe.DecodeText(-354037057) & AppUtilities.Messages(482), MsgBoxStyle.Information, EnvironmentProbe.DecodeText(-354033533))
            ClearButton.Enabled = False
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        Dim isSortEmpty As Boolean = (SortBox.Text = String.Empty)
        If isSortEmpty Then
            AppUtilities.ColumnCount = 1
            SortBox.Text = UCase(AppUtilities.Messages(328))
        End If

        Dim isSingleColumn As Boolean = (AppUtilities.ColumnCount = 1)
        If isSingleColumn Then

            commandKey = EnvironmentProbe.DecodeText(-354066716)
            AppUtilities.RunConditionalUpdate(commandKey)

            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354075659) & currentName & EnvironmentProbe.DecodeText(-354076005) & AppUtilities.StateCodes(48) & EnvironmentProbe.DecodeText(-354076082)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354076073)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354076037)
            Dim checkTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            Dim checkCount = checkTable.Rows.Count

            Dim sortText As String = SortBox.Text

            isMatch = (sortText = UCase(AppUtilities.Messages(328)))
            If isMatch Then
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354076121)
            Else
                isMatch = (sortText = UCase(AppUtilities.Messages(364)))
                If isMatch Then
                    AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354075227)
                Else
                    isMatch = (sortText = UCase(AppUtilities.Messages(602)))
                    If isMatch Then
                        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354075453)
                    Else
                        isMatch = (sortText = optionText1)
                        If isMatch Then
                            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354075567)
                        Else
                            isMatch = (sortText = optionText2)
                            If isMatch Then
                                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354074649)
                            Else
                                ' The fallback runs one command, then reads rows over the shared
                                ' connection. It copies five columns into a new table and adds a
                                ' computed score column.
                                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354074759)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354074882)
                                Try
                                    Dim adapter As New SqlDataAdapter(AppUtilities.CommandText, AppUtilities.Connection)
                                    Dim sourceTable As New DataTable
                                    adapter.Fill(sourceTable)
                                    matrixTable = New DataTable
                                    ' The type names passed here are shared between columns.
                                    ' Columns one and three use one type name, columns two, four
                                    ' and five use another, and the score column uses a third.
                                    matrixTable.Columns.Add(EnvironmentProbe.DecodeText(-354074949), Type.GetType(EnvironmentProbe.DecodeText(-354075063)))
                                    matrixTable.Columns.Add(EnvironmentProbe.DecodeText(-354075035), Type.GetType(EnvironmentProbe.DecodeText(-354075031)))
                                    matrixTable.Columns.Add(EnvironmentProbe.DecodeText(-354075132), Type.GetType(EnvironmentProbe.DecodeText(-354075063)))
                                    matrixTable.Columns.Add(EnvironmentProbe.DecodeText(-354075126), Type.GetType(EnvironmentProbe.DecodeText(-354075031)))
                                    matrixTable.Columns.Add(EnvironmentProbe.DecodeText(-354075107), Type.GetType(EnvironmentProbe.DecodeText(-354075031)))
                                    matrixTable.Columns.Add(EnvironmentProbe.DecodeText(-354033322), Type.GetType(EnvironmentProbe.DecodeText(-354075104)))
                                    For _rowIndex = 0 To sourceTable.Rows.Count - 1
                                        newRow = matrixTable.NewRow
                                        newRow(EnvironmentProbe.DecodeText(-354074949)) = sourceTable.Rows(_rowIndex)(EnvironmentProbe.DecodeText(-354074949))
                                        newRow(EnvironmentProbe.DecodeText(-354075035)) = sourceTable.Rows(_rowIndex)(EnvironmentProbe.DecodeText(-354075035))
                                        newRow(EnvironmentProbe.DecodeText(-354075132)) = sourceTable.Rows(_rowIndex)(EnvironmentProbe.DecodeText(-354075132))
                                        newRow(EnvironmentProbe.DecodeText(-354075126)) = sourceTable.Rows(_rowIndex)(EnvironmentProbe.DecodeText(-354075126))
                                        newRow(EnvironmentProbe.DecodeText(-354075107)) = sourceTable.Rows(_rowIndex)(EnvironmentProbe.DecodeText(-354075107))
                                        ' The score is the normalised pointwise mutual information
                                        ' log2(p(xy)/(p(x)p(y))) / -log2(p(xy)). Each p is a
                                        ' column value divided by totalCount. Example: with a
                                        ' total of 100, a second column of 10, a fifth of 20 and a
                                        ' fourth of 25, the ratio is 0.1/0.05 = 2, giving log2 =
                                        ' 1, divided by 3.32 = 0.301. A second column equal to
                                        ' totalCount makes the divisor zero, and Double division
                                        ' then gives infinity or NaN.
                                        scoreValue = Math.Log(newRow(EnvironmentProbe.DecodeText(-354075035)) / totalCount / (newRow(EnvironmentProbe.DecodeText(-354075107)) / totalCount * newRow(EnvironmentProbe.DecodeText(-354075126)) / totalCount)) / Math.Log(2) / -(Math.Log(newRow(EnvironmentProbe.DecodeText(-354075035)) / totalCount) / Math.Log(2))
                                        ' Negative scores are clamped to 0, so stored scores lie
                                        ' between 0 and 1 for finite input. NaN fails the
                                        ' less-than test and is stored unchanged.
                                        Dim isNegative As Boolean = (scoreValue < 0)
                                        If isNegative Then
                                            scoreValue = 0
                                        End If
                                        newRow(EnvironmentProbe.DecodeText(-354033322)) = scoreValue
                                        matrixTable.Rows.Add(newRow)
                                    Next _rowIndex

                                    AppUtilities.BulkCopyValue(matrixTable, EnvironmentProbe.DecodeText(-354069033))
                                Catch ex As Exception
                                    System.Windows.Forms.MessageBox.Show(ex.Message)
                                End Try
                                resultCode = 15
                            End If
                        End If
                    End If
                End If
            End If
            ' resultCode starts at 0 as a Short local. Only the fallback sets 15, so every other
            ' sort choice runs the command it picked.
            isMatch = (resultCode <> 15)
            If isMatch Then
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If

            commandKey = EnvironmentProbe.DecodeText(-354066716)
            AppUtilities.RunConditionalUpdate(commandKey)
        Else
            ' The pair path first reads a mode value from the second column of a query on
            ' currentName. It then reads a row count into resultCode and passes both values to
            ' BuildSignificantPairs.
            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354075076) & currentName & EnvironmentProbe.DecodeText(-354061197)
            Try
                AppUtilities.FileSizeBytes = 0
                AppUtilities.ReadSecondColumnLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                pairMode = AppUtilities.FileSizeBytes

                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354082307)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                resultCode = AppUtilities.FileSizeBytes

                BuildSignificantPairs(pairMode, resultCode)
                isMatch = AppUtilities.ColumnExists(EnvironmentProbe.DecodeText(-354069443), EnvironmentProbe.DecodeText(-354075035))
                If isMatch Then
                Else

                    AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354082487)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354082438)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354082502) & currentName & EnvironmentProbe.DecodeText(-354061197)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                commandKey = EnvironmentProbe.DecodeText(-354081821)
                AppUtilities.RunConditionalUpdate(commandKey)

                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354081807)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354082064)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                commandKey = EnvironmentProbe.DecodeText(-354081821)
                AppUtilities.RunConditionalUpdate(commandKey)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If

        ' A scalar below 1 means there is nothing to show. The user gets a message, the chart is
        ' hidden and the method ends without drawing.
        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354082257)
        AppUtilities.TotalBytes = 0

        AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
        isMatch = (AppUtilities.TotalBytes < 1)
        If isMatch Then
            MsgBox(UCase(AppUtilities.Messages(1538)) & EnvironmentProbe.DecodeText(-354074392) & SortBox.Text & EnvironmentProbe.DecodeText(-354037057) & AppUtilities.Messages(959) & EnvironmentProbe.DecodeText(-354044420) & UCase(AppUtilities.Messages(322)) & EnvironmentProbe.DecodeText(-354081327) & Str(AppUtilities.StateCodes(48)) & EnvironmentProbe.DecodeText(-354037057) & AppUtilities.Messages(733) & EnvironmentProbe.DecodeText(-354032587) & AppUtilities.Messages(884) & EnvironmentProbe.DecodeText(-354078516) & UCase(AppUtilities.Labels(4)) & EnvironmentProbe.DecodeText(-354081307), MsgBoxStyle.Information, EnvironmentProbe.DecodeText(-354033533))
            ClearButton.Enabled = False
            PrimaryChart.Visible = False
            Cursor.Current = Cursors.Default
        Else
            ClearButton.Enabled = True
            DragButton.Enabled = True
            ExportButton.Enabled = True
            levelValue = AppUtilities.LevelIndex
            ' ColumnCount 2 and all other counts each run their own preparation command before the
            ' second count check.
            isMatch = (AppUtilities.ColumnCount = 2)
            If isMatch Then
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354081298)
            Else
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354081481)
            End If
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' The second scalar is checked with the same empty-result message as the first. A zero
            ' here stops the drawing even though the first check passed.
            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354067309)
            AppUtilities.TotalBytes = 0
            AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
            isMatch = (AppUtilities.TotalBytes < 1)
            If isMatch Then
                MsgBox(UCase(AppUtilities.Messages(1538)) & EnvironmentProbe.DecodeText(-354074392) & SortBox.Text & EnvironmentProbe.DecodeText(-354037057) & AppUtilities.Messages(959) & EnvironmentProbe.DecodeText(-354044420) & UCase(AppUtilities.Messages(322)) & EnvironmentProbe.DecodeText(-354081327) & Str(AppUtilities.StateCodes(48)) & EnvironmentProbe.DecodeText(-354037057) & AppUtilities.Messages(733) & EnvironmentProbe.DecodeText(-354032587) & AppUtilities.Messages(884) & EnvironmentProbe.DecodeText(-354078516) & UCase(AppUtilities.Labels(4)) & EnvironmentProbe.DecodeText(-354081307), MsgBoxStyle.Information, EnvironmentProbe.DecodeText(-354033533))
                ClearButton.Enabled = False
                PrimaryChart.Visible = False
                Cursor.Current = Cursors.Default
            Else
                ClearButton.Enabled = True
                DragButton.Enabled = True
                ' Export is enabled only from 10 rows up. For example, 9 leaves it disabled while
                ' 10 enables it.
                isMatch = (AppUtilities.TotalBytes >= 10)
                If isMatch Then
                    ExportButton.Enabled = True
                    levelValue = AppUtilities.LevelIndex
                Else
                    ExportButton.Enabled = False
                End If

                ' The array has 1001 slots, indexes 0 to 1000. It is filled only when ColumnCount
                ' is not 2.
                Dim chiValues(1000) As Double
                isMatch = (AppUtilities.ColumnCount <> 2)
                If isMatch Then
                    ComputeChiSquare(chiValues)
                End If

                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354081678)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354081738)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                ' The row count is capped at 20 before being spliced into the command. For
                ' example, 35 rows become 20 and 12 stay 12.
                _displayCount = AppUtilities.FileSizeBytes
                isMatch = (_displayCount > 20)
                If isMatch Then
                    _displayCount = 20
                End If

                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354080873) & CStr(_displayCount) & EnvironmentProbe.DecodeText(-354080863)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354080938)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                ' Mode 1 builds the polar plot and mode 2 builds the chart. Modes 3, 4 and any
                ' other value do nothing in this block.
                Select Case _viewMode
                    Case 1
                        BuildPolarPlot()
                    Case 2
                        BuildChart()
                    Case 3
                    Case 4
                End Select
                ' Every mode other than 1 calls BuildChart here. Mode 2 therefore reaches
                ' BuildChart from both blocks, and modes 3 and 4 reach it once.
                isMatch = (_viewMode = 1)
                If isMatch Then

                Else
                    BuildChart()
                End If
                DragButton.Enabled = True
                Cursor.Current = Cursors.Default
            End If
        End If
    End Sub


    ''' <summary>
    ''' PointIndex is zero-based while the label array is read from index 1. For example, clicking
    ''' point 0 reruns the analysis for _pointLabels(1).
    ''' </summary>
    Private Sub ChartPointClicked(ByVal sender As Object, ByVal e As Gigasoft.ProEssentials.EventArg.PointHotSpotEventArgs)
        AppUtilities.Labels(4) = _pointLabels(e.PointIndex + 1)
        RunAnalysis(AppUtilities.Labels(4))
    End Sub

    Private Sub GridCellClicked(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)

        ' A RowIndex of -1 is a header click and is ignored.
        If e.RowIndex = -1 Then Exit Sub

        Dim cellText As String, levelCode As Short
        Dim commandKey As String

        ' MarginPanel is hidden only at level 2 and shown at every other level.
        Dim isLevelTwo As Boolean = (AppUtilities.LevelIndex = 2)
        If isLevelTwo Then
            MarginPanel.Visible = False
        Else
            MarginPanel.Visible = True
        End If

        ' The text comes from the first cell of the grid's current row rather than from
        ' e.RowIndex. It is stored in three places: the selected name, the menu caption and
        ' Labels(4).
        cellText = ResultsGrid.CurrentRow.Cells(0).Value.ToString
        _selectedName = cellText
        HeaderMenu.Items(0).Text = AppUtilities.Messages(1718) & EnvironmentProbe.DecodeText(-354058393) & UCase(cellText)
        AppUtilities.Labels(4) = cellText

        Cursor.Current = Cursors.WaitCursor

        levelCode = AppUtilities.LevelIndex

        ' LevelIndex selects one of five behaviours. Any other value does nothing further, and the
        ' wait cursor is not reset in this method.
        Select Case levelCode

            Case 1

                ' At level 1, a FormatBox showing the Messages(1309) text is switched to the
                ' Messages(363) text before the analysis reruns.
                Dim isFormatMatch As Boolean = (FormatBox.Text = AppUtilities.Messages(1309))
                If isFormatMatch Then

                    FormatBox.Text = AppUtilities.Messages(363)
                End If

                RunAnalysis(AppUtilities.Labels(4))

            Case 2

                StatusLabel.Visible = True
                TitleLabel.Visible = True

                ' At level 2, one keyed update runs before ProcessCode handles the selected name.
                commandKey = EnvironmentProbe.DecodeText(-354080993)

                AppUtilities.RunConditionalUpdate(commandKey)

                ProcessCode(AppUtilities.Labels(4))

            Case 3
                Cursor.Current = Cursors.WaitCursor
                ' At level 3, BoxedFlag follows FormatBox when not paused and UnitComboBox when
                ' paused. Both boxes are compared with the same marker text.
                Dim notPaused As Boolean = (AppUtilities.IsPaused = False)
                If notPaused Then
                    Dim isFormatMarked As Boolean = (FormatBox.Text = EnvironmentProbe.DecodeText(-354060803))
                    If isFormatMarked Then
                        AppUtilities.BoxedFlag = True
                    Else
                        AppUtilities.BoxedFlag = False
                    End If
                Else
                    Dim isUnitMarked As Boolean = (UnitComboBox.Text = EnvironmentProbe.DecodeText(-354060803))
                    If isUnitMarked Then
                        AppUtilities.BoxedFlag = True
                    Else
                        AppUtilities.BoxedFlag = False
                    End If
                End If

                commandKey = EnvironmentProbe.DecodeText(-354041672)
                AppUtilities.RunConditionalUpdate(commandKey)

                commandKey = EnvironmentProbe.DecodeText(-354060321)
                AppUtilities.RunConditionalUpdate(commandKey)

                Dim notPaused2 As Boolean = (AppUtilities.IsPaused = False)
                If notPaused2 Then
                    ' A matching three-character prefix loads the second chart. Otherwise the data
                    ' is plotted and the axes rescaled. The refresh handler runs only in the
                    ' not-paused case.
                    Dim isFormatPrefix As Boolean = (Microsoft.VisualBasic.Left(FormatBox.Text, 3) = EnvironmentProbe.DecodeText(-354080983))
                    If isFormatPrefix Then
                        LoadChart2()
                    Else
                        PlotData()
                        ConfigureAxisScaling()
                    End If
                    OnRefreshClick(Me, New System.EventArgs)
                Else
                    Dim isUnitPrefix As Boolean = (Microsoft.VisualBasic.Left(UnitComboBox.Text, 3) = EnvironmentProbe.DecodeText(-354080983))
                    If isUnitPrefix Then
                        LoadChart2()
                    Else
                        PlotData()
                        ConfigureAxisScaling()
                    End If
                End If

            Case 4
                BuildChart2()

            Case 5

                Dim notPaused3 As Boolean = (AppUtilities.IsPaused = False)
                If notPaused3 Then
                    ' At level 5, the combo text is compared with Messages(595) plus a fixed
                    ' suffix. MeasureComboBox is used when not paused and UnitComboBox when
                    ' paused. A match loads LoadChartData3, and anything else loads LoadChartData.
                    Dim isModeMatch As Boolean = (MeasureComboBox.Text = AppUtilities.Messages(595) & EnvironmentProbe.DecodeText(-354060868))
                    If isModeMatch Then
                        LoadChartData3()
                    Else
                        LoadChartData()
                    End If
                Else
                    Dim isUnitMatch As Boolean = (UnitComboBox.Text = AppUtilities.Messages(595) & EnvironmentProbe.DecodeText(-354060868))
                    If isUnitMatch Then
                        LoadChartData3()
                    Else
                        LoadChartData()
                    End If
                End If

        End Select

    End Sub


End Class
