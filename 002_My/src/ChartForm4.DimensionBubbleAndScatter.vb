' Builds two charts from one query's results, using the two column numbers typed in TextBox1 and
' TextBox2. ValidateAndCompute checks the numbers and picks a query from the read-only, locked and
' table-exists flags. It copies three columns into the shared AppUtilities arrays, opens
' BubbleChartForm modally to use them, then shrinks and clears that shared state. BuildChart reads
' two columns as X and Y, plots them on the PW ProEssentials control, and gives each run of rows
' with the same label prefix its own annotation symbol and color. Both methods use the _rowIndex
' and _pointCount2 fields as loop counter and point count.
Imports Gigasoft.ProEssentials
Imports Gigasoft.ProEssentials.Enums

Partial Friend NotInheritable Class ChartForm4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts only when the first column number is below the second; otherwise it returns without
    ''' reading anything. The AppUtilities arrays it fills are reset to one element once the dialog
    ''' closes, so they hold this data only while the dialog is open.
    ''' </summary>
    Sub ValidateAndCompute() '_______________________________________INTERSECTIONS

        Dim i, I1, I2, I3 As Short
        Dim AB As Short
        Dim lyc As Integer
        ' The flag is set before validation, so for these margins it stays True even when the
        ' method returns early; only the dialog path clears it again.
        If AppUtilities.TopMargin = 10 Or AppUtilities.TopMargin = 3 Then AppUtilities.IsTemplateLoaded = True
        If Val(Trim(TextBox1.Text)) >= Val(Trim(TextBox2.Text)) Then
        Else
            ' A second column number of 10 ends the method here with no message.
            If TextBox2.Text = 10 Then GoTo 1
            ' With the checks below, the first number must lie in 1.._maxIndex and the second in
            ' 1.._maxIndex - 1.
            _maxIndex = _baseLimit
            If Val(Trim(TextBox1.Text)) < 1 Or Val(Trim(TextBox1.Text)) > _maxIndex Then
                ' On each rejected number the message is shown, focus goes to TextBox1 (even for
                ' the second box), and the method falls through to its end.
                MsgBox(AppUtilities.Messages(835)) : TextBox1.Focus() : FileClose(2)
            Else
                If Val(Trim(TextBox2.Text)) < 1 Or Val(Trim(TextBox2.Text)) > _maxIndex Then
                    MsgBox(AppUtilities.Messages(919)) : TextBox1.Focus() : FileClose(2)
                Else
                    If Val(Trim(TextBox2.Text)) >= _maxIndex Then
                        MsgBox(AppUtilities.Messages(919)) : TextBox1.Focus() : FileClose(2)
                    Else

                        AB = 0
                        ' AB becomes 1 when the named table exists. That flag, IsReadOnly,
                        ' IsLocked and the Labely caption together select one of the query strings
                        ' below.
                        If AppUtilities.TableExists(EnvironmentProbe.GetText(-354041154)) = True Then AB = 1
                        If AppUtilities.IsReadOnly = True Then
                            If AppUtilities.IsLocked = True Then
                                If AB <> 1 Then AppUtilities.CommandText = EnvironmentProbe.GetText(-354049145) Else AppUtilities.CommandText = EnvironmentProbe.GetText(-354049157)
                            Else
                                If AB <> 1 Then AppUtilities.CommandText = EnvironmentProbe.GetText(-354049389) Else AppUtilities.CommandText = EnvironmentProbe.GetText(-354049498)
                            End If
                        Else
                            If AppUtilities.IsLocked = True Then
                                If AB <> 1 Then
                                    ' When the caption matches message 1149, the writable branch
                                    ' picks the same query as the read-only branch; any other
                                    ' caption picks a different one.
                                    If Labely.Text = AppUtilities.Messages(1149) Then AppUtilities.CommandText = EnvironmentProbe.GetText(-354049145) Else AppUtilities.CommandText = EnvironmentProbe.GetText(-354048691)
                                Else
                                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354049157)
                                End If
                            Else
                                If AB <> 1 Then
                                    If Labely.Text = AppUtilities.Messages(1149) Then AppUtilities.CommandText = EnvironmentProbe.GetText(-354049389) Else AppUtilities.CommandText = EnvironmentProbe.GetText(-354048820)
                                Else
                                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354049498)
                                End If
                            End If
                        End If
                        Dim dt As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                        ' CategoryNames is 0-based with one entry per row, holding the
                        ' first-column text up to its first underscore, or the whole text if there
                        ' is none; "North_2" gives "North".
                        ReDim AppUtilities.CategoryNames(dt.Rows.Count - 1)
                        For _rowIndex = 0 To dt.Rows.Count - 1
                            Dim str As String = dt.Rows(_rowIndex)(0)
                            Dim c As Char() = {"_"c}
                            Dim words() As String = str.Split(c)
                            AppUtilities.CategoryNames(_rowIndex) = words(0)
                        Next

                        lyc = dt.Rows.Count()
                        ' Four arrays get Count + 1 slots so rows fill indices 1..Count, while
                        ' MaximumValues gets exactly Count slots and is filled from index 0.
                        ReDim AppUtilities.MeanValues(lyc), AppUtilities.DeviationValues(lyc), AppUtilities.ReportHeaders(lyc), AppUtilities.MinimumValues(lyc), AppUtilities.MaximumValues(lyc - 1)
                        ' Column 0 holds the row label, so the typed numbers shift by one: first 2
                        ' and second 4 read columns 3, 5 and 6 into means, deviations and
                        ' minimums.
                        I1 = 1 + Val(Trim(TextBox1.Text))
                        I2 = 1 + Val(Trim(TextBox2.Text))
                        I3 = 2 + Val(Trim(TextBox2.Text))
                        For _rowIndex = 1 To dt.Rows.Count
                            AppUtilities.MeanValues(_rowIndex) = CDbl(dt.Rows(_rowIndex - 1)(I1)) : AppUtilities.DeviationValues(_rowIndex) = CDbl(dt.Rows(_rowIndex - 1)(I2)) : AppUtilities.MinimumValues(_rowIndex) = CDbl(dt.Rows(_rowIndex - 1)(I3))
                            AppUtilities.ReportHeaders(_rowIndex) = dt.Rows(_rowIndex - 1)(0)
                            ' Zero readings become 0.001, so no row value in these three arrays is
                            ' left as exactly 0.
                            If AppUtilities.MeanValues(_rowIndex) = 0 Then AppUtilities.MeanValues(_rowIndex) = 0.001
                            If AppUtilities.DeviationValues(_rowIndex) = 0 Then AppUtilities.DeviationValues(_rowIndex) = 0.001
                            If AppUtilities.MinimumValues(_rowIndex) = 0 Then AppUtilities.MinimumValues(_rowIndex) = 0.001
                        Next
                        ' After the loop _rowIndex is Count + 1, so _pointCount2 becomes the row
                        ' count; the same value is assigned again below whatever IsReadOnly is.
                        If AppUtilities.IsReadOnly = False Then _pointCount2 = _rowIndex - 1
                        ' This check runs after the arrays are filled. When there are 100 or more
                        ' rows it shows a message including _rowIndex (Count + 1) and skips the
                        ' dialog, leaving the arrays and flags as set.
                        If _rowIndex > 100 Then MsgBox(AppUtilities.Messages(1745) + EnvironmentProbe.GetText(-354048942) + Str(_rowIndex) + EnvironmentProbe.GetText(-354048928)) : FileClose(2) : GoTo 1
                        i = 1
                        _pointCount2 = _rowIndex - 1
                        For _rowIndex = 0 To _pointCount2 - 1
                            ' Every point gets the same value 5.
                            AppUtilities.MaximumValues(_rowIndex) = 5
                        Next
                        AppUtilities.ExportTemplate = AppUtilities.Messages(1163)
                        ' TopMargin 10 picks message 1161 instead of 1163.
                        If AppUtilities.TopMargin = 10 Then AppUtilities.ExportTemplate = AppUtilities.Messages(1161)
                        ' Subtracting 1 turns the column indexes back into the typed numbers; the
                        ' third is the second number plus one.
                        AppUtilities.ImportTemplate = EnvironmentProbe.GetText(-354039756) + Str(I1 - 1) + EnvironmentProbe.GetText(-354038844) + Str(I2 - 1) + EnvironmentProbe.GetText(-354048911) + Str(I3 - 1)
                        ' ShowDialog blocks, so the bubble form runs while the shared arrays and
                        ' templates hold this data; PW is shown and refreshed before and after.
                        AppUtilities.IsTemplateLoaded = True : AppUtilities.ProcessedCount = 1 : PW.Visible = True : PW.Refresh() : Dim bubbleForm = New BubbleChartForm : bubbleForm.ShowDialog() : bubbleForm.Dispose() : PW.Visible = True : PW.Refresh()
                        ' Shrinking every array to one element and clearing the templates,
                        ' counters and flag resets the shared state for the next call.
                        ReDim AppUtilities.ReportHeaders(0) : ReDim AppUtilities.MeanValues(0) : ReDim AppUtilities.DeviationValues(0) : ReDim AppUtilities.MinimumValues(0) : ReDim AppUtilities.MaximumValues(0) : ReDim AppUtilities.CategoryNames(0)
                        AppUtilities.ProcessedCount = 0 : AppUtilities.ExportTemplate = Nothing : AppUtilities.ImportTemplate = Nothing : AppUtilities.LastErrorCode = 0 : AppUtilities.IsTemplateLoaded = False
                    End If
                End If
            End If
        End If
1:
    End Sub
    ''' <summary>
    ''' Draws a labeled scatter plot of two typed columns on PW. Unlike ValidateAndCompute, it takes
    ''' its limit from ZoomLevel, lets the second number reach that limit, does not require the
    ''' first number to be smaller, and ignores IsReadOnly.
    ''' </summary>
    Sub BuildChart()
        _maxIndex = AppUtilities.ZoomLevel
        PictureBox7.Visible = False : Statistics.ClearState()
        Dim X(), Y() As Double
        Dim LABEL() As String
        Dim Z() As Double

        Dim step_order As Short
        Dim xmin, ymin, xmax, ymax As Single
        Dim i_calcj As Integer
        Dim i1, i2, i3, i4, i5 As Short
        Dim color_list() As System.Drawing.Color
        Dim ii As Integer
        Dim tag_verbs As String
        Dim text_graph As String
        Dim i_calcj1, num_minus As String

        If Val(Trim(TextBox1.Text)) < 1 Or Val(Trim(TextBox1.Text)) > _maxIndex Then
            MsgBox(AppUtilities.Messages(835)) : TextBox1.Focus() : FileClose(2)
        Else
            If Val(Trim(TextBox2.Text)) < 1 Or Val(Trim(TextBox2.Text)) > _maxIndex Then
                MsgBox(AppUtilities.Messages(919)) : TextBox1.Focus() : FileClose(2)
            Else
                _isDirty = False
                step_order = 0
                ' step_order first flags whether the table exists so the right query is chosen,
                ' and is later reused as the value 1 passed to PlotLabeledPoints.
                If AppUtilities.TableExists(EnvironmentProbe.GetText(-354041154)) = True Then step_order = 1
                If AppUtilities.IsLocked = True Then
                    If step_order <> 1 Then
                        If Labely.Text = AppUtilities.Messages(1149) Then AppUtilities.CommandText = EnvironmentProbe.GetText(-354049012) Else AppUtilities.CommandText = EnvironmentProbe.GetText(-354048127)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354049157)
                    End If
                Else
                    If step_order <> 1 Then
                        If Labely.Text = AppUtilities.Messages(1149) Then AppUtilities.CommandText = EnvironmentProbe.GetText(-354048255) Else AppUtilities.CommandText = EnvironmentProbe.GetText(-354048363)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354049498)
                    End If
                End If
                Dim dt As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                ' Index 0 is unused and rows fill from 1; the arrays keep at least 300 slots and grow
                ' with the table.
                ReDim X(Math.Max(300, dt.Rows.Count)), Y(Math.Max(300, dt.Rows.Count)), LABEL(Math.Max(300, dt.Rows.Count)), Z(Math.Max(300, dt.Rows.Count))
                For _rowIndex = 1 To dt.Rows.Count
                    ' Column 0 is the label, so the typed numbers shift by one; 2 and 3 read
                    ' columns 3 and 4 as X and Y. Z is never filled and stays all zero.
                    i1 = 1 + Val(Trim(TextBox1.Text)) : i2 = 1 + Val(Trim(TextBox2.Text))
                    X(_rowIndex) = CDbl(dt.Rows(_rowIndex - 1)(i1))
                    Y(_rowIndex) = CDbl(dt.Rows(_rowIndex - 1)(i2))
                    LABEL(_rowIndex) = dt.Rows(_rowIndex - 1)(0)
                    ' Zero coordinates become 0.001.
                    If X(_rowIndex) = 0 Then X(_rowIndex) = 0.001
                    If Y(_rowIndex) = 0 Then Y(_rowIndex) = 0.001
                Next
                ' The loop leaves _rowIndex at Count + 1, so the point count equals the row count.
                _pointCount2 = _rowIndex - 1
                _pointCount2 = _rowIndex - 1
                step_order = 1
                _chartTitle = EnvironmentProbe.GetText(-354048476)
                ' The control is reinitialized and reset before plotting, so an earlier chart's
                ' settings do not carry into ApplyStyleSetting and PlotLabeledPoints.
                PW.PeUserInterface.Dialog.Modal = False : PW.PeFunction.Reinitialize() : PW.PeFunction.ReinitializeResetImage() : PW.PeFunction.Reset()
                AppUtilities.ApplyStyleSetting(PW) : ChartHelpers.PlotLabeledPoints(PW, LABEL, X, Y, Z, _pointCount2, step_order, _chartTitle)
                PW.PeAnnotation.Show = True : PW.PeFont.GraphAnnotationTextSize = 90 : PW.PeAnnotation.InFront = True : PW.PeUserInterface.Menu.AnnotationControl = True : PW.PePlot.PointSize = PointSize.Medium
                ' Rnd(-1) followed by Randomize(0) reseeds VB's generator to a fixed start, so
                ' PickUniqueRandomValues below draws the same sequence on each call.
                PW.PeUserInterface.Dialog.Modal = False : PW.PeFunction.Reinitialize() : PW.PeFunction.ReinitializeResetImage() : Rnd(-1) : Randomize(0)
                Dim VET() As String
                ReDim VET(50)
                ' VET holds each group's annotation type: six set values for the first groups,
                ' then 87 for every group from index 6 up to 50.
                VET(0) = 20 : VET(1) = 24 : VET(2) = 24 : VET(3) = 18 : VET(4) = 16 : VET(5) = 16
                For _rowIndex = 6 To 50
                    VET(_rowIndex) = 87
                Next _rowIndex
                ReDim color_list(50)
                ' Colors pair with VET by index: the first six groups get distinct colors and
                ' later groups get gray.
                color_list(0) = Color.Fuchsia : color_list(1) = Color.Lime : color_list(2) = Color.Red
                color_list(3) = Color.Blue : color_list(4) = Color.Bisque : color_list(5) = Color.Black
                For _rowIndex = 6 To 50
                    color_list(_rowIndex) = Color.Gray
                Next _rowIndex
                ii = 0
                For _rowIndex = 0 To _pointCount2 - 1
                    ' Annotations are 0-based while X, Y and LABEL are 1-based, hence the + 1.
                    ' i_calcj1 takes the prefix of the previous point's label, LABEL(_rowIndex),
                    ' and stays empty for the first point.
                    PW.PeAnnotation.Graph.X(_rowIndex) = X(_rowIndex + 1) : PW.PeAnnotation.Graph.Y(_rowIndex) = Y(_rowIndex + 1) : i_calcj1 = ""
                    If _rowIndex <> 0 Then i_calcj1 = LABEL(_rowIndex) : i_calcj1 = String.Concat(i_calcj1.TakeWhile(Function(C) C <> "_"c))
                    num_minus = LABEL(_rowIndex + 1) : num_minus = String.Concat(num_minus.TakeWhile(Function(C) C <> "_"c))
                    ' A prefix change starts a new group with the next type and color, capped at
                    ' index 50; a matching prefix reuses the last group's. Labels "A_1", "A_2",
                    ' "B_1" give groups 0, 0, 1: Fuchsia, Fuchsia, Lime. Only neighbours are
                    ' compared, so a prefix that reappears later gets a new group.
                    If i_calcj1 <> num_minus Then
                        ChartHelpers.PickUniqueRandomValues(_pointCount2, i3, i4, i5)
                        PW.PeAnnotation.Graph.Type(_rowIndex) = VET(Math.Min(ii, 50)) : PW.PeAnnotation.Graph.Color(_rowIndex) = color_list(Math.Min(ii, 50))
                        ii = ii + 1
                    Else
                        If _rowIndex <> 0 And i_calcj1 = num_minus Then
                            PW.PeAnnotation.Graph.Type(_rowIndex) = VET(Math.Min(ii - 1, 50)) : PW.PeAnnotation.Graph.Color(_rowIndex) = color_list(Math.Min(ii - 1, 50))
                        End If
                    End If
                    PW.PeAnnotation.Graph.InFront(_rowIndex) = CType(2, AnnotationInFront)
                Next _rowIndex

                PW.PeGrid.Configure.ManualScaleControlX = ManualScaleControl.MinMax
                PW.PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax
                PW.PeGrid.Configure.ManualScaleControlZ = ManualScaleControl.MinMax

                ' Despite their names, xmin and ymin track the largest values and xmax and ymax
                ' the smallest; starting at -9999 and 9999 lets any value between those replace
                ' them. X values 1, 3, 2 give xmin 3 and xmax 1, so the X axis runs from 0.75 to
                ' 3.25.
                xmin = -9999 : xmax = 9999 : ymin = -9999 : ymax = 9999
                For i_calcj = 0 To _pointCount2 - 1
                    If X(i_calcj + 1) > xmin Then xmin = X(i_calcj + 1)
                    If Y(i_calcj + 1) > ymin Then ymin = Y(i_calcj + 1)
                    If X(i_calcj + 1) < xmax Then xmax = X(i_calcj + 1)
                    If Y(i_calcj + 1) < ymax Then ymax = Y(i_calcj + 1)
                Next i_calcj
                PW.PeGrid.Configure.ManualMaxX = xmin + 0.25
                PW.PeGrid.Configure.ManualMinX = xmax - 0.25
                PW.PeGrid.Configure.ManualMaxY = ymin + 0.25
                PW.PeGrid.Configure.ManualMinY = ymax - 0.25
                PW.PeUserInterface.HotSpot.Data = True
                PW.PeUserInterface.HotSpot.GraphAnnotation = True
                PW.PeAnnotation.Graph.BackColor = Color.FromArgb(200, 255, 255, 255)
                PW.PeAnnotation.Graph.Moveable = True
                tag_verbs = Trim(TextBox1.Text) + EnvironmentProbe.GetText(-354044428) + Trim(TextBox2.Text)
                PW.PeString.MainTitle = Labely.Text
                ' The subtitle names both typed numbers and the AppUtilities.SearchTerms entries
                ' at those indexes.
                PW.PeString.SubTitle = EnvironmentProbe.GetText(-354039756) + Str(CDbl(TextBox1.Text)) + EnvironmentProbe.GetText(-354044420) + String.Format(EnvironmentProbe.GetText(-354044539), AppUtilities.SearchTerms(CInt(CDbl(TextBox1.Text)))) + EnvironmentProbe.GetText(-354044524) + Str(CDbl(TextBox2.Text)) + EnvironmentProbe.GetText(-354044420) + String.Format(EnvironmentProbe.GetText(-354044539), AppUtilities.SearchTerms(CInt(CDbl(TextBox2.Text)))) + EnvironmentProbe.GetText(-354044511)
                PW.PeFont.SubTitle.Font = EnvironmentProbe.GetText(-354030512) : PW.PeFont.SubTitle.Bold = False : PW.PeFont.FontSize = FontSize.Medium
                PW.PeFont.MainTitle.Font = EnvironmentProbe.GetText(-354030512) : PW.PeFont.MainTitle.Bold = False
                PW.PeUserInterface.Cursor.PromptTracking = False : PW.PeUserInterface.Menu.DataShadow = MenuControl.Hide
                PW.PeUserInterface.Menu.DataPrecision = MenuControl.Hide : PW.PeUserInterface.Menu.IncludeDataLabels = MenuControl.Hide
                PW.PeUserInterface.Menu.MarkDataPoints = MenuControl.Hide : PW.PeUserInterface.Menu.ShowLegend = MenuControl.Hide
                PW.PeUserInterface.Menu.PlotMethod = MenuControl.Hide : PW.PeColor.Desk = System.Drawing.Color.FromArgb(255, 255, 255, 255)
                PW.Visible = True
                ' With two or fewer points text_graph stays Nothing, so custom menu 0 gets no
                ' text.
                If _pointCount2 > 2 Then text_graph = AppUtilities.Messages(1445) + EnvironmentProbe.GetText(-354044570) + AppUtilities.Messages(205) + EnvironmentProbe.GetText(-354044570) + AppUtilities.Messages(174)
                PW.PeUserInterface.Menu.CustomMenuText(0) = text_graph
                ' Only when the caption matches message 1149 does custom menu 1 get text, built
                ' into _fileName, and LastErrorCode get reset.
                If Labely.Text = AppUtilities.Messages(1149) Then
                    _fileName = EnvironmentProbe.GetText(-354049027) + AppUtilities.Messages(953) + EnvironmentProbe.GetText(-354044570) + AppUtilities.Messages(744)
                    PW.PeUserInterface.Menu.CustomMenuText(1) = _fileName
                    AppUtilities.LastErrorCode = 0
                End If
                ' When the first number is not below the second, or there are 50 or more points,
                ' both entries of custom menu 1 are set to value 1 of the CustomMenu enum.
                If Val(Trim(TextBox1.Text)) >= Val(Trim(TextBox2.Text)) Or _pointCount2 >= 50 Then
                    PW.PeUserInterface.Menu.CustomMenu(1, 1) = CType(1, Enums.CustomMenu) : PW.PeUserInterface.Menu.CustomMenu(1, 2) = CType(1, Enums.CustomMenu)
                End If
                PW.PePlot.Option.AllowDataLabels = CType(2, Enums.AllowDataLabels) : PW.Refresh()
                ' This sets the final UI state: the placeholders are hidden, the chart is shown,
                ' Kh2 and PF3B are enabled, Kg is disabled and Kg4 is hidden.
                PlaceholderBox1.Visible = False : PlaceholderBox2.Visible = False : PW.Visible = True : Kh2.Enabled = True : Kg.Enabled = False : Kg4.Visible = False : PF3B.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks a mouse event handled so that code checking Handled, such as default wheel scrolling,
    ''' skips it. DirectCast needs e to be a HandledMouseEventArgs, as WinForms passes for
    ''' MouseWheel, and throws InvalidCastException otherwise.
    ''' </summary>
    Private Sub SuppressMouseEvent(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        DirectCast(e, HandledMouseEventArgs).Handled = True
    End Sub

End Class
