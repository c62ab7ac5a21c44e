' Handles the chart form's buttons and fills its primary chart. One action shows a selection
' dialog, then either exports a report or prepares the grid. Another opens the chart popup menu.
' The export action either opens a heat-map dialog or writes a square matrix of labels and values
' to a delimited text file. The loader plots queried points as an annotated scatter chart. State
' is shared through AppUtilities fields (CommandText, FileIndex, BaselineMatrix, Labels,
' LastError) and form fields such as _rowIndex and _pointLabels, and arrays are used from index 1
' with slot 0 left unused.
Imports System.IO
Imports System.Text
Imports Gigasoft.ProEssentials
Imports Gigasoft.ProEssentials.Enums

Partial Friend NotInheritable Class ChartForm3
    Inherits Form

#Region "  Variables declaration  "

#End Region

#Region "  Form routines - Do the work   "
    Private Sub OnConfigureClick(sender As Object, e As EventArgs)
        frmSelect.Text = EnvironmentProbe.GetString(-354136880)
        frmSelect.ShowDialog()
        Dim exportKind As Integer
        ' A LastErrorCode of 3 after the dialog closes is cleared and ends the handler with no
        ' further work; any other value builds the status text in LastError and goes on to the
        ' export or grid step.
        If AppUtilities.LastErrorCode = 3 Then
            AppUtilities.LastErrorCode = 0
        Else
            AppUtilities.Labels(1) = AppUtilities.Labels(1)
            ' An empty Labels(1) gives the shorter status text; otherwise Labels(3) is inserted
            ' between the upper-cased domain name and the closing text.
            If AppUtilities.Labels(1) = "" Then
                AppUtilities.LastError = EnvironmentProbe.GetString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-354136835)
            Else
                AppUtilities.LastError = EnvironmentProbe.GetString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-354029097) & AppUtilities.Labels(3) & EnvironmentProbe.GetString(-354136835)
            End If
            exportKind = 5
            ' IsHighlighted works as a first-run flag: the first call runs ExportReport with kind
            ' 5 and sets the flag, and every later call goes to PrepareGrid instead.
            If Not AppUtilities.IsHighlighted Then
                ReportExporter2.ExportReport(exportKind)
                AppUtilities.IsHighlighted = True
            Else
                PrepareGrid()
            End If
        End If
    End Sub

    ''' <summary>
    ''' VB Mod keeps the sign of the dividend, so -3 Mod 2 is -1; testing &lt;&gt; 0 rather than = 1
    ''' makes negative odd numbers return True as well.
    ''' </summary>
    Public Shared Function IsOdd(value As Integer) As Boolean
        Return value Mod 2 <> 0
    End Function

    ''' <summary>
    ''' Each visible chart gets its popup menu opened at (1, 1); if both charts are visible, both
    ''' menus open in turn.
    ''' </summary>
    Private Sub OnPopupMenuClick(sender As Object, e As EventArgs) Handles PrintButton.Click
        If PrimaryChart.Visible Then
            PrimaryChart.PeFunction.Dialog.PopupMenu(1, 1)
        End If
        If SecondaryChart.Visible Then
            SecondaryChart.PeFunction.Dialog.PopupMenu(1, 1)
        End If
    End Sub

    Private Sub OnExportClick(sender As Object, e As EventArgs) Handles ExportButton.Click
        Dim firstCount, secondCount As Integer
        Dim line As String
        Dim j As Integer
        Dim separator As String
        Dim saveDialog As SaveFileDialog
        Dim sequenceCodes() As String
        Dim startValues(), endValues() As Single
        Dim groupCounts() As Integer
        Dim transitions(,) As Double
        Dim answer As Short
        Dim pairMatrix(,) As Integer
        Dim tripleMatrix(,,) As Integer
        Dim totals() As Integer

        ' In paused mode the filter text goes to the heat-map dialog through Labels(39), which is
        ' cleared when the combo box is empty, and the percent option is selected before the
        ' dialog opens.
        If AppUtilities.IsPaused Then
            Dim heatMap As HeatMapForm2
            If FilterComboBox.Text <> "" Then
                AppUtilities.Labels(39) = FilterComboBox.Text
            Else
                AppUtilities.Labels(39) = ""
            End If
            PercentRadio.Checked = True
            heatMap = New HeatMapForm2()
            heatMap.ShowDialog()
        Else
            ' The confirmation defaults to No, so pressing Enter cancels; its text is four
            ' messages joined by separator strings.
            answer = CShort(MsgBox(AppUtilities.Messages(1612) & EnvironmentProbe.GetString(-354026867) & AppUtilities.Messages(1613) & EnvironmentProbe.GetString(-354026867) & AppUtilities.Messages(1614) & EnvironmentProbe.GetString(-354037057) & AppUtilities.Messages(1615), MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2))
            If answer = vbNo Then Exit Sub

            ' Buffers hold 100000 rows and 50 groups, used from index 1, which matches the row
            ' limit checked against FileSizeBytes below.
            ReDim sequenceCodes(100000)
            ReDim startValues(100000)
            ReDim endValues(100000)
            ReDim groupCounts(50)
            ReDim transitions(50, 50)
            ReDim pairMatrix(50, 50)
            ReDim tripleMatrix(50, 50, 50)
            ReDim totals(50)

            For _rowIndex = 1 To 100000
                startValues(_rowIndex) = 0
                endValues(_rowIndex) = 0
                sequenceCodes(_rowIndex) = ""
            Next
            ' Form-level _pointLabels slots 1 to 50 are cleared together with the local group
            ' arrays, so labels from an earlier run do not leak into the header.
            For _rowIndex = 1 To 50
                _pointLabels(_rowIndex) = ""
                groupCounts(_rowIndex) = 0
                For j = 1 To 50
                    transitions(_rowIndex, j) = 0
                Next
            Next

            Dim showAll As Boolean = True
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354136947)
            AppUtilities.FileSizeBytes = 0
            ' The scalar query stores a row count in FileSizeBytes; a count above 100000 stops the
            ' export with a message instead of writing past the buffers.
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            If AppUtilities.FileSizeBytes > 100000 Then
                MsgBox(EnvironmentProbe.GetString(-354136918), MsgBoxStyle.OkOnly)
            Else
                separator = Nothing
                ' DelimiterKind 0, 1 and 2 each pick their own separator; any other value falls
                ' back to the same separator as 0.
                If AppUtilities.DelimiterKind = 0 Then
                    separator = EnvironmentProbe.GetString(-354084397)
                ElseIf AppUtilities.DelimiterKind = 1 Then
                    separator = EnvironmentProbe.GetString(-354028885)
                ElseIf AppUtilities.DelimiterKind = 2 Then
                    separator = EnvironmentProbe.GetString(-354029541)
                Else
                    separator = EnvironmentProbe.GetString(-354084397)
                End If

                AppUtilities.CommandText = EnvironmentProbe.GetString(-354061014)
                AppUtilities.FileIndex = 0
                ' The next scalar query stores the label count in FileIndex, and BaselineMatrix is
                ' sized one larger in each direction so indexes 1 to FileIndex are valid; for
                ' example, a count of 3 gives a 4 by 4 array with rows and columns 1 to 3 used.
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileIndex)
                AppUtilities.FileIndex = AppUtilities.FileIndex
                ReDim AppUtilities.BaselineMatrix(AppUtilities.FileIndex + 1, AppUtilities.FileIndex + 1)
                ' After this call the header is built from _pointLabels and the body from
                ' AppUtilities.BaselineMatrix, with FileIndex as both the row and column count.
                ChartHelpers.WriteTransitionReport(showAll, _pointLabels, sequenceCodes, startValues, endValues, AppUtilities.FileIndex, firstCount, transitions, secondCount, pairMatrix, totals, tripleMatrix)

                saveDialog = New SaveFileDialog()
                saveDialog.FileName = EnvironmentProbe.GetString(-354136979)
                saveDialog.Filter = EnvironmentProbe.GetString(-354084530)
                saveDialog.Title = EnvironmentProbe.GetString(-354084517)
                saveDialog.InitialDirectory = AppUtilities.DataFolderPath
                ' Because Or evaluates both sides, either a cancelled dialog or an empty file name
                ' ends the handler before anything is written.
                If Not saveDialog.ShowDialog() = DialogResult.OK Or saveDialog.FileName = "" Then Exit Sub

                line = Nothing
                Dim writeFailed As Boolean = False
                Try
                    Try
                        Dim targetFile As String = saveDialog.FileName
                        ' The writer opens in append mode, so deleting the target first keeps a
                        ' new matrix from being added after old file content.
                        AppUtilities.DeleteFileIfExists(targetFile)
                        Using writer As New StreamWriter(saveDialog.FileName, True, Encoding.UTF8)
                            line = ""
                            ' The header starts with a separator so the labels sit over the value
                            ' columns, leaving the top-left cell empty, and the last label gets no
                            ' trailing separator; with labels A and B and separator ";", the
                            ' header is ";A;B".
                            line = separator
                            For _rowIndex = 1 To AppUtilities.FileIndex
                                If _rowIndex = AppUtilities.FileIndex Then
                                    line &= _pointLabels(_rowIndex)
                                Else
                                    line = line & _pointLabels(_rowIndex) & separator
                                End If
                            Next
                            writer.WriteLine(line)
                            ' Each row starts with its label; the diagonal cell is set to 0 in
                            ' BaselineMatrix itself before being written, and Str puts a leading
                            ' space before non-negative numbers, so row A could read "A; 0; 5".
                            For _rowIndex = 1 To AppUtilities.FileIndex
                                line = ""
                                line = _pointLabels(_rowIndex) & separator
                                For j = 1 To AppUtilities.FileIndex
                                    If _rowIndex = j Then
                                        AppUtilities.BaselineMatrix(_rowIndex, j) = 0
                                    End If
                                    If j = AppUtilities.FileIndex Then
                                        line &= Str(AppUtilities.BaselineMatrix(_rowIndex, j))
                                    Else
                                        line = line & Str(AppUtilities.BaselineMatrix(_rowIndex, j)) & separator
                                    End If
                                Next
                                writer.WriteLine(line)
                            Next
                            writer.Close()
                        End Using
                    Catch ex As Exception
                        ' writeFailed suppresses the completion message in the Finally block, so
                        ' the user sees only the exception text.
                        writeFailed = True
                        MessageBox.Show(ex.Message)
                    End Try
                Finally
                    ' This runs after every write attempt; the completion message is shown only
                    ' when the write did not fail.
                    If Not writeFailed Then
                        MessageBox.Show(AppUtilities.Messages(1709))
                    End If
                End Try

                ' Reached after every write attempt, because write errors are caught above; the
                ' large buffers and BaselineMatrix are shrunk to one element to release their
                ' memory.
                ReDim sequenceCodes(0)
                ReDim startValues(0)
                ReDim endValues(0)
                ReDim groupCounts(0)
                ReDim transitions(0, 0)
                ReDim pairMatrix(0, 0)
                ReDim tripleMatrix(0, 0, 0)
                ReDim totals(0)
                ReDim AppUtilities.BaselineMatrix(0, 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads name, x and y points from one of two queries, rebuilds the primary chart as a scatter
    ''' plot with one annotation per point, and sets titles, fonts and menus. At LevelIndex 1 it
    ''' also shows the points in a table.
    ''' </summary>
    Public Sub LoadChartData4()
        PrimaryChart.Visible = False
        PrimaryChart.Refresh()
        Dim exportTable As DataTable
        Dim exportRow As DataRow
        ' Fixed at 501 slots with index 0 unused, so up to 500 points fit.
        Dim xValues(500) As Double
        Dim yValues(500) As Double
        Dim pointTable As DataTable
        Dim pointNames(500) As String
        Dim groupCount As Integer
        Dim menuText As String
        Dim frequencyTable As DataTable
        Dim zValues(500) As Double

        ' The query used depends on whether the named table exists; both results are read as name,
        ' x and y in columns 0 to 2.
        If AppUtilities.TableExists(EnvironmentProbe.GetString(-354041672)) Then
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354137088)
        Else
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354136177)
        End If
        pointTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        _pointCount2 = pointTable.Rows.Count
        groupCount = 0
        For _rowIndex = 1 To _pointCount2
            ' DataTable rows are zero-based while the arrays start at 1, so row r goes into slot r
            ' + 1.
            pointNames(_rowIndex) = CStr(pointTable.Rows(_rowIndex - 1)(0))
            xValues(_rowIndex) = CDbl(pointTable.Rows(_rowIndex - 1)(1))
            yValues(_rowIndex) = CDbl(pointTable.Rows(_rowIndex - 1)(2))
            ' Exact zeros become 0.001, so no plotted coordinate is exactly zero; a point read as
            ' (0, 4) is plotted at (0.001, 4).
            If xValues(_rowIndex) = 0 Then
                xValues(_rowIndex) = 0.001
            End If
            If yValues(_rowIndex) = 0 Then
                yValues(_rowIndex) = 0.001
            End If
        Next
        _firstPoint = 1
        ' With groupCount above 1 the plotted count is groupCount - 1; otherwise every row read is
        ' plotted.
        If groupCount > 1 Then
            _pointCount = groupCount - 1
        Else
            _pointCount = _pointCount2
        End If
        Mode = EnvironmentProbe.GetString(-354136131)
        ' The chart is reinitialized and reset before the style and scatter build, so settings
        ' from an earlier load do not carry over.
        PrimaryChart.PeFunction.Reinitialize()
        PrimaryChart.PeFunction.ReinitializeResetImage()
        PrimaryChart.PeFunction.Reset()
        AppUtilities.ApplyStyleSetting(PrimaryChart)
        ChartHelpers.BuildScatterChart(PrimaryChart, pointNames, xValues, yValues, zValues, _pointCount, _firstPoint, Mode)
        PrimaryChart.PeGrid.Configure.ManualScaleControlX = ManualScaleControl.MinMax
        PrimaryChart.PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax
        PrimaryChart.PeGrid.Configure.ManualScaleControlZ = ManualScaleControl.MinMax
        PrimaryChart.PeAnnotation.Show = True
        PrimaryChart.PeFont.GraphAnnotationTextSize = 90
        PrimaryChart.PeAnnotation.InFront = True
        PrimaryChart.PeUserInterface.Menu.AnnotationControl = True
        AppUtilities.FileIndex = 0

        ' Annotation arrays are zero-based, so annotation i takes the coordinates of point i + 1;
        ' annotation 0 sits on the first point.
        For _rowIndex = 0 To _pointCount2 - 1
            PrimaryChart.PeAnnotation.Graph.X(_rowIndex) = xValues(_rowIndex + 1)
            PrimaryChart.PeAnnotation.Graph.Y(_rowIndex) = yValues(_rowIndex + 1)
        Next
        PrimaryChart.PePlot.Option.AllowDataLabels = AllowDataLabels.PointLabels
        Dim columnName As String = Trim(ColumnBox.Text)
        Trim(PageSizeBox.Text)
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354080762)
        AppUtilities.TotalBytes = 0
        ' The scalar result in TotalBytes appears twice in the X-axis label built below.
        AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
        ' When stopped, fixed titles are used; otherwise the title shows the point count and the
        ' subtitle shows Threshold formatted, with one substring then swapped for another.
        If Not AppUtilities.IsStopped Then
            PrimaryChart.PeString.MainTitle = EnvironmentProbe.GetString(-354136445) & Trim(Str(_pointCount2)) & EnvironmentProbe.GetString(-354136417)
            PrimaryChart.PeString.SubTitle = EnvironmentProbe.GetString(-354136394) & Replace(Format(AppUtilities.Threshold, EnvironmentProbe.GetString(-354028890)), EnvironmentProbe.GetString(-354028885), EnvironmentProbe.GetString(-354028877))
        Else
            PrimaryChart.PeString.MainTitle = EnvironmentProbe.GetString(-354039569)
            PrimaryChart.PeString.SubTitle = EnvironmentProbe.GetString(-354051531)
        End If
        PrimaryChart.PeString.YAxisLabel = ""
        PrimaryChart.PeString.XAxisLabel = EnvironmentProbe.GetString(-354136496) & Trim(Str(AppUtilities.TotalBytes)) & EnvironmentProbe.GetString(-354136558) & Str(AppUtilities.TotalBytes) & EnvironmentProbe.GetString(-354136549)
        PrimaryChart.PeFont.SubTitle.Font = EnvironmentProbe.GetString(-354030512)
        PrimaryChart.PeFont.SubTitle.Bold = False
        PrimaryChart.PeFont.FontSize = FontSize.Medium
        PrimaryChart.PeFont.MainTitle.Font = EnvironmentProbe.GetString(-354030512)
        PrimaryChart.PeFont.MainTitle.Bold = False
        PrimaryChart.PeUserInterface.Cursor.PromptTracking = False
        PrimaryChart.PeUserInterface.Menu.DataShadow = MenuControl.Hide
        PrimaryChart.PeUserInterface.Menu.DataPrecision = MenuControl.Hide
        PrimaryChart.PeUserInterface.Menu.IncludeDataLabels = MenuControl.Hide
        PrimaryChart.PeUserInterface.Menu.MarkDataPoints = MenuControl.Hide
        PrimaryChart.PeUserInterface.Menu.ShowLegend = MenuControl.Hide
        PrimaryChart.PeUserInterface.Menu.PlotMethod = MenuControl.Hide
        ' LevelIndex 1 gets the LightLine style; every other level gets LightShadow.
        If AppUtilities.LevelIndex = 1 Then
            PrimaryChart.PeColor.QuickStyle = QuickStyle.LightLine
        Else
            PrimaryChart.PeColor.QuickStyle = QuickStyle.LightShadow
        End If
        PrimaryChart.PeColor.DeskGradientStyle = GradientStyle.NoGradient
        PrimaryChart.PeAnnotation.Show = True
        PrimaryChart.PeUserInterface.HotSpot.GraphAnnotation = False
        PrimaryChart.PeUserInterface.HotSpot.Data = False
        PrimaryChart.PeAnnotation.Graph.Moveable = True
        ' Three messages joined by separator strings make up the text of custom menu entry 0.
        menuText = AppUtilities.Messages(1445) & EnvironmentProbe.GetString(-354044570) & AppUtilities.Messages(205) & EnvironmentProbe.GetString(-354044570) & AppUtilities.Messages(174)
        PrimaryChart.PeUserInterface.Menu.CustomMenuText(0) = menuText
        PrimaryChart.PeFont.Label.Font = EnvironmentProbe.GetString(-354029936)
        PrimaryChart.PePlot.PointSize = PointSize.Micro
        SecondaryChart.Visible = False
        PrimaryChart.PeFont.FontSize = FontSize.Large
        ' In animated mode the desk and graph background are white and the border is removed.
        If AppUtilities.IsAnimated Then
            PrimaryChart.PeColor.Desk = Color.White
            PrimaryChart.PeColor.GraphBackground = Color.White
            PrimaryChart.PeConfigure.BorderTypes = TABorder.NoBorder
        End If
        ' The final ReinitializeResetImage applies all the property changes above before the chart
        ' is shown again.
        PrimaryChart.PeFunction.ReinitializeResetImage()
        PrimaryChart.Refresh()
        PrimaryChart.Visible = True
        ExportButton.Enabled = True
        DragButton.Enabled = False
        ' The table has five columns: x, y, column 1 of the frequency query, the point name and a
        ' constant 1. Frequency rows are matched to points by position, not by name, so that query
        ' needs at least _pointCount2 rows in the same order.
        If AppUtilities.LevelIndex = 1 Then
            Dim reportTitle As String = EnvironmentProbe.GetString(-354029576)
            exportTable = New DataTable()
            exportTable.Columns.Add(EnvironmentProbe.GetString(-354029687))
            exportTable.Columns.Add(EnvironmentProbe.GetString(-354029677))
            exportTable.Columns.Add(EnvironmentProbe.GetString(-354029659))
            exportTable.Columns.Add(EnvironmentProbe.GetString(-354029656))
            exportTable.Columns.Add(EnvironmentProbe.GetString(-354029636))
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354143803)
            frequencyTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            AppUtilities.FillDataTable(AppUtilities.CommandText)
            For _rowIndex = 1 To _pointCount2
                exportRow = exportTable.NewRow()
                exportRow(EnvironmentProbe.GetString(-354029687)) = xValues(_rowIndex)
                exportRow(EnvironmentProbe.GetString(-354029677)) = yValues(_rowIndex)
                exportRow(EnvironmentProbe.GetString(-354029659)) = frequencyTable.Rows(_rowIndex - 1)(1)
                exportRow(EnvironmentProbe.GetString(-354029656)) = pointNames(_rowIndex)
                exportRow(EnvironmentProbe.GetString(-354029636)) = 1
                exportTable.Rows.Add(exportRow)
            Next
            AppUtilities.LastError = EnvironmentProbe.GetString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-354143901) & Trim(Str(_pointCount2)) & EnvironmentProbe.GetString(-354136417)
            ' The status text in LastError is set in every case, but the table is shown only while
            ' the form is visible.
            If Me.Visible Then
                Statistics.ShowDataTable(exportTable, reportTitle)
            End If
            AppUtilities.Labels(62) = ""
        End If
    End Sub

    ''' <summary>
    ''' Cells are colored by z-score only at LevelIndex 5; at any other level the click does
    ''' nothing.
    ''' </summary>
    Private Sub OnRefreshClick(sender As Object, e As EventArgs)
        If AppUtilities.LevelIndex = 5 Then
            AppUtilities.ColorizeCellsByZScore(DataGrid)
        End If
    End Sub

    Public Sub Reserved()
    End Sub

#End Region

End Class
