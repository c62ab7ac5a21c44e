' Builds a bubble chart whose points are colored and annotated by quadrant, and handles several
' related clicks on the same form. LoadChart runs a sequence of AppUtilities calls, loads the
' result rows into arrays indexed from 1, and passes them to ChartHelpers.FillBubbleChart. It then
' sets per-point annotations and colors, styles the chart, and widens both axes. The other
' handlers run further command steps, reshape tables, and open other forms modally.
' AppUtilities.CommandText is set immediately before each call that reads it, so each assignment
' and its call must stay together.
Imports Gigasoft.ProEssentials.Enums

Partial Friend NotInheritable Class ChartForm3
    Inherits Form

#Region "Chart with Annotation"

    ''' <summary>
    ''' Resets LastErrorCode, reads a grand total, runs the preparation commands, and then plots one
    ''' point per returned row. Columns 2 and 3 of each row become x and y, and column 4 divided by
    ''' the total becomes the share passed to the chart. It closes the open WaitForm instance once
    ''' the chart is shown.
    ''' </summary>
    Private Sub LoadChart()

        AppUtilities.LastErrorCode = 0
        ' Each array holds 501 slots. Slot 0 is not used, so at most 500 rows fit before an index
        ' error.
        Dim xs(500), ys(500) As Double

        Dim dt As DataTable
        Dim lastRow As Integer
        Dim xOrigin, yOrigin As Single
        Dim total As Integer
        Dim totValue As Double
        Dim shares() As Double
        Dim msg As String
        Dim mode As Short
        Dim pointCount As Integer
        Dim caption As String
        Dim red, green, blue As Short
        Dim labels(500) As String

        ReDim shares(500)
        ' Only label slots 1 to 50 are cleared. Higher slots keep older text until the row loop
        ' overwrites them.
        For _rowIndex = 1 To 50
            _pointLabels(_rowIndex) = String.Empty
        Next

        AppUtilities.CommandText = EnvironmentProbe.GetText(-354136050)
        ' Zeroing FileSizeBytes first means a value left from an earlier run is not read as the
        ' total when the scalar call does not write it.
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        total = CInt(AppUtilities.FileSizeBytes)

        msg = "IDENTIFY WORDS USED IN ALL CONTEXTS"
        AppUtilities.RunConditionalUpdate(msg)

        AppUtilities.CommandText = EnvironmentProbe.GetText(-354135092)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = EnvironmentProbe.GetText(-354135183)
        dt = AppUtilities.FillDataTable(AppUtilities.CommandText)
        lastRow = dt.Rows.Count
        ' CShort throws an overflow exception if the row count exceeds 32767.
        AppUtilities.TabIndex = CShort(lastRow)

        SecondaryChart.Visible = False
        ' Slot n holds table row n-1, so rows 0 through Count-1 are plotted.
        For _rowIndex = 1 To lastRow
            _pointLabels(_rowIndex) = CStr(dt.Rows(_rowIndex - 1).Item(1))
            xs(_rowIndex) = CDbl(dt.Rows(_rowIndex - 1).Item(2)) 'cs
            ys(_rowIndex) = CDbl(dt.Rows(_rowIndex - 1).Item(3)) 'rs
            totValue = CDbl(dt.Rows(_rowIndex - 1).Item(4)) ' ntot
            ' The division is done in Double. For example, 25 / 200 gives 0.125. A total of 0
            ' gives Infinity, or NaN when the row value is also 0, rather than an exception.
            shares(_rowIndex) = totValue / total ' ntot / tot
            ' The quadrant tests below use strict comparisons. A coordinate of exactly 0 is moved
            ' to 0.001 so that every point falls into exactly one quadrant.
            If xs(_rowIndex) = 0 Then xs(_rowIndex) = 0.001
            If ys(_rowIndex) = 0 Then ys(_rowIndex) = 0.001
        Next

        msg = "IDENTIFY WORDS USED IN ALL CONTEXTS"
        AppUtilities.RunConditionalUpdate(msg)

        mode = 1
        pointCount = lastRow
        caption = EnvironmentProbe.GetText(-354135487)

        PrimaryChart.PeFunction.Reinitialize()
        PrimaryChart.PeFunction.ReinitializeResetImage()
        PrimaryChart.PeFunction.Reset()

        PrimaryChart.PeUserInterface.Dialog.Modal = False

        AppUtilities.ApplyStyleSetting(PrimaryChart)

        ChartHelpers.FillBubbleChart(PrimaryChart, labels, xs, ys, shares, pointCount, mode, caption)

        PrimaryChart.PeColor.QuickStyle = QuickStyle.LightNoBorder

        For _rowIndex = 1 To lastRow
            ' Annotation and point-color indexes start at 0, while the data arrays start at 1,
            ' hence the offset of one.
            PrimaryChart.PeAnnotation.Graph.X(_rowIndex - 1) = xs(_rowIndex)
            PrimaryChart.PeAnnotation.Graph.Y(_rowIndex - 1) = ys(_rowIndex)
            PrimaryChart.PeAnnotation.Graph.Type(_rowIndex - 1) = 37

            ' xOrigin and yOrigin are never assigned, so they stay 0 and the quadrants split at
            ' the axes. For example, (3, -2) takes the second block's color (65, 105, 225) and its
            ' text prefix. Each color has alpha 200, which makes it partly transparent.
            If xs(_rowIndex) > xOrigin And ys(_rowIndex) > yOrigin Then
                PrimaryChart.PeColor.PointColors(0, _rowIndex - 1) = Color.FromArgb(200, 255, 0, 0)
                PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = EnvironmentProbe.GetText(-354097044) + _pointLabels(_rowIndex)
            End If
            If xs(_rowIndex) > xOrigin And ys(_rowIndex) < yOrigin Then
                PrimaryChart.PeColor.PointColors(0, _rowIndex - 1) = Color.FromArgb(200, 65, 105, 225)
                PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = EnvironmentProbe.GetText(-354097061) + _pointLabels(_rowIndex)
            End If
            If xs(_rowIndex) < xOrigin And ys(_rowIndex) > yOrigin Then
                PrimaryChart.PeColor.PointColors(0, _rowIndex - 1) = Color.FromArgb(200, 124, 252, 0)
                PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = EnvironmentProbe.GetText(-354097044) + _pointLabels(_rowIndex)
            End If
            If xs(_rowIndex) < xOrigin And ys(_rowIndex) < yOrigin Then
                PrimaryChart.PeColor.PointColors(0, _rowIndex - 1) = Color.FromArgb(200, 255, 165, 0)
                PrimaryChart.PeAnnotation.Graph.Text(_rowIndex - 1) = EnvironmentProbe.GetText(-354097061) + _pointLabels(_rowIndex)
            End If
            ' red, green and blue are never assigned, so every annotation text color is opaque
            ' black.
            PrimaryChart.PeAnnotation.Graph.Color(_rowIndex - 1) = Color.FromArgb(255, red, green, blue)
            PrimaryChart.PeAnnotation.Graph.InFront(_rowIndex - 1) = CType(2, AnnotationInFront)
            PrimaryChart.PeFont.GraphAnnotationTextSize = 1
            PrimaryChart.PeAnnotation.Graph.Bold(_rowIndex - 1) = True
        Next

        ' 2- Impostate i colori dello spazio grafico       PeColor
        PrimaryChart.PeColor.GraphForeground = Color.FromArgb(255, 0, 0, 255)
        PrimaryChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 255)
        PrimaryChart.PeColor.Desk = Color.FromArgb(255, 255, 255, 255)
        PrimaryChart.PePlot.Option.GraphDataLabels = False
        PrimaryChart.PeAnnotation.Show = True

        ' 6- Impostate FONT SIZE
        PrimaryChart.PeFont.GraphAnnotationTextSize = 90

        PrimaryChart.PeAnnotation.InFront = True
        PrimaryChart.PeUserInterface.Menu.AnnotationControl = True
        PrimaryChart.PePlot.Option.GraphDataLabels = False
        PrimaryChart.PeAnnotation.Graph.Moveable = True
        PrimaryChart.PeAnnotation.Graph.BackColor = Color.FromArgb(200, 255, 255, 255)
        PrimaryChart.PeUserInterface.HotSpot.Data = False

        PrimaryChart.PeFont.Label.Bold = True
        ' This black foreground replaces the blue set earlier.
        PrimaryChart.PeColor.GraphForeground = Color.FromArgb(255, 0, 0, 0)

        PrimaryChart.PeUserInterface.HotSpot.GraphAnnotation = True
        PrimaryChart.PePlot.Allow.Bubble = True
        PrimaryChart.PePlot.Method = CType(7, SGraphPlottingMethod)
        ' Data hotspots end up enabled, overriding the earlier False.
        PrimaryChart.PeUserInterface.HotSpot.Data = True

        ' The title is message 701 followed by Threshold formatted with one pattern, with one
        ' substring then swapped for another.
        PrimaryChart.PeString.MainTitle = AppUtilities.Messages(701) & Replace(Format(AppUtilities.Threshold, EnvironmentProbe.GetText(-354028890)), EnvironmentProbe.GetText(-354028885), EnvironmentProbe.GetText(-354028877))
        PrimaryChart.PeFont.MainTitle.Bold = False
        PrimaryChart.PeFont.MainTitle.Font = "Times New Roman"
        PrimaryChart.PeFont.SizeTitleCntl = 0.8F
        PrimaryChart.PeFont.MainTitle.Bold = True
        PrimaryChart.PeUserInterface.Menu.ShowLegend = MenuControl.Hide
        PrimaryChart.PeUserInterface.Menu.DataPrecision = MenuControl.Hide
        PrimaryChart.PeUserInterface.Dialog.PlotCustomization = False
        PrimaryChart.PeUserInterface.Menu.IncludeDataLabels = MenuControl.Hide
        PrimaryChart.PeUserInterface.Menu.DataShadow = MenuControl.Hide
        PrimaryChart.PeUserInterface.Cursor.PromptTracking = False

        PrimaryChart.PeUserInterface.Allow.Maximization = True
        PrimaryChart.Visible = True
        ' MinMax makes the ManualMin and ManualMax values below take effect.
        PrimaryChart.PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax

        ' The Y maximum is raised by a tenth, and the minimum is then lowered by a tenth of the
        ' already raised maximum. For example, max 100 and min 0 become max 110 and min -11.
        PrimaryChart.PeGrid.Configure.ManualMaxY = PrimaryChart.PeGrid.Configure.ManualMaxY + (PrimaryChart.PeGrid.Configure.ManualMaxY / 10)
        PrimaryChart.PeGrid.Configure.ManualMinY = PrimaryChart.PeGrid.Configure.ManualMinY - (PrimaryChart.PeGrid.Configure.ManualMaxY / 10)

        PrimaryChart.PeGrid.Configure.ManualScaleControlX = ManualScaleControl.MinMax
        ' X uses the same widening: max 50 and min 0 become 55 and -5.5.
        PrimaryChart.PeGrid.Configure.ManualMaxX = PrimaryChart.PeGrid.Configure.ManualMaxX + (PrimaryChart.PeGrid.Configure.ManualMaxX / 10)
        PrimaryChart.PeGrid.Configure.ManualMinX = PrimaryChart.PeGrid.Configure.ManualMinX - (PrimaryChart.PeGrid.Configure.ManualMaxX / 10)

        PrimaryChart.Visible = True
        ExportButton.Enabled = True
        My.Forms.WaitForm.Close()
    End Sub

    Private Sub ShowErrorIfAny()

        ' Shows a fixed message whenever Err holds a nonzero number from an earlier failure.
        If Err.Number <> 0 Then : MsgBox(EnvironmentProbe.GetText(-354135466)) : End If

        On Error Resume Next
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Despite the handler's name, nothing is toggled. The click opens a help topic, and which
    ''' topic depends on whether ContentPanel is visible.
    ''' </summary>
    Private Sub ToggleDisplayMode(sender As Object, e As EventArgs) Handles StatusPicture.Click
        Dim topic As String = String.Empty
        If ContentPanel.Visible Then
            topic = EnvironmentProbe.GetText(-354135449)
        Else
            topic = EnvironmentProbe.GetText(-354135438)
        End If

        AppUtilities.ShowHelpTopic(topic, Me)
    End Sub

    ''' <summary>
    ''' Builds the LastError text from DomainName and optional labels, then unpivots the source
    ''' table into (row, column, value) triples for non-zero cells. It bulk-copies those triples and
    ''' opens MainForm5 modally.
    ''' </summary>
    Private Sub ShowNonZeroValues(sender As Object, e As EventArgs)

        Dim result, source As DataTable
        Dim row As DataRow

        ' When Labels(1) is empty, Labels(3) is left out of the message.
        If AppUtilities.Labels(1) = String.Empty Then
            AppUtilities.LastError = EnvironmentProbe.GetText(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetText(-354100359)
        Else
            AppUtilities.LastError = EnvironmentProbe.GetText(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetText(-354029097) & AppUtilities.Labels(3) & EnvironmentProbe.GetText(-354100359)
        End If

        If AppUtilities.BlueValue <> 1 Then
            AppUtilities.LastError = AppUtilities.LastError + EnvironmentProbe.GetText(-354135549)
        End If

        AppUtilities.CommandText = EnvironmentProbe.GetText(-354084177)
        source = AppUtilities.FillDataTable(AppUtilities.CommandText)

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetText(-354067964))

        AppUtilities.CommandText = EnvironmentProbe.GetText(-354135526)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        result = New DataTable
        result.Columns.Add(EnvironmentProbe.GetText(-354134558), Type.GetType(EnvironmentProbe.GetText(-354075031)))
        result.Columns.Add(EnvironmentProbe.GetText(-354134538), Type.GetType(EnvironmentProbe.GetText(-354075031)))
        result.Columns.Add(EnvironmentProbe.GetText(-354025857), Type.GetType(EnvironmentProbe.GetText(-354075031)))

        ' Column 0 is skipped. Row numbers are stored 1-based and column indexes as they are, so a
        ' 7 at row 2, column 4 yields (3, 4, 7).
        For _rowIndex = 0 To source.Rows.Count - 1
            For _columnIndex2 = 1 To source.Columns.Count - 1
                If source.Rows(_rowIndex).Item(_columnIndex2) <> 0 Then
                    row = result.NewRow()
                    row.Item(EnvironmentProbe.GetText(-354134558)) = CType(_rowIndex + 1, Object)
                    row.Item(EnvironmentProbe.GetText(-354134538)) = CType(_columnIndex2, Object)
                    row.Item(EnvironmentProbe.GetText(-354025857)) = source.Rows(_rowIndex).Item(_columnIndex2)
                    result.Rows.Add(row)
                End If
            Next
        Next

        AppUtilities.BulkCopyValue(result, EnvironmentProbe.GetText(-354067964))
        ' ColumnCount is 2 while MainForm5 is open. EndIndex and ColumnCount are set again after
        ' the dialog closes.
        AppUtilities.ColumnCount = 2

        My.Forms.MainForm5.ShowDialog()
        AppUtilities.EndIndex = 3
        AppUtilities.ColumnCount = 2
    End Sub

    ''' <summary>
    ''' Runs a chain of update, execute and bulk-copy steps, fills a table, and sets Labels(12)
    ''' before opening ChartForm modally. Two more conditional updates run after that dialog closes.
    ''' </summary>
    Private Sub ResetZeroValues(sender As Object, e As EventArgs) Handles ResetButton.Click

        Dim table As DataTable
        Dim msg As String = EnvironmentProbe.GetText(-354067596)
        AppUtilities.RunConditionalUpdate(msg)

        AppUtilities.CommandText = EnvironmentProbe.GetText(-354134652)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = EnvironmentProbe.GetText(-354134667)
        Dim contexts As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim words As DataTable
        Dim chart As ChartForm

        ' The contexts table is copied using the same text that was just passed to
        ' RunConditionalUpdate.
        AppUtilities.BulkCopyValue(contexts, EnvironmentProbe.GetText(-354067596))

        AppUtilities.CommandText = EnvironmentProbe.GetText(-354134726)
        words = AppUtilities.FillDataTable(AppUtilities.CommandText)

        msg = EnvironmentProbe.GetText(-354068779)
        AppUtilities.RunConditionalUpdate(msg)

        AppUtilities.CommandText = EnvironmentProbe.GetText(-354134799)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.LoadColumnValues(AppUtilities.FooterText, Nothing)
        table = AppUtilities.FillDataTable(AppUtilities.FooterText)

        ' Convert.ToString returns an empty string for DBNull, so both null and empty cells from
        ' column 1 onward become 0. Column 0 is left as it is.
        For _rowIndex = 0 To table.Rows.Count - 1
            For _columnIndex = 1 To table.Columns.Count - 1
                If Convert.ToString(table.Rows(_rowIndex).Item(_columnIndex)) = String.Empty Then
                    table.Rows(_rowIndex).Item(_columnIndex) = 0
                End If
            Next
        Next

        AppUtilities.Labels(12) = EnvironmentProbe.GetText(-354134924)
        chart = New ChartForm()
        chart.ShowDialog()
        ' This reset and the two updates below run only after the user closes ChartForm.
        AppUtilities.ConnectFailureCode = 0

        msg = EnvironmentProbe.GetText(-354068779)
        AppUtilities.RunConditionalUpdate(msg)

        msg = EnvironmentProbe.GetText(-354041315)
        AppUtilities.RunConditionalUpdate(msg)

    End Sub

#Region "Grid"

    ''' <summary>
    ''' Runs for every cell formatted in ResultsGrid, setting its tooltip and the enabled state of
    ''' HeaderMenu item 1.
    ''' </summary>
    Private Sub FormatCellTooltip(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles ResultsGrid.CellFormatting

        ' Row index -1 is the header row, which has no data cells to check.
        If e.RowIndex = -1 Then Exit Sub

        ' A cell gets the tooltip only when column 0 of its row holds a value. Otherwise any
        ' tooltip is cleared.
        If Not IsDBNull(ResultsGrid.Item(0, e.RowIndex).Value) Then
            ResultsGrid.Item(e.ColumnIndex, e.RowIndex).ToolTipText = AppUtilities.Messages(1404) & EnvironmentProbe.GetText(-354029097) & AppUtilities.Messages(1478)
        Else
            ResultsGrid.Item(e.ColumnIndex, e.RowIndex).ToolTipText = String.Empty
        End If

        ' The enable test runs after the disable test, so it wins. ColumnCount 3 with ExportFormat
        ' 3 ends enabled, ColumnCount 2 ends disabled, and ColumnCount 1 leaves the item
        ' unchanged.
        If AppUtilities.ColumnCount > 1 Then HeaderMenu.Items(1).Enabled = False
        If AppUtilities.ExportFormat = 3 And AppUtilities.ColumnCount = 3 Then HeaderMenu.Items(1).Enabled = True

    End Sub
#End Region

#End Region

End Class
