' Replays loaded rows one per timer tick and redraws one of two ProEssentials views, a 3D chart of
' category-to-category transitions or a graph of category shares, each with annotation tables.
' Each tick takes the row at ColumnCount, adds one to that row's category in _pointCounts, and
' adds one transition in Values from that row's category to the next row's category. The radio
' button sets which control is visible, and that visibility then picks the drawing branch.
' _isDirty2, ColumnCount and _isLoading keep the replay position and stop state between ticks, so
' a replay restarts from row 1 only when _isDirty2 is False and _isLoading is False.
Partial Friend NotInheritable Class ChartForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every RefreshTimer tick and advances the replay by exactly one row; all the counters
    ''' it updates are fields, so each tick builds on the totals from earlier ticks.
    ''' </summary>
    Private Sub UpdateChartView(sender As Object, e As EventArgs) Handles RefreshTimer.Tick

        Dim i As Single ' indice contatore
        Dim c1 As Single
        Dim valoreY1 As Single
        Dim valoreY2 As Single
        Dim ins As Short
        Dim iy As Integer
        Dim num As Integer
        ' Visibility is set before the _isLoading check, so switching views still works after the
        ' replay has ended.
        If GetRadioButton1().Checked = True Then
            GetChartControl().Visible = True
            GetGraphSheet().Visible = False
        Else
            GetChartControl().Visible = False
            GetGraphSheet().Visible = True
        End If
        ' Once the end of the data sets _isLoading, every later tick returns here; the timer is
        ' not stopped, so ticks keep firing and do nothing.
        If _isLoading = True Then Exit Sub
        ' On the first tick of a replay the cursor restarts at row 1; on later ticks it resumes
        ' from ColumnCount, which is advanced once per tick further down.
        If _isDirty2 = False Then
            i = 1
            ColumnCount = 1
        Else : i = ColumnCount
        End If

        ' The interval is re-read on every tick, so a change to _intervalSeconds takes effect from
        ' the next tick.
        RefreshTimer.Interval = _intervalSeconds

        If _isLoading = True Then Exit Sub

        ' When the cursor passes _rowCount2, the replay stops: the message is shown once and the
        ' replay buttons are disabled.
        If i > _rowCount2 Then
            _isLoading = True
            MsgBox(EnvironmentProbe.GetString(-354415995))
            GetButton19().Enabled = False
            GetButton18().Enabled = False
            GetButton17().Enabled = False
            TertiaryButton.Enabled = False
            Exit Sub
        Else
            valoreY1 = _yValues(i)
            valoreY2 = _xValues(i)
        End If
        _isDirty2 = True
        If i > _rowCount2 Then
            _isLoading = True
            Exit Sub
        Else
            For c1 = i - 1 To i
                If _xValues(i) <> 0 And _yValues(i) <> 0 Then
                    RecordCount = RecordCount + 1
                End If
            Next
            c1 = 0
            ' Each label in _labelNames that equals the current row's category gets one more
            ' point, so duplicate labels would each be counted.
            For ins = 1 To AppUtilities.FileIndex
                If _labelNames(ins) = _categories(i) Then
                    _pointCounts(ins) = _pointCounts(ins) + 1
                    c1 = c1 + _pointCounts(ins)
                End If
            Next
            ' Moves the cursor to the next row for the following tick.
            ColumnCount = ColumnCount + 1
            _isDirty2 = True
            ' Counts a transition from row i's category to row i+1's category; for example, if row
            ' i is the label at index 1 and row i+1 is the label at index 2, Values(1, 2) grows by
            ' 1.
            For ins = 1 To AppUtilities.FileIndex
                If _labelNames(ins) = _categories(i) Then
                    For iy = 1 To AppUtilities.FileIndex
                        If _labelNames(iy) = _categories(i + 1) Then
                            Values(ins, iy) = Values(ins, iy) + 1
                        End If
                    Next
                End If
            Next

            ' num is the total of all category counts and is used both as the displayed total and
            ' as the divisor for the shares.
            num = 0
            For ins = 1 To AppUtilities.FileIndex
                num = num + _pointCounts(ins)
            Next

            ' A hidden graph sheet means the radio button chose the 3D chart view.
            If GetGraphSheet().Visible = False Then
                c1 = 0
                For ins = 1 To AppUtilities.FileIndex
                    For iy = 1 To AppUtilities.FileIndex
                        ' Copies the 1-based Values matrix into the chart's 0-based Y data, so
                        ' Values(1, 2) lands in Y(0, 1).
                        GetChartControl().PeData.Y(ins - 1, iy - 1) = Values(ins, iy)
                    Next
                Next
                ' Table 0 is a one-column, three-row table holding the current-row header and the
                ' row's X and Y labels; Working selects which annotation table the following
                ' property writes go to.
                GetChartControl().PeAnnotation.Table.Working = 0
                GetChartControl().PeAnnotation.Table.Rows = 3
                GetChartControl().PeAnnotation.Table.Columns = 1
                GetChartControl().PeAnnotation.Table.Text(0, 0) = EnvironmentProbe.GetString(-354415979)
                GetChartControl().PeAnnotation.Table.Show = True
                GetChartControl().PeAnnotation.Table.BackColor = Color.FromArgb(255, 255, 255, 255)
                GetChartControl().PeAnnotation.Table.ForeColor = Color.FromArgb(255, 0, 0, 0)
                GetChartControl().PeAnnotation.Table.Color(0, 0) = Color.FromArgb(255, 255, 255, 255)
                GetChartControl().PeAnnotation.Table.Color(1, 0) = Color.FromArgb(255, 0, 127, 255)
                GetChartControl().PeAnnotation.Table.Color(2, 0) = Color.FromArgb(255, 229, 43, 80)
                GetChartControl().PeAnnotation.Table.HeaderRows = 1
                GetChartControl().PeAnnotation.Table.Location = 0
                ' The header joins fixed text fragments with the row position, the total row count
                ' and the row's category.
                GetChartControl().PeAnnotation.Table.Text(0, 0) = EnvironmentProbe.GetString(-354415957) & Str(i) & EnvironmentProbe.GetString(-354025432) & Str(_rowCount2) & EnvironmentProbe.GetString(-354052025) & _categories(i)
                GetChartControl().PeAnnotation.Table.Text(1, 0) = _xLabels(i)
                GetChartControl().PeAnnotation.Table.Text(2, 0) = _yLabels(i)
                ' The per-category table is built only for up to 20 labels; it has FileIndex + 1
                ' columns because column 0 holds the header and the row labels.
                If AppUtilities.FileIndex <= 20 Then
                    GetChartControl().PeAnnotation.Table.Working = 1
                    GetChartControl().PeAnnotation.Table.Rows = 3
                    GetChartControl().PeAnnotation.Table.Columns = AppUtilities.FileIndex + 1
                    GetChartControl().PeAnnotation.Table.Show = True
                    GetChartControl().PeAnnotation.Table.BackColor = Color.FromArgb(255, 255, 255, 255)
                    GetChartControl().PeAnnotation.Table.ForeColor = Color.FromArgb(255, 0, 0, 0)
                    GetChartControl().PeAnnotation.Table.Color(0, 0) = Color.FromArgb(255, 0, 0, 0)
                    GetChartControl().PeAnnotation.Table.Color(1, 0) = Color.FromArgb(255, 0, 127, 255)
                    GetChartControl().PeAnnotation.Table.Color(0, 1) = Color.FromArgb(255, 255, 255, 255)
                    GetChartControl().PeAnnotation.Table.HeaderRows = 1
                    GetChartControl().PeAnnotation.Table.Location = 4
                    ' Row 0 shows the running total num, row 1 the label names and row 2 each
                    ' label's current count.
                    GetChartControl().PeAnnotation.Table.Text(0, 1) = EnvironmentProbe.GetString(-354416049) & Str(num)
                    GetChartControl().PeAnnotation.Table.Justification(0, 1) = Gigasoft.ProEssentials.Enums.TAJustification.Left
                    For ins = 1 To AppUtilities.FileIndex
                        If ins = 1 Then
                            GetChartControl().PeAnnotation.Table.Text(1, ins) = EnvironmentProbe.GetString(-354416038) & _labelNames(ins) & EnvironmentProbe.GetString(-354416029)
                        Else
                            GetChartControl().PeAnnotation.Table.Text(1, ins) = _labelNames(ins) & EnvironmentProbe.GetString(-354416012)
                        End If
                        GetChartControl().PeAnnotation.Table.Justification(1, ins) = Gigasoft.ProEssentials.Enums.TAJustification.Center
                        GetChartControl().PeAnnotation.Table.Text(1, 0) = String.Empty
                    Next
                    For ins = 1 To AppUtilities.FileIndex
                        GetChartControl().PeAnnotation.Table.Justification(2, ins) = Gigasoft.ProEssentials.Enums.TAJustification.Center
                        GetChartControl().PeAnnotation.Table.Text(2, ins) = Str(_pointCounts(ins))
                        GetChartControl().PeAnnotation.Table.Text(2, 0) = String.Empty
                    Next
                End If

                ' The polygons are rebuilt after the Y data changes, then the image is reset and
                ' redrawn.
                Gigasoft.ProEssentials.Api.PEreconstruct3dpolygons(GetChartControl().PeSpecial.HObject)
                GetChartControl().PeFunction.ResetImage(0, 0)
                GetChartControl().Refresh()
                ' The Y axis is fixed from 0 to twice MaxValue; for example, MaxValue 10 gives a
                ' range of 0 to 20.
                GetChartControl().PeGrid.Configure.ManualScaleControlY = 3
                GetChartControl().PeGrid.Configure.ManualMinY = 0
                GetChartControl().PeGrid.Configure.ManualMaxY = MaxValue * 2
            Else
                c1 = _rowCount2 - num
                ' Guards the division below: when no row has been counted yet, the total row count
                ' is used as the divisor, so every share is 0.
                If num = 0 Then
                    num = _rowCount2
                End If

                ' Each category's share is its count divided by num; for example, counts 3 and 1
                ' give num 4 and shares 0.75 and 0.25, shown in the annotations as 75 and 25 with
                ' the configured format.
                For ins = 0 To AppUtilities.FileIndex - 1
                    GetGraphSheet().PeData.Z(0, ins) = _pointCounts(ins + 1) / num
                Next
                ' _lineWidths(1) keeps the index marked on the previous tick, and the loop below
                ' overwrites _lineWidths(2) with the 0-based index of a category whose count
                ' changed.
                _lineWidths(1) = _lineWidths(2)
                For ins = 1 To AppUtilities.FileIndex

                    ' Annotation slots 0 to FileIndex - 1 hold one text label per category, placed
                    ' before the marker slots that are used after the loop.
                    GetGraphSheet().PeAnnotation.Graph.Type(ins - 1) = 37
                    GetGraphSheet().PeAnnotation.Graph.Text(ins - 1) = _labelNames(ins) & EnvironmentProbe.GetString(-354044420) & Format(GetGraphSheet().PeData.Z(0, ins - 1) * 100, EnvironmentProbe.GetString(-354028962)) & EnvironmentProbe.GetString(-354044511)
                    GetGraphSheet().PeAnnotation.Graph.InFront(ins - 1) = 2
                    GetGraphSheet().PeFont.GraphAnnotationTextSize = 100
                    GetGraphSheet().PeAnnotation.Graph.Bold(ins - 1) = True
                    GetGraphSheet().PeAnnotation.Graph.Color(ins - 1) = Color.FromArgb(255, 0, 0, 0)
                    ' A count equal to last tick's stored value keeps normal text; a changed count
                    ' gets larger, underlined text. If several counts changed, the last one sets
                    ' _lineWidths(2).
                    If _columnPointCounts(ins) = _pointCounts(ins) Then
                        GetGraphSheet().PeFont.GraphAnnotationTextSize = 100
                        GetGraphSheet().PeAnnotation.Graph.Underline(ins - 1) = False
                        GetGraphSheet().PeAnnotation.Graph.Color(ins - 1) = Color.FromArgb(255, 0, 0, 0)

                    Else
                        GetGraphSheet().PeFont.GraphAnnotationTextSize = 150
                        GetGraphSheet().PeAnnotation.Graph.Underline(ins - 1) = True
                        GetGraphSheet().PeAnnotation.Graph.Color(ins - 1) = Color.FromArgb(255, 0, 0, 0)
                        _lineWidths(2) = ins - 1

                    End If
                    ' Stores this tick's count so the next tick can detect which category changed.
                    _columnPointCounts(ins) = _pointCounts(ins)
                Next

                ' Different indices draw two markers, at the previously marked category point and
                ' at the newly changed one; equal indices draw a single marker at the same point.
                If _lineWidths(1) <> _lineWidths(2) Then ' SUL DELTA DELLE SERIE TRA LE CATEGORIE ON O OFF
                    ' After the For loop, ins equals FileIndex + 1, so markers go into slots after
                    ' the category labels; with FileIndex 4 they use slots 6 and 7.
                    c1 = ins + 1
                    GetGraphSheet().PeAnnotation.Graph.X(c1) = GetGraphSheet().PeData.X(0, _lineWidths(1))
                    GetGraphSheet().PeAnnotation.Graph.Y(c1) = GetGraphSheet().PeData.Y(0, _lineWidths(1))
                    GetGraphSheet().PeAnnotation.Graph.Type(c1) = 41
                    GetGraphSheet().PeAnnotation.Graph.Color(c1) = Color.FromArgb(255, 0, 0, 255)
                    GetGraphSheet().PeAnnotation.Graph.Text(c1) = String.Empty
                    GetGraphSheet().PeAnnotation.Graph.InFront(c1) = 0
                    c1 = c1 + 1
                    GetGraphSheet().PeAnnotation.Graph.X(c1) = GetGraphSheet().PeData.X(0, _lineWidths(2))
                    GetGraphSheet().PeAnnotation.Graph.Y(c1) = GetGraphSheet().PeData.Y(0, _lineWidths(2))
                    GetGraphSheet().PeAnnotation.Graph.Type(c1) = 185
                    GetGraphSheet().PeAnnotation.Graph.Color(c1) = Color.FromArgb(255, 0, 0, 255)
                    GetGraphSheet().PeAnnotation.Graph.Text(c1) = String.Empty
                    GetGraphSheet().PeAnnotation.Graph.InFront(c1) = 0

                    GetGraphSheet().PeAnnotation.Show = True
                Else
                    c1 = ins + 1
                    GetGraphSheet().PeAnnotation.Graph.X(c1) = GetGraphSheet().PeData.X(0, _lineWidths(1))
                    GetGraphSheet().PeAnnotation.Graph.Y(c1) = GetGraphSheet().PeData.Y(0, _lineWidths(1))
                    GetGraphSheet().PeAnnotation.Graph.Type(c1) = 8
                    GetGraphSheet().PeAnnotation.Graph.Color(c1) = Color.FromArgb(255, 255, 0, 0)
                    GetGraphSheet().PeAnnotation.Graph.Text(c1) = String.Empty
                    GetGraphSheet().PeAnnotation.Graph.InFront(c1) = 1
                    GetGraphSheet().PeAnnotation.Show = True
                End If

                ' The same two annotation tables as in the chart branch are rebuilt here for the
                ' graph sheet.
                GetGraphSheet().PeAnnotation.Table.Working = 0
                GetGraphSheet().PeAnnotation.Table.Rows = 3
                GetGraphSheet().PeAnnotation.Table.Columns = 1
                GetGraphSheet().PeAnnotation.Table.Text(0, 0) = EnvironmentProbe.GetString(-354415979)
                GetGraphSheet().PeAnnotation.Table.Show = True
                GetGraphSheet().PeAnnotation.Table.BackColor = Color.FromArgb(255, 255, 255, 255)
                GetGraphSheet().PeAnnotation.Table.ForeColor = Color.FromArgb(255, 0, 0, 0)
                GetGraphSheet().PeAnnotation.Table.Color(0, 0) = Color.FromArgb(255, 0, 0, 0)
                GetGraphSheet().PeAnnotation.Table.Color(1, 0) = Color.FromArgb(255, 0, 127, 255)
                GetGraphSheet().PeAnnotation.Table.Color(2, 0) = Color.FromArgb(255, 229, 43, 80)
                GetGraphSheet().PeAnnotation.Table.HeaderRows = 1
                GetGraphSheet().PeAnnotation.Table.Location = 0
                ' Uses the same header text as the chart table so both views describe the current
                ' row in the same way.
                GetGraphSheet().PeAnnotation.Table.Text(0, 0) = EnvironmentProbe.GetString(-354415957) & Str(i) & EnvironmentProbe.GetString(-354025432) & Str(_rowCount2) & EnvironmentProbe.GetString(-354052025) & _categories(i)
                GetGraphSheet().PeAnnotation.Table.Text(1, 0) = _xLabels(i)
                GetGraphSheet().PeAnnotation.Table.Text(1, 1) = _yLabels(i)
                If AppUtilities.FileIndex <= 20 Then

                    GetGraphSheet().PeAnnotation.Table.Working = 1
                    GetGraphSheet().PeAnnotation.Table.Rows = 3
                    GetGraphSheet().PeAnnotation.Table.Columns = AppUtilities.FileIndex + 1
                    GetGraphSheet().PeAnnotation.Table.Show = True
                    GetGraphSheet().PeAnnotation.Table.BackColor = Color.FromArgb(255, 255, 255, 255)
                    GetGraphSheet().PeAnnotation.Table.ForeColor = Color.FromArgb(255, 0, 0, 0)
                    GetGraphSheet().PeAnnotation.Table.Color(0, 0) = Color.FromArgb(255, 0, 0, 0)
                    GetGraphSheet().PeAnnotation.Table.Color(1, 0) = Color.FromArgb(255, 0, 127, 255)
                    GetGraphSheet().PeAnnotation.Table.Color(0, 1) = Color.FromArgb(255, 255, 255, 255)
                    GetGraphSheet().PeAnnotation.Table.HeaderRows = 1
                    GetGraphSheet().PeAnnotation.Table.Location = 4
                    GetGraphSheet().PeAnnotation.Table.Text(0, 1) = EnvironmentProbe.GetString(-354416049) & Str(num)
                    GetGraphSheet().PeAnnotation.Table.Color(0, 1) = Color.FromArgb(255, 0, 0, 0)
                    GetGraphSheet().PeAnnotation.Table.Justification(0, 1) = Gigasoft.ProEssentials.Enums.TAJustification.Left
                    For ins = 1 To AppUtilities.FileIndex
                        If ins = 1 Then
                            GetGraphSheet().PeAnnotation.Table.Text(1, ins) = EnvironmentProbe.GetString(-354416038) & _labelNames(ins) & EnvironmentProbe.GetString(-354416029)
                        Else
                            GetGraphSheet().PeAnnotation.Table.Text(1, ins) = _labelNames(ins) & EnvironmentProbe.GetString(-354416012)
                        End If
                        GetGraphSheet().PeAnnotation.Table.Justification(1, ins) = Gigasoft.ProEssentials.Enums.TAJustification.Center
                        GetGraphSheet().PeAnnotation.Table.Text(1, 0) = String.Empty
                    Next
                    For ins = 1 To AppUtilities.FileIndex
                        GetGraphSheet().PeAnnotation.Table.Justification(2, ins) = Gigasoft.ProEssentials.Enums.TAJustification.Center
                        GetGraphSheet().PeAnnotation.Table.Text(2, ins) = Str(_pointCounts(ins))
                        GetGraphSheet().PeAnnotation.Table.Text(2, 0) = String.Empty
                    Next
                End If

                ' The image is reinitialized after the Z values and annotations change, then the
                ' plot method is set and the sheet is redrawn.
                GetGraphSheet().PeFunction.ReinitializeResetImage()
                GetGraphSheet().PePlot.Method = 7
                GetGraphSheet().Refresh()
            End If
        End If

    End Sub
End Class
