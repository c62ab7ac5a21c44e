' Builds a plain-text matrix report from the table bound to DataGrid and also drives the grid's
' view menu, reload buttons and context menu. ExportReport either takes a similarity matrix over
' all value columns (more than two) or reduces two columns to one distance, then writes labels and
' values graded into bands to a file the user picks and opens it. The view handlers and both
' reload buttons refill or rebind DataGrid and then restyle, colorize and sort it. State is shared
' through AppUtilities (RowLabels, Labels, CommandText, IncludeTotals, FileTypeCode) and through
' whatever table DataGrid is bound to at the moment.
Imports System.ComponentModel

Partial Friend Class MainForm9
    Inherits Form

    ''' <summary>
    ''' Needs at least two grid rows, because cell (1,1) is read as a type string, and a DataTable
    ''' as the grid's DataSource; if the type string contains either of two markers, a message is
    ''' shown and nothing is written.
    ''' </summary>
    Private Sub ExportReport()
        Dim x(,) As Double, rxc As Double = 0, d As Double = 0
        Dim tipomatrice As String = DataGrid.Rows(1).Cells(1).Value.ToString
        Dim ok As Boolean = True

        If tipomatrice.Contains(EnvironmentProbe.GetString(-354028885)) Then ok = False
        If tipomatrice.Contains(EnvironmentProbe.GetString(-354028877)) Then ok = False
        If ok = False Then
            MsgBox(EnvironmentProbe.GetString(-353987668))
            Return
        End If

        Dim dtw As DataTable = New DataTable
        dtw = TryCast(DataGrid.DataSource, DataTable)
        ' RowLabels gets one slot per table column; slot 0 stays unset and slots 1..nc take the
        ' grid's header texts, so the grid columns must be in the same order as the table columns.
        ReDim AppUtilities.RowLabels(dtw.Columns.Count - 1)
        For _rowIndex = 1 To dtw.Columns.Count - 1 : AppUtilities.RowLabels(_rowIndex) = DataGrid.Columns(_rowIndex).HeaderText : Next
        Dim nr As Integer = dtw.Rows.Count
        Dim nc As Integer = dtw.Columns.Count - 1
        Cursor.Current = Cursors.WaitCursor
        Dim zri(nc, nr) As Double : Dim cri(nr) As Integer


        ' With more than two value columns, the matrix from Statistics.ComputeSimilarityMatrix is
        ' copied into x using 1-based indexes, and rxc and d become the thresholds for grading its
        ' cells.
        If nc > 2 Then
            Dim mc(nc, nc) As Double
            Dim sc(nc, nc) As Double
            Call Statistics.ComputeSimilarityMatrix(dtw, mc, sc, True)

            x = New Double(nc, nc) {}
            For _rowIndex = 1 To nc
                For _columnIndex = 1 To nc
                    x(_rowIndex, _columnIndex) = mc(_rowIndex, _columnIndex)
                Next
            Next
            ' Each cell is added twice, once as x(i,j) and once as x(j,i), so after dividing by
            ' nc*nc and then by 2, rxc is the plain mean of all cells, diagonal included; for nc=3
            ' with cells summing to 9, 18/9/2 = 1.
            For _rowIndex = 1 To nc
                For _columnIndex = 1 To nc
                    rxc = rxc + x(_columnIndex, _rowIndex) + x(_rowIndex, _columnIndex)
                Next
            Next
            rxc /= nc * nc : rxc /= 2
            ' d becomes the population standard deviation of every cell around that mean.
            For _rowIndex = 1 To nc
                For _columnIndex = 1 To nc
                    d += Math.Pow(x(_rowIndex, _columnIndex) - rxc, 2)
                Next
            Next
            d = Math.Sqrt(d / (nc * nc))
            ' The mean times 1.5 becomes the lower band edge and rxc + 2d the upper one; with mean
            ' 0.4 and d 0.1, cells at 0.6 or more and at 0.8 or more go into the two upper bands.
            rxc *= 1.5
        Else        '-------------------------------------------------------------------------------
            ' With two value columns, columns 1 and 2 of each row become profiles pr and pc, and
            ' their totals st and ppc decide the rescaling; rxc stays 0 on this path.
            Dim st As Single = 0, ppc As Single = 0, rxc1 As Single = 0, d1 As Single = 0
            Dim pr() As Single = Nothing, pc() As Single = Nothing
            ' Both arrays get nr+1 slots, so index nr stays 0 and adds nothing in the loops that
            ' run up to nr.
            ReDim pr(nr), pc(nr)
            For _rowIndex = 0 To dtw.Rows.Count - 1
                pr(_rowIndex) = CType(dtw.Rows(_rowIndex)(1), Single)
                pc(_rowIndex) = CType(dtw.Rows(_rowIndex)(2), Single)
                st += dtw.Rows(_rowIndex)(1) : ppc += dtw.Rows(_rowIndex)(2)
            Next
            ' The column with the larger total is scaled down to the smaller total, and d1 is
            ' twice that smaller total.
            If st > ppc Then
                For _rowIndex = 0 To nr
                    pr(_rowIndex) *= ppc / st
                Next
                d1 = ppc * 2
            Else
                For _rowIndex = 0 To nr
                    pc(_rowIndex) *= st / ppc
                Next
                d1 = st * 2
            End If
            For _rowIndex = 0 To nr
                rxc1 += Math.Abs(pr(_rowIndex) - pc(_rowIndex))
            Next

            ' d is the summed absolute difference over twice the common total; for columns {3,1}
            ' and {1,1}, pr becomes {1.5,0.5}, the differences sum to 1 and d = 1/4 = 0.25.
            d = rxc1 / d1
        End If

        Dim tit_file As String
        Dim tit_file2 As String
        ' The suggested file name depends on the path taken, with a shared suffix appended.
        If nc > 2 Then
            tit_file2 = EnvironmentProbe.GetString(-353987727)
        Else
            tit_file2 = EnvironmentProbe.GetString(-353987812)
        End If
        tit_file = tit_file2 & EnvironmentProbe.GetString(-354110465)
        Dim m1 As New SaveFileDialog
        m1.FileName = tit_file
        m1.Filter = EnvironmentProbe.GetString(-354109448)
        m1.Title = EnvironmentProbe.GetString(-354109545)
        m1.InitialDirectory = AppUtilities.DataFolderPath
        ' The wait form is closed before the save dialog opens; a cancelled dialog or an empty
        ' name ends the export without writing.
        My.Forms.WaitForm.Close()
        If m1.ShowDialog <> Windows.Forms.DialogResult.OK Or m1.FileName = String.Empty Then Return


        Cursor.Current = Cursors.WaitCursor
        Dim reportPath As String = m1.FileName
        ' The writer below appends, so an existing file is removed first; otherwise the new report
        ' would follow the old contents.
        AppUtilities.DeleteFileIfExists(reportPath)


        Using sw As New IO.StreamWriter(m1.FileName, True)
            sw.WriteLine(EnvironmentProbe.GetString(-354110589))
            sw.WriteLine(EnvironmentProbe.GetString(-354125936))
            sw.WriteLine(EnvironmentProbe.GetString(-353987778))
            sw.WriteLine(EnvironmentProbe.GetString(-353987843))
            sw.WriteLine(EnvironmentProbe.GetString(-354111763))
            ' The header carries the current date and time of day.
            sw.WriteLine(EnvironmentProbe.GetString(-354110874) & Today & EnvironmentProbe.GetString(-354052025) & TimeOfDay)               '* (date and time)
            sw.WriteLine(EnvironmentProbe.GetString(-354110956))
            sw.WriteLine(EnvironmentProbe.GetString(-354110956))

            ' The heading depends on the path taken and on ViewDetailItem.Checked; Str puts a
            ' leading space before a positive nc.
            If nc > 2 Then
                If ViewDetailItem.Checked Then
                    sw.WriteLine(EnvironmentProbe.GetString(-353987926) & Str(nc) & EnvironmentProbe.GetString(-353988000))
                Else
                    sw.WriteLine(EnvironmentProbe.GetString(-353987926) & Str(nc) & EnvironmentProbe.GetString(-353988073))
                End If

                sw.WriteLine(EnvironmentProbe.GetString(-354110956))
                sw.WriteLine(EnvironmentProbe.GetString(-353987131))
                sw.WriteLine(EnvironmentProbe.GetString(-354110956))

            Else
                If ViewDetailItem.Checked Then
                    sw.WriteLine(EnvironmentProbe.GetString(-353987162))
                Else
                    sw.WriteLine(EnvironmentProbe.GetString(-353987324))
                End If

                sw.WriteLine(EnvironmentProbe.GetString(-354110956))

                sw.WriteLine(EnvironmentProbe.GetString(-353987367))

                sw.WriteLine(EnvironmentProbe.GetString(-354110956))
                sw.WriteLine(EnvironmentProbe.GetString(-354110956))

                sw.WriteLine(EnvironmentProbe.GetString(-353987491))
                sw.WriteLine(EnvironmentProbe.GetString(-354110956))
                sw.WriteLine(EnvironmentProbe.GetString(-353987538))

                sw.WriteLine(EnvironmentProbe.GetString(-354110956))

            End If

            sw.WriteLine(EnvironmentProbe.GetString(-354110956))
            sw.WriteLine(EnvironmentProbe.GetString(-354114162))
            sw.WriteLine(EnvironmentProbe.GetString(-353982730))
            ' One line per value column, holding its label in upper case.
            For SeriesIndex = 1 To nc
                sw.WriteLine(EnvironmentProbe.GetString(-353986569) & UCase(AppUtilities.RowLabels(SeriesIndex)) & EnvironmentProbe.GetString(-354114389))
            Next

            sw.WriteLine(EnvironmentProbe.GetString(-353986677))
            ' irw grows by one per series, so row k prints columns 1..k: the lower triangle
            ' including the diagonal.
            Dim irw As Integer = 1
            ' The two-column path builds a 2x2 matrix with d off the diagonal, so the same loop
            ' prints it; its diagonal cells stay 0.
            If nc = 2 Then
                x = New Double(2, 2) {}
                x(1, 2) = d : x(2, 1) = d
            End If
            For SeriesIndex = 1 To nc
                sw.WriteLine(UCase(AppUtilities.RowLabels(SeriesIndex)))
                For _rowIndex = 1 To irw
                    ' Non-zero cells are graded into three bands against rxc and rxc + 2d. On the
                    ' two-column path rxc is 0, so d=0.25 fails 0.25 >= 0.5 but passes 0.25 >= 0
                    ' and lands in the middle band.
                    If x(SeriesIndex, _rowIndex) <> 0 Then
                        If x(SeriesIndex, _rowIndex) >= rxc + d * 2 Then
                            sw.WriteLine(EnvironmentProbe.GetString(-353986649) & Format(x(SeriesIndex, _rowIndex), EnvironmentProbe.GetString(-354025613)) & EnvironmentProbe.GetString(-354114389))
                        ElseIf x(SeriesIndex, _rowIndex) >= rxc Then
                            sw.WriteLine(EnvironmentProbe.GetString(-353986727) & Format(x(SeriesIndex, _rowIndex), EnvironmentProbe.GetString(-354025613)) & EnvironmentProbe.GetString(-354114389))
                        Else
                            sw.WriteLine(EnvironmentProbe.GetString(-353986797) & Format(x(SeriesIndex, _rowIndex), EnvironmentProbe.GetString(-354025613)) & EnvironmentProbe.GetString(-354114389))
                        End If
                    Else
                        ' A zero on the diagonal gets its own line. A zero off the diagonal prints
                        ' with the lowest-band wrapping, using d on the two-column path.
                        If SeriesIndex = _rowIndex Then
                            sw.WriteLine(EnvironmentProbe.GetString(-353986859))
                        Else
                            If nc = 2 Then
                                sw.WriteLine(EnvironmentProbe.GetString(-353986797) & Format(d, EnvironmentProbe.GetString(-354025613)) & EnvironmentProbe.GetString(-354114389))
                            Else
                                sw.WriteLine(EnvironmentProbe.GetString(-353986797) & Format(x(SeriesIndex, _rowIndex), EnvironmentProbe.GetString(-354025613)) & EnvironmentProbe.GetString(-354114389))
                            End If
                        End If
                    End If

                Next
                sw.WriteLine(EnvironmentProbe.GetString(-353986677))
                irw += 1
            Next

            sw.WriteLine(EnvironmentProbe.GetString(-354115623))
            sw.WriteLine(EnvironmentProbe.GetString(-354113641))
            sw.WriteLine(EnvironmentProbe.GetString(-354119672))

            FileClose(3)
            My.Forms.WaitForm.Close()
        End Using

        Cursor.Current = Cursors.Default
        ' Opens the finished report with whatever program the shell links to its file type.
        Process.Start(m1.FileName)
    End Sub

    ''' <summary>
    ''' Like the other view handlers, it acts only when AppUtilities.IsTrialMode is True and the
    ''' item is checked after the click; it reloads the grid, stores a label in Labels(0) after the
    ''' reload, then re-checks the default view.
    ''' </summary>
    Private Sub OnViewAllClicked(sender As Object, e As EventArgs) Handles ViewAllItem.Click

        If AppUtilities.IsTrialMode = False Then Exit Sub

        If ViewAllItem.Checked = True Then
            Cursor.Current = Cursors.WaitCursor
            NotifyCellChanged()
            AppUtilities.Labels(0) = EnvironmentProbe.GetString(-354026392)
            DefaultViewItem.Checked = True
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub OnViewSummaryClicked(sender As Object, e As EventArgs) Handles ViewSummaryItem.Click

        If AppUtilities.IsTrialMode = False Then Exit Sub

        If ViewSummaryItem.Checked = True Then
            Cursor.Current = Cursors.WaitCursor
            NotifyCellChanged()
            DefaultViewItem.Checked = True
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Unlike the all and totals handlers, this one also checks ViewSummaryItem after the reload;
    ''' the both-view handler does the same.
    ''' </summary>
    Private Sub OnViewDetailClicked(sender As Object, e As EventArgs) Handles ViewDetailItem.Click

        If AppUtilities.IsTrialMode = False Then Exit Sub

        If ViewDetailItem.Checked = True Then
            Cursor.Current = Cursors.WaitCursor
            NotifyCellChanged()
            DefaultViewItem.Checked = True
            ViewSummaryItem.Checked = True
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub OnViewTotalsClicked(sender As Object, e As EventArgs) Handles ViewTotalsItem.Click

        If AppUtilities.IsTrialMode = False Then Exit Sub

        If ViewTotalsItem.Checked = True Then
            Cursor.Current = Cursors.WaitCursor
            NotifyCellChanged()
            AppUtilities.Labels(0) = EnvironmentProbe.GetString(-354030486)
            DefaultViewItem.Checked = True
            Cursor.Current = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Shows a message chosen by FileTypeCode; any code other than 2, 3 or 4 gets the same message
    ''' as code 1.
    ''' </summary>
    Private Sub OnLevelInfoClicked(sender As Object, e As EventArgs) Handles LevelInfoItem.Click

        If AppUtilities.IsTrialMode = False Then Exit Sub

        If LevelInfoItem.Checked = True Then
            Cursor.Current = Cursors.WaitCursor

            Select Case AppUtilities.FileTypeCode
                Case 1
                    MsgBox(EnvironmentProbe.GetString(-353986925))
                Case 2
                    MsgBox(EnvironmentProbe.GetString(-353986883))
                Case 3
                    MsgBox(EnvironmentProbe.GetString(-353986983))
                Case 4
                    MsgBox(EnvironmentProbe.GetString(-353987062))
                Case Else
                    MsgBox(EnvironmentProbe.GetString(-353986925))
            End Select


            DefaultViewItem.Checked = True
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub OnViewBothClicked(sender As Object, e As EventArgs) Handles ViewBothItem.Click

        If AppUtilities.IsTrialMode = False Then Exit Sub

        If ViewBothItem.Checked = True Then
            Cursor.Current = Cursors.WaitCursor
            NotifyCellChanged()
            DefaultViewItem.Checked = True
            ViewSummaryItem.Checked = True
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub OnExportClicked2(sender As Object, e As EventArgs) Handles ReportButton.Click

        ExportReport()
    End Sub

    ''' <summary>
    ''' Reassigns MarkerCombo.Text to itself and calls ReloadGridData directly with MarkerCombo as
    ''' sender, so the reload runs whether or not assigning the same text raises a change event.
    ''' </summary>
    Private Sub NotifyCellChanged()

        MarkerCombo.Text = MarkerCombo.Text
        ReloadGridData(MarkerCombo, New EventArgs)
    End Sub

    ''' <summary>
    ''' Dot product over the product of the two norms; for {1,0} and {1,1}, 1/(1*1.414) is about
    ''' 0.707. If either vector is all zeros, the result is 0/0, which is NaN in Double.
    ''' </summary>
    Private Shared Function CosineSimilarity(input As Integer(), output As Integer()) As Double
        Dim product As Double = DotProduct(input, output)
        Dim magnitudeofInput As Double = VectorNorm(input)
        Dim magnitudeofOutput As Double = VectorNorm(output)
        Return product / (magnitudeofInput * magnitudeofOutput)
    End Function

    ''' <summary>
    ''' The length comes from Input, so Output must be at least as long as Input.
    ''' </summary>
    Private Shared Function DotProduct(Input As Integer(), Output As Integer()) As Double
        Dim sum As Double = 0.0
        Dim i As Integer = 0
        While i < Input.Length
            ' The product is an Integer multiplication, widened to Double only when added, so
            ' pairs whose product exceeds Integer range raise OverflowException when overflow
            ' checks are on, which is the VB default.
            sum += Input(i) * Output(i)
            ' Advances i by one; the Math.Max result is discarded.
            Math.Max(Threading.Interlocked.Increment(i), i - 1)
        End While
        Return sum
    End Function

    Private Shared Function VectorNorm(Input As Integer()) As Double
        Return Math.Sqrt(DotProduct(Input, Input))
    End Function


    ''' <summary>
    ''' Runs only when the trial flag is True and ExportFormat is 2, then reloads the grid from a
    ''' fixed command text with IncludeTotals cleared.
    ''' </summary>
    Private Sub OnLoadPrimaryClicked(sender As Object, e As EventArgs) Handles Button17a.Click

        If AppUtilities.IsTrialMode = False Then Exit Sub

        If AppUtilities.ExportFormat <> 2 Then Exit Sub

        AppUtilities.CommandText = EnvironmentProbe.GetString(-353978658)
        AppUtilities.IncludeTotals = False


        Dim dtw As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' DataSource is cleared before Rows.Clear, because clearing rows of a bound DataGridView
        ' throws.
        DataGrid.DataSource = Nothing
        DataGrid.Rows.Clear()
        DataGrid.DataSource = dtw
        For _rowIndex = 1 To DataGrid.Columns.Count - 1
            ' IncludeTotals was just set False, so this handler always applies the second format.
            If AppUtilities.IncludeTotals = True Then
                DataGrid.Columns(_rowIndex).DefaultCellStyle.Format = EnvironmentProbe.GetString(-354028890)
            Else
                DataGrid.Columns(_rowIndex).DefaultCellStyle.Format = EnvironmentProbe.GetString(-353977920)
            End If
        Next
        ' The frozen label column gets 1.5/5 of the grid width, that is 30%.
        DataGrid.Columns(0).Width = DataGrid.Width * 1.5 / 5
        For i As Integer = 1 To DataGrid.Columns.Count - 1
            DataGrid.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        DataGrid.Columns(0).Frozen = True


        ' Cells are colorized before sorting by column 1 in descending order.
        AppUtilities.ColorizeCellsByZScore(DataGrid)
        DataGrid.Sort(DataGrid.Columns(DataGrid.Columns(1).Name), System.ComponentModel.ListSortDirection.Descending)

        DataGrid.Refresh() : DataGrid.Show()

    End Sub

    ''' <summary>
    ''' Same reload steps as OnLoadPrimaryClicked, but with no ExportFormat check and with
    ''' IncludeTotals set, so the first number format applies.
    ''' </summary>
    Private Sub OnLoadSecondaryClicked(sender As Object, e As EventArgs) Handles G_delete.Click

        If AppUtilities.IsTrialMode = False Then Exit Sub

        AppUtilities.IncludeTotals = True
        AppUtilities.CommandText = EnvironmentProbe.GetString(-353978750)

        Dim dtw As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        DataGrid.DataSource = Nothing
        DataGrid.Rows.Clear()
        DataGrid.DataSource = dtw
        For _rowIndex = 1 To DataGrid.Columns.Count - 1
            If AppUtilities.IncludeTotals = True Then
                DataGrid.Columns(_rowIndex).DefaultCellStyle.Format = EnvironmentProbe.GetString(-354028890)
            Else
                DataGrid.Columns(_rowIndex).DefaultCellStyle.Format = EnvironmentProbe.GetString(-353977920)
            End If
        Next
        DataGrid.Columns(0).Width = DataGrid.Width * 1.5 / 5
        For i As Integer = 1 To DataGrid.Columns.Count - 1
            DataGrid.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        DataGrid.Columns(0).Frozen = True

        AppUtilities.ColorizeCellsByZScore(DataGrid)
        DataGrid.Sort(DataGrid.Columns(DataGrid.Columns(1).Name), System.ComponentModel.ListSortDirection.Descending)
        DataGrid.Refresh() : DataGrid.Show()

    End Sub

    ''' <summary>
    ''' A FileTypeCode outside 1 to 4 leaves temp as Nothing when it is passed to MsgBox.
    ''' </summary>
    Private Sub ShowLevelMessage()

        Dim temp As String
        Select Case AppUtilities.FileTypeCode
            Case 1
                temp = EnvironmentProbe.GetString(-353987018)
            Case 2
                temp = EnvironmentProbe.GetString(-353986091)
            Case 3
                temp = EnvironmentProbe.GetString(-353986064)
            Case 4
                temp = EnvironmentProbe.GetString(-353986145)
        End Select
        MsgBox(temp)


    End Sub

    Private Sub OnExportMenuClicked(sender As Object, e As EventArgs)

        ExportReport()
    End Sub

    ''' <summary>
    ''' The first loop sets item 1 again for each column, so only the last column's header decides
    ''' it. The second loop then disables items 1 and 4 if any header starts with the prefix that
    ''' LoadDataIntoGrid gives its numbered columns. More than 50 columns disables item 1 in any
    ''' case.
    ''' </summary>
    Private Sub UpdateMenuItemsForColumns(sender As Object, e As CancelEventArgs) Handles ListMenu.Opening


        For Each col As DataGridViewColumn In DataGrid.Columns

            If col.HeaderText.StartsWith(EnvironmentProbe.GetString(-353986236)) = True Then
                ListMenu.Items(1).Enabled = False
            Else
                ListMenu.Items(1).Enabled = True
            End If
        Next
        For Each col As DataGridViewColumn In DataGrid.Columns

            If col.HeaderText.StartsWith(EnvironmentProbe.GetString(-353979030)) = True Then
                ListMenu.Items(1).Enabled = False
                ListMenu.Items(4).Enabled = False
            End If
        Next
        If DataGrid.Columns.Count > 50 Then ListMenu.Items(1).Enabled = False

    End Sub

    ''' <summary>
    ''' Renames columns 0 and 1 and gives columns from 2 on a prefix plus i-1, so column 2 ends in
    ''' 1; that prefix is the one the context menu checks.
    ''' </summary>
    Private Sub LoadDataIntoGrid(ByRef dtw As DataTable, ByRef mode As String)


        dtw.Columns(0).ColumnName = EnvironmentProbe.GetString(-354046326).ToString
        dtw.Columns(1).ColumnName = EnvironmentProbe.GetString(-353986232).ToString
        For i As Integer = 2 To dtw.Columns.Count - 1
            dtw.Columns(i).ColumnName = EnvironmentProbe.GetString(-353979030) & (i - 1).ToString
        Next

        ' The mode compared here is the same string OnViewAllClicked stores in Labels(0); in that
        ' mode, negative numeric cells of the passed table are replaced by their absolute values.
        If mode = EnvironmentProbe.GetString(-354026392) Then
            For Each rig As DataRow In dtw.Rows
                For Each col As DataColumn In dtw.Columns
                    If IsNumeric(rig(col)) AndAlso CDbl(rig(col)) < 0 Then
                        rig(col) = Math.Abs(CDbl(rig(col)))
                    End If
                Next
            Next
        End If

        ' The grid is hidden while it is rebound, and it is shown again only after formatting and
        ' sorting.
        DataGrid.DataSource = Nothing : DataGrid.Rows.Clear()
        DataGrid.Visible = False


        DataGrid.DataSource = Nothing : DataGrid.Rows.Clear()
        DataGrid.DataSource = dtw

        ' Format and right alignment start at column 2, so column 1 keeps the grid's defaults.
        For _rowIndex = 2 To DataGrid.Columns.Count - 1
            DataGrid.Columns(_rowIndex).DefaultCellStyle.Format = EnvironmentProbe.GetString(-354028890)
        Next
        DataGrid.Columns(0).Width = DataGrid.Width * 1.5 / 5

        For i As Integer = 2 To DataGrid.Columns.Count - 1
            DataGrid.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next

        ' Sorts by column 2 in descending order and hides the three charts, so only the grid
        ' shows.
        DataGrid.Sort(DataGrid.Columns(DataGrid.Columns(2).Name), System.ComponentModel.ListSortDirection.Descending)
        SurfaceChart.Visible = False
        ThreeDChart.Visible = False
        PegoChart.Visible = False


        DataGrid.Refresh()


        DataGrid.Visible = True
        ' Cell colors are reset after the grid is visible again, then the label column is frozen.
        ResetCellColors(Me, New System.EventArgs)
        DataGrid.Columns(0).Frozen = True

        PreviewPanel.Visible = True
        DataGrid.Visible = True

    End Sub

End Class
