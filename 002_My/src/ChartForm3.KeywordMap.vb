' Builds an interactive scatter chart of words, each placed by x and y coordinates and weighted by
' its share of a total count, after first preparing database tables through a sequence of SQL
' commands. ShowKeywordMap picks a preparation branch from AppUtilities.ConnectFailureCode,
' FileIndex and a table check, reads a word table into 1-based arrays, and passes them to
' ChartHelpers.ConfigureScatterChart. It then lays per-word annotations, menus, titles and widened
' axis ranges over PrimaryChart. State passes through shared AppUtilities fields (CommandText,
' FileSizeBytes, FileIndex, ConnectFailureCode) and the form fields IsListMode, _annotationTexts,
' SubmenuTitles and _footerText. When IsListMode ends True, a last set of SQL commands runs after
' the chart is shown.
Imports System.Data.SqlClient
Imports Gigasoft.ProEssentials.Enums
Imports Gigasoft.ProEssentials

Partial Friend NotInheritable Class ChartForm3
    Inherits Form

#Region "CMAPS_PEBI"
    ''' <summary>
    ''' Shows a wait cursor for the run and restores the default one at the end. One path returns
    ''' early: when a scalar count comes back below 10, it shows a message, sets ConnectFailureCode
    ''' to 999 and leaves before any chart is built.
    ''' </summary>
    Private Sub ShowKeywordMap()
        ' These split points decide the quadrant colouring in the non-matching label branch.
        ' Nothing in this method assigns them, so they keep their default of 0 and the quadrants
        ' meet at the origin.
        Dim centerX, centerY As Single
        ' Nothing here assigns these either, so the annotation colour built from them is opaque
        ' black.
        Dim labelRed, labelGreen, labelBlue As Short

        Cursor.Current = Cursors.WaitCursor

        ' Preparation runs only when ConnectFailureCode is not 88. With 88 the method goes
        ' straight to reading the word table.
        If AppUtilities.ConnectFailureCode <> 88 Then
            ' FileIndex is reset to 0 before CountRows is called. The later branch that tests
            ' FileIndex sees whatever value it holds after that call.
            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354098197) : AppUtilities.FileIndex = 0 : AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileIndex)

            AppUtilities.Labels(20) = String.Empty

            Dim tableReady As Boolean = False
            ' And, unlike AndAlso, evaluates both operands, so TableExists runs even when
            ' ConnectFailureCode is nonzero.
            If AppUtilities.TableExists(EnvironmentProbe.DecodeText(-354067840)) And AppUtilities.ConnectFailureCode = 0 Then
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354061042))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354068355))
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354156265) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354156336) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                IsListMode = True
                ' Marks the tables as ready so the rebuild branch below is skipped.
                tableReady = True
            End If

            If Not tableReady Then
                ' A code of 0 takes the list-building rebuild. Any other code takes the
                ' decrementing rebuild further down.
                If AppUtilities.ConnectFailureCode = 0 Then
                    IsListMode = True
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354068779))
                    ' A nonzero FileIndex runs a shorter command sequence and keeps IsListMode
                    ' True. A zero FileIndex runs the set-numbered sequence and switches
                    ' IsListMode to False.
                    If AppUtilities.FileIndex <> 0 Then
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354149296))
                        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354149276) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354148454) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354148533) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354148656))
                        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354148634) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354149296))
                    Else
                        IsListMode = False
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354068779))

                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354149296))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354156399))
                        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354156373) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        ' The set number is fixed at 1, so Trim(CStr(setNumber)) splices the text
                        ' "1" into each command built below.
                        Dim setNumber As Short = 1
                        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354156538) + Trim(CStr(setNumber)) + EnvironmentProbe.DecodeText(-354155575) + Trim(CStr(setNumber)) + EnvironmentProbe.DecodeText(-354155605)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354155689) + Trim(CStr(setNumber)) + EnvironmentProbe.DecodeText(-354155575) + Trim(CStr(setNumber)) + EnvironmentProbe.DecodeText(-354155750)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354155840)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354156399))
                        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354148454)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354148656))
                        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354092182) + Trim(CStr(setNumber)) + EnvironmentProbe.DecodeText(-354155921) + Trim(CStr(setNumber)) + EnvironmentProbe.DecodeText(-354155972) + Trim(CStr(setNumber)) + EnvironmentProbe.DecodeText(-354155051)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354155026)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354155110) + Trim(CStr(setNumber)) + EnvironmentProbe.DecodeText(-354155243) + Trim(CStr(setNumber)) + EnvironmentProbe.DecodeText(-354155217)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354155300) + Trim(CStr(setNumber)) + String.Empty
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354148634) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354149296))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354148656))
                    End If
                    ' Only columns from index 1 onward are scanned. Column 0 is left as it is.
                    AppUtilities.LoadColumnValues(AppUtilities.FooterText, Nothing)
                    Dim resultTable As DataTable = AppUtilities.FillDataTable(AppUtilities.FooterText)
                    For _rowIndex = 0 To resultTable.Rows.Count - 1
                        For _columnIndex = 1 To resultTable.Columns.Count - 1
                            ' Convert.ToString turns DBNull into an empty string, so both null and
                            ' empty cells are set to 0.
                            If Convert.ToString(resultTable.Rows(_rowIndex)(_columnIndex)) = String.Empty Then
                                resultTable.Rows(_rowIndex)(_columnIndex) = 0
                            End If
                        Next
                    Next
                Else
                    ' The code is lowered by one before it is spliced into the commands below; for
                    ' example, 5 becomes 4. IsListMode is False on this path.
                    AppUtilities.ConnectFailureCode = CType(AppUtilities.ConnectFailureCode - 1, Int16) : IsListMode = False
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354068779))
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354155444))
                    AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354155427) + CStr(AppUtilities.ConnectFailureCode) + EnvironmentProbe.DecodeText(-354154606)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    ' FileSizeBytes is cleared first, so if the scalar call leaves it unchanged it
                    ' reads 0 and the check below treats it as too small.
                    AppUtilities.FileSizeBytes = 0L : AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354154718) : AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    ' Fewer than 10 ends the method here, after one cleanup update and with the
                    ' code set to 999.
                    If AppUtilities.FileSizeBytes < 10 Then
                        MsgBox(EnvironmentProbe.DecodeText(-354154808)) : AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354155444)) : AppUtilities.ConnectFailureCode = 999 : Exit Sub
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354154762) + CStr(AppUtilities.ConnectFailureCode) + EnvironmentProbe.DecodeText(-354154001)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354154075))
                        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354154057)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354154207)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354154075))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354155444))
                        AppUtilities.LoadColumnValues(AppUtilities.FooterText, Nothing)
                    End If
                End If

                ' This runs after either rebuild branch, whether the code was 0 or nonzero.
                ReportExporter2.RunScalingAnalysis(EnvironmentProbe.DecodeText(-354154264))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354068355))
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354154244)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354041315))
                ' Resetting to 0 means the next call does not take the decrementing branch unless
                ' something sets the code again.
                AppUtilities.ConnectFailureCode = 0
            End If
        End If

        ' LastErrorCode is cleared before the chart data is read.
        AppUtilities.Threshold = AppUtilities.Threshold : AppUtilities.LastErrorCode = 0

        ' Each array has slots 0 to 500 and is used from index 1, leaving slot 0 unused. Only
        ' words is resized below; the coordinate and frequency arrays stay at 501 slots.
        Dim xValues(500), yValues(500) As Double, pointLabels(500) As String, frequencies(500) As Double, words(50) As String

        ' Clears slots 1 to 50. Slot 0 stays Nothing.
        For _rowIndex = 1 To 50 Step 1
            words(_rowIndex) = String.Empty
        Next

        ' The total is read as a long and narrowed with CInt. It is the divisor for every share,
        ' so a total of 0 makes each share infinite, or NaN for a zero count.
        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354156038) : AppUtilities.FileSizeBytes = 0L : AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes) : Dim totalCount As Integer = CInt(AppUtilities.FileSizeBytes)

        ' The columns are read by position: 1 is the word, 2 is x, 3 is y and 4 is the count.
        ' Column 0 is not used.
        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354154314) : Dim wordTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' TabIndex holds the row count as an Int16.
        Dim rowCount As Integer = wordTable.Rows.Count : AppUtilities.TabIndex = CType(rowCount, Int16)
        SecondaryChart.Visible = False

        ' ReDim without Preserve gives a fresh array, so the empty strings set above are lost for
        ' this case. Slots 1 to rowCount are filled next.
        If rowCount > 50 Then
            ReDim words(rowCount)
        End If
        ' Sized so slots 1 to rowCount match the word array. Slot 0 is not filled.
        ReDim _annotationTexts(rowCount)

        For _rowIndex = 1 To rowCount Step 1
            ' Table row r-1 goes to array slot r. The values come from Object items through
            ' implicit conversion.
            words(_rowIndex) = wordTable.Rows(_rowIndex - 1).Item(1)

            Dim xCoord As Single = wordTable.Rows(_rowIndex - 1).Item(2)
            xValues(_rowIndex) = xCoord

            Dim yCoord As Single = wordTable.Rows(_rowIndex - 1).Item(3)
            yValues(_rowIndex) = yCoord

            Dim frequency As Integer = wordTable.Rows(_rowIndex - 1).Item(4)
            ' Integer / Integer gives a Double share; for example, a count of 12 out of 400 gives
            ' 0.03.
            frequencies(_rowIndex) = frequency / totalCount

            'find values that are empty add a min value 
            If xValues(_rowIndex) = 0 Then xValues(_rowIndex) = 0.001
            If yValues(_rowIndex) = 0 Then yValues(_rowIndex) = 0.001
            _annotationTexts(_rowIndex) = words(_rowIndex)
        Next

        Dim maxFrequency, minFrequency As Single

        ' These are start values, so the first real share replaces both. With no rows they stay at
        ' -9999 and 9999. Because the variables are Single, the Double shares are rounded when
        ' stored.
        maxFrequency = -9999 : minFrequency = 9999

        For _rowIndex = 1 To rowCount Step 1
            If frequencies(_rowIndex) > maxFrequency Then maxFrequency = frequencies(_rowIndex)
            If frequencies(_rowIndex) < minFrequency Then minFrequency = frequencies(_rowIndex)
        Next

        ' One subset is drawn, with one point per word row.
        Dim subsetCount As Short = 1
        Dim pointCount As Integer = rowCount
        Dim chartOption As String = EnvironmentProbe.DecodeText(-354135487)

        ' Clears earlier chart settings and the cached image before the new configuration is
        ' applied.
        PrimaryChart.PeFunction.Reinitialize() : PrimaryChart.PeFunction.ReinitializeResetImage() : PrimaryChart.PeFunction.Reset()
        PrimaryChart.PeUserInterface.Dialog.Modal = False

        AppUtilities.ApplyStyleSetting(PrimaryChart)
        ' pointLabels is passed with every entry unset; the words are shown through annotations
        ' instead.
        ChartHelpers.ConfigureScatterChart(PrimaryChart, pointLabels, xValues, yValues, frequencies, pointCount, subsetCount, chartOption)

        PrimaryChart.PeColor.QuickStyle = QuickStyle.LightNoBorder

        ' The loop replaces colorRandom with New Random(255) on both passes. The word colours
        ' therefore come from that fixed seed and repeat the same way on every call.
        Dim colorRandom As Random = New Random : Dim seed As Integer = &HFF
        For _rowIndex = 0 To 1
            colorRandom = New Random(seed)
        Next

        For _rowIndex = 1 To rowCount Step 1

            ' Labels(7) matching this fixed text picks the word-cloud style, with size by share
            ' and random colour. Any other value picks quadrant-coloured points with a prefixed
            ' label.
            If AppUtilities.Labels(7) = EnvironmentProbe.DecodeText(-354026392) Then

                ' The annotation index is one less than the array index because the arrays start
                ' at 1 and the annotations at 0.
                PrimaryChart.PeAnnotation.Graph.X(_rowIndex - 1) = xValues(_rowIndex)
                PrimaryChart.PeAnnotation.Graph.Y(_rowIndex - 1) = yValues(_rowIndex)
                ' Maps frequencies onto sizes 0.9 to 3.0. With min 0.01, max 0.05 and a value of
                ' 0.03: 0.5 * 2.1 + 0.9 = 1.95. If every frequency is equal the range is 0 and the
                ' smallest size, 0.9, is used.
                Dim frequencyRange As Double = maxFrequency - minFrequency
                Dim fontSize As Double = If(frequencyRange > 0, (frequencies(_rowIndex) - minFrequency) / frequencyRange, 0) * 2.1 + 0.9
                PrimaryChart.PeAnnotation.Graph.Type(_rowIndex - 1) = 37
                ' The word is shown in upper case.
                PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = words(_rowIndex).ToUpper
                PrimaryChart.PeAnnotation.Graph.InFront(_rowIndex - 1) = CType(2, AnnotationInFront)
                PrimaryChart.PeAnnotation.Graph.FontSize(_rowIndex - 1) = fontSize
                PrimaryChart.PeAnnotation.Graph.Bold(_rowIndex - 1) = True

                PrimaryChart.PeAnnotation.Show = True
                ' Each Next(256) call gives 0 to 255, and three draws are taken per word in row
                ' order.
                Dim col As System.Drawing.Color = System.Drawing.Color.FromArgb(colorRandom.Next(256), colorRandom.Next(256), colorRandom.Next(256))
                PrimaryChart.PeAnnotation.Graph.Color(_rowIndex - 1) = col

                ' The point is white, matching the white graph background set after the loop, so
                ' only the word text stands out.
                PrimaryChart.PeColor.PointColors(0, _rowIndex - 1) = Color.FromArgb(255, 255, 255, 255)
                ' This assignment overrides the earlier True, so words in this branch end up
                ' non-bold.
                PrimaryChart.PeAnnotation.Graph.Bold(_rowIndex - 1) = False
                PrimaryChart.PeAnnotation.Graph.Font(_rowIndex - 1) = EnvironmentProbe.DecodeText(-354097079)
            Else

                PrimaryChart.PeAnnotation.Graph.X(_rowIndex - 1) = xValues(_rowIndex)
                PrimaryChart.PeAnnotation.Graph.Y(_rowIndex - 1) = yValues(_rowIndex)
                PrimaryChart.PeAnnotation.Graph.Type(_rowIndex - 1) = 37

                ' The tests use strict > and <. Zero coordinates were moved to 0.001 and the
                ' centre stays 0, so no point sits on a boundary. For example, (0.4, -0.2) matches
                ' only the second test. Both positive-y quadrants share one text prefix, and both
                ' negative-y quadrants share the other.
                If xValues(_rowIndex) > centerX And yValues(_rowIndex) > centerY Then
                    PrimaryChart.PeColor.PointColors(0, _rowIndex - 1) = Color.FromArgb(200, 255, 0, 0)
                    PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = EnvironmentProbe.DecodeText(-354097044) + words(_rowIndex)
                End If
                If xValues(_rowIndex) > centerX And yValues(_rowIndex) < centerY Then
                    PrimaryChart.PeColor.PointColors(0, _rowIndex - 1) = Color.FromArgb(200, 65, 105, 225)
                    PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = EnvironmentProbe.DecodeText(-354097061) + words(_rowIndex)
                End If
                If xValues(_rowIndex) < centerX And yValues(_rowIndex) > centerY Then
                    PrimaryChart.PeColor.PointColors(0, _rowIndex - 1) = Color.FromArgb(200, 124, 252, 0)
                    PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = EnvironmentProbe.DecodeText(-354097044) + words(_rowIndex)
                End If
                If xValues(_rowIndex) < centerX And yValues(_rowIndex) < centerY Then
                    PrimaryChart.PeColor.PointColors(0, _rowIndex - 1) = Color.FromArgb(200, 255, 165, 0)
                    PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = EnvironmentProbe.DecodeText(-354097061) + words(_rowIndex)
                End If

                PrimaryChart.PeAnnotation.Graph.Color(_rowIndex - 1) = Color.FromArgb(255, labelRed, labelGreen, labelBlue)
                PrimaryChart.PeAnnotation.Graph.InFront(_rowIndex - 1) = CType(2, AnnotationInFront)
                ' This per-row size is overwritten by the value 90 set after the loop.
                PrimaryChart.PeFont.GraphAnnotationTextSize = 1
                PrimaryChart.PeAnnotation.Graph.Bold(_rowIndex - 1) = True
            End If

        Next

        PrimaryChart.PeColor.GraphForeground = Color.FromArgb(255, 0, 0, 255)
        PrimaryChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 255)
        PrimaryChart.PeColor.Desk = Color.FromArgb(255, 255, 255, 255)

        PrimaryChart.PePlot.Option.GraphDataLabels = False
        PrimaryChart.PeAnnotation.Show = True
        PrimaryChart.PeFont.GraphAnnotationTextSize = 90
        PrimaryChart.PeAnnotation.InFront = True

        PrimaryChart.PeUserInterface.Menu.AnnotationControl = True
        PrimaryChart.PePlot.Option.GraphDataLabels = False

        PrimaryChart.PeAnnotation.Graph.Moveable = True : PrimaryChart.PeAnnotation.Graph.BackColor = Color.FromArgb(200, 255, 255, 255)

        PrimaryChart.PeUserInterface.HotSpot.Data = False
        PrimaryChart.PeFont.Label.Bold = True
        ' This later setting replaces the blue foreground set earlier, so the final foreground is
        ' black.
        PrimaryChart.PeColor.GraphForeground = Color.FromArgb(255, 0, 0, 0)

        PrimaryChart.PeUserInterface.HotSpot.GraphAnnotation = True

        ' Bubble plotting is switched on only when IsEnabled is set.
        If AppUtilities.IsEnabled Then
            PrimaryChart.PePlot.Allow.Bubble = True
            PrimaryChart.PePlot.Method = CType(7, SGraphPlottingMethod)
        End If

        ' The first custom menu joins messages 1444, 953 and 744 with a fixed separator.
        Dim firstMenuText As String = AppUtilities.Messages(1444) + EnvironmentProbe.DecodeText(-354044570) + AppUtilities.Messages(953) + EnvironmentProbe.DecodeText(-354044570) + AppUtilities.Messages(744)
        PrimaryChart.PeUserInterface.Menu.CustomMenuText(0) = firstMenuText

        ' Gives slots 0 to rowCount+10, all cleared to empty strings.
        ReDim SubmenuTitles(rowCount + 10)

        For _rowIndex = 0 To rowCount + 10
            SubmenuTitles(_rowIndex) = String.Empty
        Next

        ' The menu is built from a query only for 50 or fewer words in list mode. Otherwise it
        ' gets the single message 1636, with CustomMenu(1, 0) set.
        If (rowCount <= 50) And IsListMode Then
            AppUtilities.CapitalizeWord(AppUtilities.Messages(419)) : AppUtilities.CapitalizeWord(AppUtilities.Messages(1636)) : _footerText = AppUtilities.Messages(419) + EnvironmentProbe.DecodeText(-354029097) + AppUtilities.Messages(1636)

            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354153510)

            ' The adapter opens the connection for Fill if it is closed and closes it again
            ' afterwards.
            Dim adapter As New SqlClient.SqlDataAdapter(AppUtilities.CommandText, AppUtilities.Connection)
            Dim valuesTable As New DataTable : adapter.Fill(valuesTable)

            For _rowIndex = 0 To valuesTable.Rows.Count - 1 Step 1
                ' Result row r goes into slot r+1, so slot 0 stays empty. Each title is also
                ' appended to the menu text after a separator.
                SubmenuTitles(_rowIndex + 1) = Trim(valuesTable.Rows(_rowIndex).Item(0))
                _footerText = _footerText + EnvironmentProbe.DecodeText(-354044570) + SubmenuTitles(_rowIndex + 1)
            Next
            PrimaryChart.PeUserInterface.Menu.CustomMenuText(1) = _footerText
        Else
            _footerText = AppUtilities.Messages(1636) : PrimaryChart.PeUserInterface.Menu.CustomMenuText(1) = _footerText : PrimaryChart.PeUserInterface.Menu.CustomMenu(1, 0) = CType(1, CustomMenu)
        End If

        Dim thirdMenuText As String = AppUtilities.Messages(1455) + EnvironmentProbe.DecodeText(-354044570) + AppUtilities.Messages(953) + EnvironmentProbe.DecodeText(-354044570) + AppUtilities.Messages(744)
        PrimaryChart.PeUserInterface.Menu.CustomMenuText(2) = thirdMenuText

        Dim subTitle As String = String.Empty
        ' Codes 1 to 4 each choose a subtitle. Any other code leaves the subtitle empty.
        Select Case AppUtilities.FileTypeCode
            Case 1
                subTitle = EnvironmentProbe.DecodeText(-354153578)
            Case 2
                subTitle = EnvironmentProbe.DecodeText(-354153659)
            Case 3
                subTitle = EnvironmentProbe.DecodeText(-354153621)
            Case 4
                subTitle = EnvironmentProbe.DecodeText(-354153702)
        End Select
        PrimaryChart.PeUserInterface.HotSpot.Data = True
        ' The title is message 701 followed by the formatted Threshold. Replace with a count of 1
        ' changes only the first match.
        PrimaryChart.PeString.MainTitle = AppUtilities.Messages(701) + Replace(Format(AppUtilities.Threshold, EnvironmentProbe.DecodeText(-354028890)), EnvironmentProbe.DecodeText(-354028885), EnvironmentProbe.DecodeText(-354028877), 1)
        PrimaryChart.PeString.SubTitle = UCase(subTitle)
        PrimaryChart.PeFont.SubTitle.Bold = True
        PrimaryChart.PeFont.SubTitle.Font = EnvironmentProbe.DecodeText(-354030512)
        PrimaryChart.PeFont.MainTitle.Bold = False
        PrimaryChart.PeFont.MainTitle.Font = EnvironmentProbe.DecodeText(-354030512)
        PrimaryChart.PeFont.SizeTitleCntl = 0.8
        ' This later True overrides the earlier False, so the main title ends up bold.
        PrimaryChart.PeFont.MainTitle.Bold = True
        PrimaryChart.PeUserInterface.Menu.ShowLegend = MenuControl.Show
        PrimaryChart.PeUserInterface.Menu.DataPrecision = MenuControl.Show
        PrimaryChart.PeUserInterface.Dialog.PlotCustomization = False
        PrimaryChart.PeUserInterface.Menu.IncludeDataLabels = MenuControl.Show
        PrimaryChart.PeUserInterface.Menu.DataShadow = MenuControl.Show
        PrimaryChart.PeUserInterface.Cursor.PromptTracking = False
        PrimaryChart.PeUserInterface.Allow.Maximization = True : PrimaryChart.Visible = True
        PrimaryChart.PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax
        ' Each axis range grows by a tenth of its max on each side. The min uses the already
        ' raised max; for example, MaxY 10 and MinY 2 become 11 and 2 - 1.1 = 0.9.
        PrimaryChart.PeGrid.Configure.ManualMaxY = PrimaryChart.PeGrid.Configure.ManualMaxY + PrimaryChart.PeGrid.Configure.ManualMaxY / 10
        PrimaryChart.PeGrid.Configure.ManualMinY = PrimaryChart.PeGrid.Configure.ManualMinY - PrimaryChart.PeGrid.Configure.ManualMaxY / 10
        PrimaryChart.PeGrid.Configure.ManualScaleControlX = ManualScaleControl.MinMax
        PrimaryChart.PeGrid.Configure.ManualMaxX = PrimaryChart.PeGrid.Configure.ManualMaxX + PrimaryChart.PeGrid.Configure.ManualMaxX / 10
        PrimaryChart.PeGrid.Configure.ManualMinX = PrimaryChart.PeGrid.Configure.ManualMinX - PrimaryChart.PeGrid.Configure.ManualMaxX / 10
        ' The panel and chart are toggled and refreshed twice so the chart is redrawn with the
        ' margin panel shown.
        SecondaryChart.Visible = False : MarginPanel.Visible = False : PrimaryChart.Visible = True : PrimaryChart.Refresh() : MarginPanel.Visible = True : PrimaryChart.Refresh()

        ' In list mode, follow-up commands run only after the chart is on screen.
        If IsListMode Then
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354067724))

            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354067840))

            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354153784)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354153842)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Assigns value to target and also returns it, so an assignment can be used inside an
    ''' expression; for example, AssignValue(x, 5) sets x to 5 and yields 5.
    ''' </summary>
    Private Shared Function AssignValue(Of T)(ByRef target As T, value As T) As T
        target = value
        Return value
    End Function

    ''' <summary>
    ''' The body is empty, so attaching this handler changes no key behaviour.
    ''' </summary>
    Private Sub HandlePreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs)
    End Sub

    ''' <summary>
    ''' The body is empty, so any event routed here does nothing.
    ''' </summary>
    Private Sub IgnoreEvent(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

#End Region

End Class
