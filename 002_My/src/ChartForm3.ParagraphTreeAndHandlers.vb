' Holds ChartForm3's list-building routine and several grid, chart and button handlers. BuildChart
' runs a fixed chain of commands on tables picked by tableSuffix, numbers the distinct values,
' loads word/value pairs into an ItemTable, links its entries through two index arrays, saves the
' result to a file, then writes a summary into LastError for ExportSummaryReport. The handlers
' share form-wide state: LevelIndex decides what each click or paint does, the Labels array
' carries text into and out of the dialogs they open, and LastErrorCode and ConnectFailureCode
' bring result codes back. CommandText and FileSizeBytes serve as scratch for every step, so each
' step overwrites them before reading them.
Imports System.ComponentModel
Imports Gigasoft.ProEssentials
Imports Gigasoft.ProEssentials.Enums
Imports Gigasoft.ProEssentials.EventArg
Imports Syncfusion.Licensing
Imports Microsoft.VisualBasic.CompilerServices

Partial Friend NotInheritable Class ChartForm3
    Inherits Form

    ''' <summary>
    ''' The steps run in a fixed order because each command works on what the previous ones left
    ''' behind; moving a step changes the numbers that later steps read.
    ''' </summary>
    Private Sub BuildChart(ByRef tableSuffix As String)
        CommandText = EnvironmentProbe.dgh(-354091742) & tableSuffix & EnvironmentProbe.dgh(-354061197)
        Dim maxIndex As Integer
        Dim linkTable, numberTable As DataTable
        Dim linkIndex() As Integer
        Dim secondCount, itemCount, firstCount As Integer
        Dim pairTable As DataTable
        Dim nextIndex() As Integer
        Dim prefix As String
        Dim newRow As DataRow
        Dim tableNumber As Short
        Dim distinctTable As DataTable
        Dim words() As String
        Dim values() As Integer
        Dim items As ItemTable
        Dim countValue, extra As Integer
        Dim outputPath As String

        Dim firstTable As DataTable = FillDataTable(CommandText)
        ' Only the first cell of the first row is used; an empty result throws here, before any
        ' update has run.
        tableNumber = firstTable.Rows(0).Item(0)
        prefix = EnvironmentProbe.dgh(-354091777)
        RunConditionalUpdate(prefix)
        CommandText = EnvironmentProbe.dgh(-354091891) & tableNumber & EnvironmentProbe.dgh(-354091927)
        ExecuteNonQuery(CommandText)
        CommandText = EnvironmentProbe.dgh(-354092009)
        ExecuteNonQuery(CommandText)
        CommandText = EnvironmentProbe.dgh(-354091052)
        ' Reset so a stale value from an earlier step is never taken as the starting offset.
        FileSizeBytes = 0
        ReadFirstLong(CommandText, FileSizeBytes)
        prefix = EnvironmentProbe.dgh(-354091130)
        RunConditionalUpdate(prefix)
        CommandText = EnvironmentProbe.dgh(-354091115)
        distinctTable = FillDataTable(CommandText)
        CommandText = EnvironmentProbe.dgh(-354091169)
        ExecuteNonQuery(CommandText)

        numberTable = New DataTable()
        numberTable.Columns.Add(EnvironmentProbe.dgh(-354091248))
        numberTable.Columns.Add(EnvironmentProbe.dgh(-354091227))

        ' Each distinct value gets a number continuing on from FileSizeBytes: with FileSizeBytes
        ' 10 and three distinct rows, the numbers are 11, 12 and 13.
        For _rowIndex = 0 To distinctTable.Rows.Count - 1
            newRow = numberTable.NewRow
            newRow(EnvironmentProbe.dgh(-354091248)) = distinctTable.Rows(_rowIndex).Item(0)
            newRow(EnvironmentProbe.dgh(-354091227)) = _rowIndex + 1 + FileSizeBytes
            numberTable.Rows.Add(newRow)
        Next

        Call BulkCopyValue(numberTable, EnvironmentProbe.dgh(-354091130))
        CommandText = EnvironmentProbe.dgh(-354091222)
        ExecuteNonQuery(CommandText)

        CommandText = EnvironmentProbe.dgh(-354091345)
        FileSizeBytes = 0
        ReadFirstLong(CommandText, FileSizeBytes)
        ' The value read is incremented, so the next command receives the number one past the
        ' current one.
        FileSizeBytes += 1
        CommandText = EnvironmentProbe.dgh(-354091431) & FileSizeBytes & ""
        ExecuteNonQuery(CommandText)
        CommandText = EnvironmentProbe.dgh(-354091513)
        firstCount = 0
        ReadFirstLong(CommandText, firstCount)

        CommandText = EnvironmentProbe.dgh(-354091467)
        secondCount = 0
        CountRows(CommandText, secondCount)
        prefix = EnvironmentProbe.dgh(-354091130)
        RunConditionalUpdate(prefix)

        CommandText = EnvironmentProbe.dgh(-354098708)
        maxIndex = 0
        ReadFirstLong(CommandText, maxIndex)
        CommandText = EnvironmentProbe.dgh(-354098784)
        FileSizeBytes = 0
        TryExecuteScalarInt(CommandText, FileSizeBytes)
        countValue = CInt(FileSizeBytes)
        itemCount = countValue
        ' Both arrays get itemCount + 1 slots; slot 0 stays unused because the loop below fills
        ' them from index 1, so a pairTable with more than itemCount rows throws.
        ReDim words(itemCount)
        ReDim values(itemCount)

        CommandText = EnvironmentProbe.dgh(-354098877)
        pairTable = FillDataTable(CommandText)
        For _rowIndex = 0 To pairTable.Rows.Count - 1
            ' Each cell goes through a late-bound call to a Microsoft.VisualBasic.Strings member
            ' whose name comes from dgh, and the result is stored one-based.
            words(_rowIndex + 1) = CStr(NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.dgh(-354037125), New Object() {pairTable.Rows(_rowIndex).Item(0)}, Nothing, Nothing, Nothing))
            values(_rowIndex + 1) = CInt(NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.dgh(-354037125), New Object() {pairTable.Rows(_rowIndex).Item(1)}, Nothing, Nothing, Nothing))
        Next

        ' For example, maxIndex 120 and itemCount 100 give extra 20, so LastErrorCode is 21 while
        ' ItemTable is built.
        extra = maxIndex - itemCount

        ReDim nextIndex(maxIndex)
        ReDim linkIndex(maxIndex)

        ' These two shared codes hold 250 and extra + 1 only while the ItemTable constructor runs
        ' and are set back to 0 right after it.
        ConnectFailureCode = 250
        LastErrorCode = extra + 1
        items = New ItemTable(itemCount, words, values)
        ConnectFailureCode = 0
        LastErrorCode = 0

        CommandText = EnvironmentProbe.dgh(-354098929)
        linkTable = FillDataTable(CommandText)
        ' Each row is read as a chain of one-based indices: for a row (3, 7, 9), nextIndex(2)=3,
        ' nextIndex(6)=7, nextIndex(8)=9, linkIndex(2)=7 and linkIndex(6)=9, while linkIndex(8)
        ' gets no successor because 9 sits in the last column. Any value outside 1 to maxIndex + 1
        ' throws.
        For _rowIndex = 0 To linkTable.Rows.Count - 1
            For _columnIndex = 0 To linkTable.Columns.Count - 1
                nextIndex(linkTable.Rows(_rowIndex).Item(_columnIndex) - 1) = linkTable.Rows(_rowIndex).Item(_columnIndex)
                If _columnIndex <= linkTable.Columns.Count - 2 Then
                    linkIndex(linkTable.Rows(_rowIndex).Item(_columnIndex) - 1) = linkTable.Rows(_rowIndex).Item(_columnIndex + 1)
                End If
            Next
        Next

        ' The last slot points one past the end, like the end marker set below.
        nextIndex(maxIndex) = maxIndex + 1

        ' Links still 0 become maxIndex + 1, the end marker; in the example above with maxIndex 9,
        ' linkIndex(8) becomes 10. Slot 0 is left as it is, and the last slot is forced back to 0
        ' afterwards.
        For _rowIndex = 1 To linkIndex.Length - 1
            If linkIndex(_rowIndex) = 0 Then linkIndex(_rowIndex) = maxIndex + 1
        Next
        linkIndex(maxIndex) = 0

        ' Select runs for every slot from 0 to maxIndex in order. A failure stops the remaining
        ' calls, but it is only shown in a message box, and the save below still runs.
        Try
            For _rowIndex = 0 To maxIndex
                items.[Select](nextIndex(_rowIndex), linkIndex(_rowIndex))
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ExportBuffer = String.Empty
        outputPath = NetworkTimeText + EnvironmentProbe.dgh(-354098990)
        ' Removing the old file first means Save starts with no earlier copy; the file then exists
        ' only until the second DeleteFileIfExists.
        DeleteFileIfExists(outputPath)
        items.Save(outputPath)
        DeleteFileIfExists(outputPath)

        ' Str puts a leading space before non-negative numbers, so every number in the summary
        ' starts with a space, and secondCount appears twice. The table number is shown as
        ' tableNumber + 1.
        LastError = EnvironmentProbe.dgh(-354029760) + UCase(DomainName) + EnvironmentProbe.dgh(-354098956) + Str(tableNumber + 1) + EnvironmentProbe.dgh(-354099012) + Str(firstCount) + EnvironmentProbe.dgh(-354099127) + Str(secondCount) + EnvironmentProbe.dgh(-354099091) + Str(secondCount) + EnvironmentProbe.dgh(-354099162) + UCase(tableSuffix) + EnvironmentProbe.dgh(-354099142)
        ExportSummaryReport(tableSuffix)

        prefix = EnvironmentProbe.dgh(-354091777)
        RunConditionalUpdate(prefix)
    End Sub

    Private Sub OnCellContextMenuStripNeeded(sender As Object, e As DataGridViewCellContextMenuStripNeededEventArgs)
    End Sub

    Private Sub OnCellPaintingDrawBar(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGrid.CellPainting
        Dim bar As Rectangle
        ' Unless ButtonCaptions(16) matches this dgh text, bars are drawn only at LevelIndex 3
        ' with SortBox showing ButtonCaptions(4).
        If ButtonCaptions(16) <> EnvironmentProbe.dgh(-354098237) Then
            If LevelIndex <> 3 Then Exit Sub
            If SortBox().Text <> ButtonCaptions(4) Then Exit Sub
        End If
        ' Header cells (-1 indexes) and the new-row placeholder are left to default painting.
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex < 0 Then Exit Sub
        If DataGrid().Rows(e.RowIndex).IsNewRow Then Exit Sub
        If DataGrid().Columns(e.ColumnIndex).Name = EnvironmentProbe.dgh(-354091618) Then
            ' Set before drawing, so a bar of width 0 leaves the cell unpainted.
            e.Handled = True
            ' The bar's value comes from the column just left of the bar column, and the maximum
            ' is taken over every row each time a cell is painted.
            Dim maxValue As Integer = CInt(DataGrid().Rows.Cast(Of DataGridViewRow).Max(Function(gridRow) gridRow.Cells(e.ColumnIndex - 1).Value))
            Dim cellValue As Integer = CInt(DataGrid().Rows(e.RowIndex).Cells(e.ColumnIndex - 1).Value)

            bar = e.CellBounds
            ' The width scales to the largest value: a 200-pixel cell with value 30 and maximum
            ' 120 gets a 50-pixel bar. A maximum of 0 gives no bar instead of a division by zero.
            bar.Width = If(maxValue = 0, 0, bar.Width * cellValue / maxValue)
            If bar.Width > 0 Then
                ' An angle of 90 makes the gradient run vertically, from WhiteSmoke at the top to
                ' Blue at the bottom.
                Using brush = New Drawing2D.LinearGradientBrush(bar, Color.WhiteSmoke, Color.Blue, 90.0F)

                    e.Graphics.FillRectangle(Brushes.WhiteSmoke, e.CellBounds)
                    e.Graphics.FillRectangle(brush, bar)
                End Using
            End If
        End If
    End Sub

    Private Sub OnMouseShowContextMenu(sender As Object, e As MouseEventArgs) Handles DragButton.MouseClick
        ' The menu opens at the click point, in coordinates relative to the clicked control.
        RowMenu().Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub OnSearchClick(sender As Object, e As EventArgs)
        Dim count As Long
        ' At level 3 the search goes through ChoiceDialog4 and MainForm5; at any other level it
        ' opens SimilarityForm.
        If LevelIndex = 3 Then
            Labels(1) = Labels(1)
            If Labels(1) = String.Empty Then
                LastError = EnvironmentProbe.dgh(-354029760) + UCase(DomainName) + EnvironmentProbe.dgh(-354061308) + Labels(4)
            Else
                LastError = EnvironmentProbe.dgh(-354029760) + UCase(DomainName) + EnvironmentProbe.dgh(-354029097) + Labels(3) + EnvironmentProbe.dgh(-354098224)
            End If
            Labels(20) = String.Empty
            If TableExists(EnvironmentProbe.dgh(-354062544)) = True Then
                CommandText = EnvironmentProbe.dgh(-354098197)
                FileIndex = 0
                CountRows(CommandText, FileIndex)
                Labels(20) = String.Empty
                Dim dialog As New ChoiceDialog4
                dialog.ShowDialog()
                ' A LastErrorCode of 3 left by the dialog ends the handler before MainForm5 is
                ' shown.
                If LastErrorCode = 3 Then Exit Sub
                ConnectFailureCode = Val(Strings.Left(Labels(19), 2)) 'PER ACCEDERE SOLO AL VALORE NUMERICO!
                Labels(19) = String.Empty
                ' Shifts the chosen number to zero-based: "05…" gives 5, then 4. An empty
                ' Labels(19) gives -1, so no lookup runs.
                ConnectFailureCode -= 1
                If ConnectFailureCode >= 0 Then
                    CommandText = EnvironmentProbe.dgh(-354098264) & ConnectFailureCode & EnvironmentProbe.dgh(-354098334)
                    Dim codes As DataTable = FillDataTable(CommandText)
                    Labels(20) = codes.Rows(0).Item(0)
                End If
                ConnectFailureCode = 0
            End If
            My.Forms.MainForm5.ShowDialog()
            EndIndex = 3
            Labels(20) = String.Empty
        Else
            CommandText = EnvironmentProbe.dgh(-354098309)
            FileSizeBytes = 0
            TryExecuteScalarInt(CommandText, FileSizeBytes)
            count = FileSizeBytes
            ' A search needs at least one counted row and non-empty Labels(5) and Labels(6).
            If count < 1 Or Labels(5) = String.Empty Or Labels(6) = String.Empty Then
                MsgBox(EnvironmentProbe.dgh(-354098389))
            Else
                Cursor.Current = Cursors.WaitCursor
                ' Labels(8) is parked in Labels(11) while the dialog runs with a different value,
                ' then restored.
                Labels(11) = Labels(8)
                Labels(8) = EnvironmentProbe.dgh(-354098484)
                My.Forms.SimilarityForm().Height = 250
                My.Forms.SimilarityForm().GetResultList().Height = 200
                My.Forms.SimilarityForm().ShowDialog()
                My.Forms.SimilarityForm().Close()
                Labels(8) = Labels(11)
                Labels(11) = String.Empty
                Cursor.Current = Cursors.Default
            End If
        End If
    End Sub

    Private Sub OnReloadClick(sender As Object, e As EventArgs) Handles RefreshButton.Click
        Call LoadChartData2()
    End Sub

    Private Sub OnAnnotationHotSpotClicked(sender As Object, e As GraphAnnotHotSpotEventArgs) Handles PrimaryChart.PeGraphAnnotHotSpot
        If LevelIndex = 2 Then Exit Sub
        ' Levels 2 and 5, and level 3 with these formats, ignore hotspot clicks.
        If LevelIndex = 3 And (FormatBox().Text = EnvironmentProbe.dgh(-354060803) Or FormatBox().Text = ButtonCaptions(15)) Then Exit Sub
        If LevelIndex = 3 And FormatBox().Text = Messages(1309) Then Exit Sub
        If LevelIndex = 5 Then Exit Sub
        If LevelIndex = 4 And Not IsReady Then
            Cursor.Current = Cursors.WaitCursor
            If LevelIndex = 4 And BlueValue <> 1 Then
                ' This branch reads _annotationTexts at AnnotationIndex + 1, while the other
                ' branch reads AnnotationIndex itself.
                Labels(4) = _annotationTexts(e.AnnotationIndex + 1)

                Labels(8) = EnvironmentProbe.dgh(-354086554)
                Labels(10) = Labels(4)
                If Labels(10) = String.Empty Then Exit Sub

                Dim dialog As New SimilarityForm
                dialog.ShowDialog()

                ' A LastErrorCode of 622 from SimilarityForm means there are results to load into
                ' ResultsGrid.
                If LastErrorCode = 622 Then
                    CommandText = EnvironmentProbe.dgh(-354086550)
                    Dim resultTable As DataTable = FillDataTable(CommandText)

                    ' The data source is detached before Rows.Clear, because a bound grid's rows
                    ' cannot be cleared directly.
                    ResultsGrid().DataSource = Nothing
                    ResultsGrid().Rows.Clear()
                    ResultsGrid().DataSource = resultTable

                    ' Columns take 75% and 20% of the grid width: a 400-pixel grid gives 300 and
                    ' 80.
                    ResultsGrid().Columns(0).Width = CInt(ResultsGrid().Width * 75 / 100)
                    ResultsGrid().Columns(1).Width = CInt(ResultsGrid().Width * 20 / 100)

                    ResultsGrid().Columns(0).ReadOnly = True
                    ResultsGrid().Columns(1).ReadOnly = True

                    ResultsGrid().Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    ResultsGrid().Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    ResultsGrid().Cursor = Cursors.Hand

                    If ConnectFailureCode = 98 Then
                        Labels(6) = Labels(12)
                        BuildChart2()
                    Else
                        HandleActionClick(FormatBox(), New EventArgs)
                    End If
                End If
                Labels(10) = String.Empty
                ' Labels(6) must take Labels(12) before Labels(12) is cleared on the next line.
                Labels(6) = Labels(12)
                Labels(12) = String.Empty
                Labels(11) = String.Empty
                Labels(8) = String.Empty
                PrimaryChart().PeAnnotation.Graph.Moveable = False
            End If
            Cursor.Current = Cursors.Default
        Else
            Labels(4) = _annotationTexts(e.AnnotationIndex)
            ' Outside level 4 before IsReady, only double clicks act; a single click only sets
            ' Labels(4).
            If e.DoubleClick = True Then
                Select Case LevelIndex
                    Case Is < 3
                        ' ConnectFailureCode is 88 only while ApplyTitleChange runs.
                        ConnectFailureCode = 88
                        ApplyTitleChange(Me, New EventArgs)
                        ConnectFailureCode = 0
                    Case 3
                        If FormatBox().Text = EnvironmentProbe.dgh(-354060803) Or FormatBox().Text = ButtonCaptions(15) Then
                            LoadChart2()
                        ElseIf FormatBox().Text = UCase(Messages(796)) Or FormatBox().Text = UCase(Messages(890)) Then
                            PlotData()
                            ConfigureAxisScaling()
                        End If
                    ' Level 4 gets here only when IsReady is true, because level 4 with IsReady
                    ' false takes the first branch.
                    Case 4
                        BuildChart2()
                End Select
            End If
        End If
    End Sub

End Class
