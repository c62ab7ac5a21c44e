' Draws a correspondence map in MapChart from rows that a series of SQL commands leaves in a
' temporary table. RenderChart first checks the two index boxes against a limit set by the
' collapsed, read-only and zoom flags. It then runs commands built from those box values and the
' current mode, and reads the map table into 1-based arrays. Rows before the first row marked
' "VOID" are plotted through ChartHelpers.DrawMap; from that row on they become blue annotations,
' and otherwise every point gets an uppercase label. It then sets the axis bounds, titles, menus
' and button states, builds a factor table from the same arrays, and overwrites the shared form
' fields (_maxIndex, _rowCount, _pointCount2, _firstMarkerRow, _rowIndex, _reportMode) on every
' call.
Imports Gigasoft.ProEssentials.Enums

Partial Friend NotInheritable Class ChartForm4
    Inherits System.Windows.Forms.Form

    Private Sub RenderChart() 'CORRESP. MAPS, GRAFICA MAPPE DI RIFERIMENTO
        Dim query As String
        Dim unusedBuffer() As Object 'useless dummy
        Dim xCoords() As Double
        Dim yCoords() As Double
        Dim labelNames() As String
        Dim weights() As Double
        Dim markerCount As Short

        Dim collapsed As Boolean
        ' The limit for both index boxes depends on the flags. Collapsed forces ZoomLevel to 20
        ' and uses 20. Read-only uses 10. Otherwise the limit is ZoomLevel capped at 50, so a zoom
        ' of 70 gives 50 and a zoom of 30 stays 30.
        collapsed = AppUtilities.IsCollapsed
        If collapsed = False Then
            Dim readOnlyMode As Boolean
            readOnlyMode = AppUtilities.IsReadOnly
            If readOnlyMode = True Then
                _maxIndex = 10
                ' Statistics.PrepareMenuText runs in the read-only and collapsed paths but not in
                ' the zoom path.
                Statistics.PrepareMenuText()
            Else
                _maxIndex = AppUtilities.ZoomLevel
                Dim overLimit As Boolean
                overLimit = _maxIndex > 50
                If overLimit = True Then
                    _maxIndex = 50
                End If
            End If
        Else
            ' The collapsed path writes ZoomLevel itself, so the value 20 stays in AppUtilities
            ' after this call.
            AppUtilities.ZoomLevel = 20
            _maxIndex = AppUtilities.ZoomLevel
            Statistics.PrepareMenuText()
        End If
        ' Or does not short-circuit, so all three tests run. Val("abc") is 0 and fails the range
        ' test. "3x" gives Val 3 but is rejected by IsNumeric. "12" fails when the limit is 10. On
        ' failure, file number 2 is closed and nothing is drawn.
        If Val(Trim(ColumnTextBox.Text)) < 1 Or Val(Trim(ColumnTextBox.Text)) > _maxIndex Or Not IsNumeric(Trim(ColumnTextBox.Text)) Then
            MsgBox(AppUtilities.Messages(835), vbOKOnly)
            ColumnTextBox.Focus()
            FileClose(2)
            Exit Sub
        End If
        If Val(Trim(RowTextBox.Text)) < 1 Or Val(Trim(RowTextBox.Text)) > _maxIndex Or Not IsNumeric(Trim(RowTextBox.Text)) Then
            MsgBox(AppUtilities.Messages(919), vbOKOnly)
            RowTextBox.Focus()
            FileClose(2)
            Exit Sub
        End If
        Dim hasYTable As Boolean
        ' The dirty flag is cleared only after both inputs pass validation.
        _isDirty = False

        ReDim unusedBuffer(1000)

        'Reading and writing table
        query = con.Const_FromSelect
        ' This update runs before the mode test, so it applies to every mode.
        AppUtilities.RunConditionalUpdate(query)

        _reportMode = 0 'means only indexes on x, X plot

        ' _reportMode stays 0 (X only) unless this table exists, in which case it is 1. Every
        ' command branch below is chosen on that value.
        query = EnvironmentProbe.GetString(-354041672)
        hasYTable = AppUtilities.TableExists(query)
        If hasYTable = True Then _reportMode = 1

        If AppUtilities.IsCollapsed = False Then
            If AppUtilities.IsReadOnly = True Then
                query = EnvironmentProbe.GetString(-354041298)
                AppUtilities.RunConditionalUpdate(query)
                ' Read-only mode runs a single command whose text includes both trimmed box
                ' values, which were already checked as numbers in range.
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354038795) & Trim(ColumnTextBox.Text) & EnvironmentProbe.GetString(-354039103) & Trim(RowTextBox.Text) & EnvironmentProbe.GetString(-354039070)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Else
                PrepareSplitTables()
            End If
            ' When locked, X-only mode and X-and-Y mode each run their own command. X-and-Y mode
            ' adds a second command only when not read-only.
            If AppUtilities.IsLocked = True Then
                If Not _reportMode = 1 Then ' on X only
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354039154) & Trim(ColumnTextBox.Text) & EnvironmentProbe.GetString(-354039223) & Trim(RowTextBox.Text) & EnvironmentProbe.GetString(-354039198) & Trim(ColumnTextBox.Text) & EnvironmentProbe.GetString(-354039223) & Trim(RowTextBox.Text)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Else 'on X and Y
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354038369) & Trim(ColumnTextBox.Text) & EnvironmentProbe.GetString(-354039223) & Trim(RowTextBox.Text) & EnvironmentProbe.GetString(-354038432)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    If AppUtilities.IsReadOnly = False Then
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354038557) & Trim(ColumnTextBox.Text) & EnvironmentProbe.GetString(-354038626) & Trim(RowTextBox.Text) & EnvironmentProbe.GetString(-354038612) & Trim(ColumnTextBox.Text) & EnvironmentProbe.GetString(-354039223) & Trim(RowTextBox.Text) & EnvironmentProbe.GetString(-354038680) & Trim(ColumnTextBox.Text) & EnvironmentProbe.GetString(-354039223) & Trim(RowTextBox.Text) & EnvironmentProbe.GetString(-354037820)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    End If
                End If
            Else
                ' Unlocked mode uses a different set of commands, built from the same two box
                ' values.
                If Not _reportMode = 1 Then ' on X only
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354037784) & Trim(ColumnTextBox.Text) & EnvironmentProbe.GetString(-354037834) & Trim(RowTextBox.Text) & EnvironmentProbe.GetString(-354037942) & Trim(ColumnTextBox.Text) & EnvironmentProbe.GetString(-354037834) & Trim(RowTextBox.Text)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Else 'on X and Y
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354038130) & Trim(ColumnTextBox.Text) & EnvironmentProbe.GetString(-354037834) & Trim(RowTextBox.Text) & EnvironmentProbe.GetString(-354038184)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
            End If
        Else
            ' Collapsed mode runs an extra update and command first, but only while recording. It
            ' then runs the X-only or X-and-Y command, and the X-and-Y command is the same text as
            ' the unlocked one above.
            If AppUtilities.IsRecording = True Then
                query = EnvironmentProbe.GetString(-354040373)
                AppUtilities.RunConditionalUpdate(query)
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354045460)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
            If Not _reportMode = 1 Then ' on X only
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354045509) & Trim(ColumnTextBox.Text) & EnvironmentProbe.GetString(-354037834) & Trim(RowTextBox.Text) & EnvironmentProbe.GetString(-354045665)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Else 'on X and Y
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354038130) & Trim(ColumnTextBox.Text) & EnvironmentProbe.GetString(-354037834) & Trim(RowTextBox.Text) & EnvironmentProbe.GetString(-354038184)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
        End If

        ' The arrays are used from index 1, and index 0 is never filled. They hold 300 map rows,
        ' and are enlarged below when the map table returns more.
        ReDim xCoords(300)
        ReDim yCoords(300)
        ReDim labelNames(300)
        ReDim weights(300)


        ' Read-only mode always reads the reference table, even when the title matches message
        ' 672. Only outside read-only mode does that title select the relational table.
        If AppUtilities.IsReadOnly = True Then
            AppUtilities.CommandText = "SELECT * FROM TA_temp_MappeRiferimento"
        ElseIf TitleTextBox.Text = AppUtilities.Messages(672) Then
            AppUtilities.CommandText = "SELECT * FROM TA_temp_MappeRelazionale"
        Else
            AppUtilities.CommandText = "SELECT * FROM TA_temp_MappeRiferimento"
        End If
        Dim mapTable As DataTable
        mapTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' Each array is resized to _rowCount only when the table has more than 300 rows. ReDim n
        ' gives indexes 0 to n, so index _rowCount is always valid.
        _rowCount = mapTable.Rows.Count
        If _rowCount > 300 Then
            ReDim xCoords(_rowCount)
            ReDim yCoords(_rowCount)
            ReDim labelNames(_rowCount)
            ReDim weights(_rowCount)
        End If


        _firstMarkerRow = 0 'subset limits
        For _rowIndex = 1 To _rowCount
            ' Column 0 holds the marker, 1 the name, 2 x and 3 y. Table row r-1 goes into array
            ' slot r.
            labelNames(_rowIndex) = mapTable.Rows(_rowIndex - 1)(1) 'names
            xCoords(_rowIndex) = mapTable.Rows(_rowIndex - 1)(2) 'x coordinates of the maps
            yCoords(_rowIndex) = mapTable.Rows(_rowIndex - 1)(3) 'y coordinates of the maps
            ' A zero coordinate is moved to 0.001 in the arrays only. The bounds loop below reads
            ' the raw table and still sees 0.
            If xCoords(_rowIndex) = 0 Then xCoords(_rowIndex) = 0.001
            If yCoords(_rowIndex) = 0 Then yCoords(_rowIndex) = 0.001
            ' Only the first "VOID" row is recorded. And does not short-circuit, so column 0 is
            ' compared on every row.
            If _firstMarkerRow = 0 And mapTable.Rows(_rowIndex - 1)(0) = "VOID" Then _firstMarkerRow = _rowIndex
        Next

        ' markerCount is passed unchanged to DrawMap.
        markerCount = 1
        ' With 10 rows and VOID at row 7, _pointCount2 is 6, so rows 1–6 are plotted and rows 7–10
        ' are annotated. If VOID is missing or sits at row 1, all 10 rows are plotted and no
        ' marker annotations are drawn.
        If _firstMarkerRow > 1 Then
            _pointCount2 = _firstMarkerRow - 1
        Else
            _pointCount2 = _rowCount
        End If


        _chartTitle = EnvironmentProbe.GetString(-354044992)

        ' The chart is reset before styling so that settings and image from an earlier render do
        ' not carry over.
        MapChart.PeUserInterface.Dialog.Modal = False
        MapChart.PeFunction.Reinitialize()
        MapChart.PeFunction.ReinitializeResetImage()
        MapChart.PeFunction.Reset()

        AppUtilities.ApplyStyleSetting(MapChart)
        ' DrawMap receives the full arrays but only the first _pointCount2 entries as the point
        ' count. Its return value is kept in _graphStatus.
        _graphStatus = ChartHelpers.DrawMap(MapChart, labelNames, xCoords, yCoords, weights, _pointCount2, markerCount, _chartTitle)

        ' MinMax manual scaling makes the chart use the ManualMin/Max bounds set below instead of
        ' fitting the axes to the data.
        MapChart.PeGrid.Configure.ManualScaleControlX = ManualScaleControl.MinMax
        MapChart.PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax

        ' The bounds always come from the reference table, even when the relational table was
        ' plotted.
        AppUtilities.CommandText = "SELECT * FROM TA_temp_MappeRiferimento"
        Dim boundsTable As DataTable
        boundsTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' Single values start at 0, so the range always includes the origin. For x values from 1
        ' to 3, minX stays 0 and maxX becomes 3.
        Dim maxX As Single
        Dim minX As Single
        Dim maxY As Single
        Dim minY As Single
        For _rowIndex = 0 To boundsTable.Rows.Count - 1
            If boundsTable.Rows(_rowIndex)(2) > maxX Then maxX = boundsTable.Rows(_rowIndex)(2)
            If boundsTable.Rows(_rowIndex)(2) < minX Then minX = boundsTable.Rows(_rowIndex)(2)
            If boundsTable.Rows(_rowIndex)(3) > maxY Then maxY = boundsTable.Rows(_rowIndex)(3)
            If boundsTable.Rows(_rowIndex)(3) < minY Then minY = boundsTable.Rows(_rowIndex)(3)
        Next
        boundsTable.Dispose()

        ' The padding is 0.25 normally and 0.025 when collapsed. For example, maxX 3 gives an axis
        ' maximum of 3.25 or 3.025.
        If AppUtilities.IsCollapsed = False Then
            MapChart.PeGrid.Configure.ManualMaxX = maxX + 0.25
            MapChart.PeGrid.Configure.ManualMinX = minX - 0.25
            MapChart.PeGrid.Configure.ManualMaxY = maxY + 0.25
            MapChart.PeGrid.Configure.ManualMinY = minY - 0.25
        Else
            MapChart.PeGrid.Configure.ManualMaxX = maxX + 0.025
            MapChart.PeGrid.Configure.ManualMinX = minX - 0.025
            MapChart.PeGrid.Configure.ManualMaxY = maxY + 0.025
            MapChart.PeGrid.Configure.ManualMinY = minY - 0.025
        End If


        '------------------------------------------------------------------


        If Not _pointCount2 = _rowCount Then
            ' This branch runs only when a VOID row split the table. The rows from the split on
            ' are drawn as annotations, not as plotted points.
            MapChart.PeAnnotation.Show = True
            MapChart.PeFont.GraphAnnotationTextSize = 90

            MapChart.PeAnnotation.InFront = True
            MapChart.PeUserInterface.Menu.AnnotationControl = True
            ' Annotation i shows row _pointCount2+1+i. With _pointCount2 = 6, annotation 0 is row
            ' 7, and the loop runs _rowCount - _pointCount2 times.
            For _rowIndex = 0 To _rowCount - _pointCount2 - 1
                MapChart.PeAnnotation.Graph.X(_rowIndex) = xCoords(_pointCount2 + 1 + _rowIndex)
                MapChart.PeAnnotation.Graph.Y(_rowIndex) = yCoords(_pointCount2 + 1 + _rowIndex)
                MapChart.PeAnnotation.Graph.Type(_rowIndex) = 37
                ' Each marker annotation is drawn in opaque blue.
                MapChart.PeAnnotation.Graph.Color(_rowIndex) = Color.FromArgb(255, 0, 0, 255)
                MapChart.PeAnnotation.Graph.Text(_rowIndex) = labelNames(_pointCount2 + 1 + _rowIndex)
                MapChart.PeAnnotation.Graph.InFront(_rowIndex) = AnnotationInFront.State_3D
            Next
        Else
            ' When IsChecked is set, labels are sized by a weight that is read through its own
            ' chain of commands. The same update runs both before and after that read.
            If AppUtilities.IsChecked = True Then
                query = EnvironmentProbe.GetString(-354044975)
                AppUtilities.RunConditionalUpdate(query)

                ' TopMargin equal to 4 selects one of the two weighting commands.
                If AppUtilities.TopMargin = 4 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354044957)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354045156)
                End If
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354045334)
                Dim weightTable As DataTable
                weightTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' These starting values are overwritten by the first weight read. Any weight
                ' outside ±99999 still sets the min and max correctly, because Math.Min and
                ' Math.Max compare every value.
                Dim maxWeight As Double = -99999
                Dim minWeight As Double = 99999
                Dim weight As Double
                For _rowIndex = 0 To weightTable.Rows.Count - 1
                    ' Weights fill slots from index 1, in the same order as the map arrays. Slots
                    ' with no matching weight row keep 0 from the ReDim.
                    weights(_rowIndex + 1) = weightTable.Rows(_rowIndex)(1)
                    weight = weights(_rowIndex + 1)
                    minWeight = Math.Min(minWeight, weight)
                    maxWeight = Math.Max(maxWeight, weight)
                Next
                query = EnvironmentProbe.GetString(-354044975)
                AppUtilities.RunConditionalUpdate(query)
                Dim annotationIndex As Integer = 0
                For _rowIndex = 1 To _pointCount2
                    MapChart.PeAnnotation.Graph.X(annotationIndex) = xCoords(_rowIndex)
                    MapChart.PeAnnotation.Graph.Y(annotationIndex) = yCoords(_rowIndex)
                    MapChart.PeAnnotation.Graph.Type(annotationIndex) = 37
                    MapChart.PeAnnotation.Graph.Text(annotationIndex) = labelNames(_rowIndex).ToUpper
                    ' The weight is scaled linearly onto the range 0.9 to 3. With min 2, max 10
                    ' and weight 6, this gives 0.5·2.1+0.9 = 1.95. When all weights are equal,
                    ' every label gets 0.9, which avoids dividing by zero.
                    Dim fontScale As Double = If(maxWeight = minWeight, 0.9, ((weights(_rowIndex) - minWeight) / (maxWeight - minWeight)) * (3 - 0.9) + 0.9)

                    MapChart.PeAnnotation.Graph.InFront(annotationIndex) = AnnotationInFront.State_3D
                    MapChart.PeAnnotation.Graph.FontSize(annotationIndex) = fontScale
                    MapChart.PeAnnotation.Graph.Bold(annotationIndex) = True
                    MapChart.PeAnnotation.Show = True
                    annotationIndex = annotationIndex + 1
                Next

                MapChart.PePlot.Option.GraphDataLabels = False
                MapChart.PeUserInterface.Menu.AnnotationControl = True

            Else

                ' Without weighting, every label uses the shared annotation text size of 80
                ' instead of its own font size.
                Dim annotationIndex As Integer = 0
                For _rowIndex = 1 To _pointCount2
                    MapChart.PeAnnotation.Graph.X(annotationIndex) = xCoords(_rowIndex)
                    MapChart.PeAnnotation.Graph.Y(annotationIndex) = yCoords(_rowIndex)
                    MapChart.PeAnnotation.Graph.Type(annotationIndex) = 37
                    MapChart.PeAnnotation.Graph.Text(annotationIndex) = labelNames(_rowIndex).ToUpper
                    MapChart.PeAnnotation.Graph.InFront(annotationIndex) = AnnotationInFront.State_3D
                    MapChart.PeFont.GraphAnnotationTextSize = 80

                    MapChart.PeAnnotation.Graph.Bold(annotationIndex) = True
                    MapChart.PeAnnotation.Show = True
                    annotationIndex = annotationIndex + 1
                Next

                MapChart.PePlot.Option.GraphDataLabels = False
                MapChart.PeUserInterface.Menu.AnnotationControl = True
            End If
        End If

        'disabilita finestra help e abilita clicking su finestra

        MapChart.PeUserInterface.HotSpot.Data = True
        ' Annotations can be clicked and dragged, and they sit on a partly transparent white
        ' background (alpha 200).
        MapChart.PeUserInterface.HotSpot.GraphAnnotation = True
        MapChart.PeAnnotation.Graph.BackColor = Color.FromArgb(200, 255, 255, 255)
        MapChart.PeAnnotation.Graph.Moveable = True

        Dim axisPair As String
        axisPair = Trim(ColumnTextBox.Text) & con.Const_ & Trim(RowTextBox.Text)

        MapChart.PeString.MainTitle = TitleTextBox.Text 'domanda


        If AppUtilities.IsCollapsed = False Then
            ' The index boxes are converted with CDbl and then CInt to pick SearchTerms entries.
            ' For example, a box value of "3" shows SearchTerms(3) beside the number. Collapsed
            ' mode uses the years prefix instead, and while recording it shows only the two
            ' numbers.
            MapChart.PeString.SubTitle = con.Const_Domande & Str(CDbl(ColumnTextBox.Text)) & con.Const_Aperta & String.Format(con.Const_Q__0, AppUtilities.SearchTerms(CInt(CDbl(ColumnTextBox.Text)))) & EnvironmentProbe.GetString(-354044524) & Str(CDbl(RowTextBox.Text)) & con.Const_Aperta & String.Format(con.Const_Q__0, AppUtilities.SearchTerms(CInt(CDbl(RowTextBox.Text)))) & con.Const_Chiusa
        Else
            If AppUtilities.IsRecording = False Then
                MapChart.PeString.SubTitle = con.Const_YEARS & Str(CDbl(ColumnTextBox.Text)) & con.Const_Aperta & String.Format(con.Const_Q__0, AppUtilities.SearchTerms(CInt(CDbl(ColumnTextBox.Text)))) & EnvironmentProbe.GetString(-354044487) & Str(CDbl(RowTextBox.Text)) & con.Const_Aperta & String.Format(con.Const_Q__0, AppUtilities.SearchTerms(CInt(CDbl(RowTextBox.Text)))) & con.Const_Chiusa
            Else
                MapChart.PeString.SubTitle = con.Const_YEARS & Str(CDbl(ColumnTextBox.Text)) & EnvironmentProbe.GetString(-354044587) & Str(CDbl(RowTextBox.Text))
            End If
        End If


        MapChart.PeFont.SubTitle.Font = con.Comic
        MapChart.PeFont.SubTitle.Bold = False
        MapChart.PeFont.FontSize = FontSize.Medium
        MapChart.PeFont.MainTitle.Font = con.Comic
        MapChart.PeFont.MainTitle.Bold = False
        MapChart.PeUserInterface.Cursor.PromptTracking = False

        'disables usual automatic commands 
        MapChart.PeUserInterface.Menu.DataShadow = MenuControl.Hide
        MapChart.PeUserInterface.Menu.DataPrecision = MenuControl.Hide
        MapChart.PeUserInterface.Menu.IncludeDataLabels = MenuControl.Hide
        MapChart.PeUserInterface.Menu.MarkDataPoints = MenuControl.Hide
        MapChart.PeUserInterface.Menu.ShowLegend = MenuControl.Hide
        MapChart.PeUserInterface.Menu.PlotMethod = MenuControl.Hide
        MapChart.PeColor.QuickStyle = QuickStyle.MediumInset
        MapChart.PeColor.Desk = Color.FromArgb(255, 255, 255, 204)
        MapChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 204)
        MapChart.PeColor.GraphForeground = Color.FromArgb(255, 0, 0, 0)
        MapChart.PeFont.Label.Font = con.Const_Comic

        ' In the weighted mode, plot data labels are hidden so only the sized annotations show.
        ' Each later QuickStyle assignment replaces the earlier one.
        If AppUtilities.IsChecked = True Then
            MapChart.PePlot.Option.GraphDataLabels = False
            MapChart.PeUserInterface.Menu.AnnotationControl = True
            MapChart.PeColor.QuickStyle = QuickStyle.DarkLine
            MapChart.PeColor.QuickStyle = QuickStyle.LightShadow
        End If

        ' Custom menu slot 0 is always set. Slots 1 and 2 are set only when the relational title
        ' is shown. Slot 3 takes whatever exportMenuText holds after it is passed to
        ' Statistics.PrepareMenuText.
        _menuText = AppUtilities.Messages(1445) & con.Const_Pb & AppUtilities.Messages(205) & con.Const_Pb & AppUtilities.Messages(174)
        MapChart.PeUserInterface.Menu.CustomMenuText(0) = _menuText

        If TitleTextBox.Text = AppUtilities.Messages(672) Then
            Dim relationalMenuText As String
            relationalMenuText = AppUtilities.Messages(1455) & con.Const_Pb & AppUtilities.Messages(953) & con.Const_Pb & AppUtilities.Messages(744)
            MapChart.PeUserInterface.Menu.CustomMenuText(1) = relationalMenuText
            Dim zMenuText As String
            zMenuText = con.Const_Z & AppUtilities.Messages(953) & con.Const_Pb & AppUtilities.Messages(744)
            MapChart.PeUserInterface.Menu.CustomMenuText(2) = zMenuText
        End If
        Dim exportMenuText As String
        Call Statistics.PrepareMenuText(exportMenuText)
        MapChart.PeUserInterface.Menu.CustomMenuText(3) = exportMenuText

        ' After drawing, the input panels are hidden and the chart is shown. Export and save are
        ' enabled, run is disabled, and the analysis item is hidden. The years item is hidden only
        ' in collapsed mode.
        SelectionPanel.Visible = False
        OptionsPanel.Visible = False
        ' Animated mode replaces the pale background colours set above with white and draws a
        ' single-line border.
        If AppUtilities.IsAnimated = True Then
            MapChart.PeColor.Desk = Color.White
            MapChart.PeColor.GraphBackground = Color.White
            MapChart.PeConfigure.BorderTypes = TABorder.SingleLine
        End If

        MapChart.Visible = True
        MapChart.Refresh()
        ExportMenuItem.Enabled = True
        RunMenuItem.Enabled = False
        AnalysisMenuItem.Visible = False
        If AppUtilities.IsCollapsed Then
            YearsMenuItem.Visible = False
        End If
        SaveButton.Enabled = True
        Dim factorTitle As String
        factorTitle = con.Const_COORDINATE_FATTORIALI
        ' Columns.Add with only a name creates String columns, so the numbers in this table are
        ' stored as text.
        Dim factorTable As New DataTable
        factorTable.Columns.Add(con.Const_x)
        factorTable.Columns.Add(con.Const_y)
        factorTable.Columns.Add(con.Const_Valore)
        factorTable.Columns.Add(con.const_valore1)
        factorTable.Columns.Add(con.const_valore2)
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354044667)
        Dim sourceTable As DataTable
        sourceTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim newRow As DataRow
        ' One factor row is built per map row, using the adjusted coordinates (zeros stored as
        ' 0.001) and the names. Column 2 of sourceTable is read by the same position, so that
        ' table must have at least _rowCount rows in the same order. The last column is always 1.
        For _rowIndex = 1 To _rowCount
            newRow = factorTable.NewRow()
            newRow.Item(con.Const_x) = xCoords(_rowIndex)
            newRow.Item(con.Const_y) = yCoords(_rowIndex)
            newRow.Item(con.Const_Valore) = sourceTable.Rows(_rowIndex - 1)(2)
            newRow.Item(con.const_valore1) = labelNames(_rowIndex)
            newRow.Item(con.const_valore2) = 1
            factorTable.Rows.Add(newRow)
        Next
        If AppUtilities.IsCollapsed Then
            ' LastError receives a name made from the constant prefix, the upper-cased domain
            ' name, and a suffix that depends on the collapsed flag.
            AppUtilities.LastError = con.Const_Z_Temp & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-354044739)
        Else
            AppUtilities.LastError = con.Const_Z_Temp & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-354044862)
        End If

        ' The factor table is shown only when the form is visible and label 62 requests it.
        ' Clearing label 62 afterwards means the next render does not show it again unless it is
        ' requested again.
        If Me.Visible = True And AppUtilities.Labels(62) = con.Const_TabellaFattoriale Then

            Statistics.ShowFactorTable(factorTable, factorTitle)
            AppUtilities.Labels(62) = String.Empty
        End If

    End Sub
End Class
