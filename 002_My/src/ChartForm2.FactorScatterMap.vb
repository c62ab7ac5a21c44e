' Loads a two-column numeric data set from the database into a single-subset scatter chart, then
' lays out the form's grid and header controls. LoadChartData runs one of two statement pairs
' chosen by AppUtilities.IsDirty and IsLocked, then reads a result table. It fills the form-level
' _xValues/_yValues arrays from index 1 and derives padded axis limits from them. Last, it copies
' them into the chart at 0-based positions. _rowCount2 and _rowIndex are form fields shared by
' these steps, and the chart's point count is set several times, with the last value written (La)
' being the one plotted.
Imports Gigasoft.ProEssentials.Enums

Partial Friend NotInheritable Class ChartForm2
    Inherits System.Windows.Forms.Form

#Region "METHODs"
    ''' <summary>
    ''' Both combo boxes must hold text that CDbl can convert under the current culture, or the
    ''' conversion throws before any statement runs. _xValues and _yValues must have room for one
    ''' more element than the result table has rows, because slot 0 is never used.
    ''' </summary>
    Private Sub LoadChartData()
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim y_f, La As Integer

        ' The branch below is chosen from IsDirty as it stands after this call.
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetText(-354384724))
        If (AppUtilities.IsDirty = False) Then

            '***************************************************************
            ' Using SQL with statements: CA
            '****************************************************************
            If AppUtilities.IsLocked = True Then 'CA by quality
                ' CDbl parses with the current culture, while Str always writes a period and a
                ' leading space for non-negative values, which Trim removes. For example, "2,5"
                ' under a comma-decimal culture becomes 2.5, then " 2.5", then "2.5". FileIndex is
                ' inserted twice in the same way.
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354384706) & Trim(Str(CDbl(GetComboBox7().Text))) & EnvironmentProbe.GetText(-354384884) & Trim(Str(CDbl(GetComboBox8().Text))) & EnvironmentProbe.GetText(-354384853) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetText(-354383918) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetText(-354384256)
            Else 'CA by row
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354384316) & Trim(Str(CDbl(GetComboBox7().Text))) & EnvironmentProbe.GetText(-354384363) & Trim(Str(CDbl(GetComboBox8().Text))) & EnvironmentProbe.GetText(-354384853) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetText(-354384321) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetText(-354384256)
            End If
            ' This statement is run only for its effect; the rows plotted come from the separate
            ' query read into Tab_Graph below.
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            '----------------
            ' Use query
            '----------------
            GetButton17().Enabled = False

            _isDirty2 = False
            _isLoading = False
            RefreshTimer.Enabled = False

            Me.GetGraphSheet().PeFunction.Reset()

            Dim hasHeader As Short = 0
            ' hasHeader decides whether point labels are written in this branch; the other branch
            ' always writes them.
            If (AppUtilities.TableExists(EnvironmentProbe.GetText(-354110357)) = True) Then hasHeader = 1 'header

            AppUtilities.CommandText = EnvironmentProbe.GetText(-354383645) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetText(-354383791)
            Dim Tab_Graph As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' _rowCount2 first holds the raw row count so the chart can be sized before any row is
            ' filtered; it is replaced by the kept-row count afterwards.
            Me._rowCount2 = Tab_Graph.Rows.Count

            Me.GetGraphSheet().PeFunction.Reset()
            ' Sizing the chart to every row before the loop keeps each PointLabels index written
            ' below within range, even before skipped rows shrink the count.
            Me.GetGraphSheet().PeData.Points = Me._rowCount2

            For _rowIndex = 1 To Me._rowCount2
                ' A row whose third column is empty is skipped and takes no array slot, so the
                ' loaded points stay contiguous. Only column 2 is checked; an empty column 3 in an
                ' otherwise filled row reaches the Single assignment below.
                If Not (Tab_Graph.Rows(_rowIndex - 1).Item(2).ToString = String.Empty) Then
                    ' La starts at 0 from its declaration and counts kept rows, so the first kept
                    ' row lands in slot 1.
                    La += 1
                    _xValues(La) = Tab_Graph.Rows(_rowIndex - 1).Item(2)
                    _yValues(La) = Tab_Graph.Rows(_rowIndex - 1).Item(3)

                    If (hasHeader = 1) Then 'header
                        ' Index La - 1 is the 0-based chart position of the value stored at slot
                        ' La. Val reads only a leading number, so "12abc" gives 12 and the label "
                        ' 12", while non-numeric text gives " 0".
                        Me.GetGraphSheet().PeString.PointLabels(La - 1) = Str(Val(Tab_Graph.Rows(_rowIndex - 1).Item(0)))
                    End If

                    ' An exact 0 is stored as 0.001, so it is both plotted and included in the
                    ' min/max scan as 0.001.
                    If (_xValues(La) = 0) Then _xValues(La) = 0.001
                    If (_yValues(La) = 0) Then _yValues(La) = 0.001
                End If
            Next _rowIndex
            ' With 10 rows of which 2 have an empty third column, _rowCount2 becomes 8.
            Me._rowCount2 = La

        Else
            '****************************************************************************************************************
            ' Using SQL with statements: Frequency and % distributions 
            '****************************************************************************************************************
            If AppUtilities.IsLocked = True Then 'by quality
                ' The numeric formatting matches the first branch, but FileIndex is not part of
                ' these statements.
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354382870) & Trim(Str(CDbl(GetComboBox7().Text))) & EnvironmentProbe.GetText(-354384884) & Trim(Str(CDbl(GetComboBox8().Text))) & EnvironmentProbe.GetText(-354382931)
            Else 'by row
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354383296) & Trim(Str(CDbl(GetComboBox7().Text))) & EnvironmentProbe.GetText(-354384363) & Trim(Str(CDbl(GetComboBox8().Text))) & EnvironmentProbe.GetText(-354383354)
            End If
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            '----------------
            ' Use query:
            '----------------
            Me.GetGraphSheet().PeFunction.Reset()

            ' This fixed query takes no values from the form.
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354382568)
            Dim Tab_2D As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            Me._rowCount2 = Tab_2D.Rows.Count

            Me.GetGraphSheet().PeData.Points = Me._rowCount2

            For _rowIndex = 1 To Me._rowCount2
                ' Unlike the first branch, columns 1 and 2 are read and no row is skipped, so slot
                ' numbers always equal row numbers.
                _xValues(_rowIndex) = Tab_2D.Rows(_rowIndex - 1).Item(1)
                _yValues(_rowIndex) = Tab_2D.Rows(_rowIndex - 1).Item(2)

                Me.GetGraphSheet().PeString.PointLabels(_rowIndex - 1) = Str(Val(Tab_2D.Rows(_rowIndex - 1).Item(0)))

                If (_xValues(_rowIndex) = 0) Then _xValues(_rowIndex) = 0.001
                If (_yValues(_rowIndex) = 0) Then _yValues(_rowIndex) = 0.001

            Next _rowIndex
        End If

        '----------------------- common code
        La = Me._rowCount2

        ' From here both branches continue with La as the point count; for the first branch it can
        ' be smaller than the size set before its loop.
        Me.GetGraphSheet().PeData.Subsets = 1

        Me.GetGraphSheet().PeData.Points = La

        ' Y uses the manual min and max assigned below from the scanned values.
        Me.GetGraphSheet().PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax
        Me.GetGraphSheet().PeUserInterface.Dialog.RandomPointsToExport = True
        Me.GetGraphSheet().PePlot.Allow.Bar = False

        Me.GetGraphSheet().PeUserInterface.Allow.Popup = False

        Me.GetGraphSheet().PeFont.SubTitle.Bold = True

        Me.GetGraphSheet().PeFunction.ReinitializeResetImage()
        Me.GetGraphSheet().PePlot.PointSize = Gigasoft.ProEssentials.Enums.PointSize.Large

        Me.GetGraphSheet().Visible = True


        Me.GetGraphSheet().PeString.SubTitle = EnvironmentProbe.GetText(-354039756) & Str(CDbl(Me.GetComboBox7().Text)) & EnvironmentProbe.GetText(-354038844) & Str(CDbl(Me.GetComboBox8().Text)) & EnvironmentProbe.GetText(-354032587)
        Me.GetGraphSheet().PeFont.SubTitle.Font = EnvironmentProbe.GetText(-354030512)
        Me.GetGraphSheet().PeColor.Desk = Color.FromArgb(255, 255, 255, 204)
        Me.GetGraphSheet().PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 255)

        Me.GetGraphSheet().PeFont.Label.Font = EnvironmentProbe.GetText(-354030512)

        ' _rowIndex is reused here as the point count that bounds the scan.
        _rowIndex = La

        Me.GetGraphSheet().PeData.Subsets = 1
        Me.GetGraphSheet().PeData.Points = _rowIndex

        '******************************************************************
        ' Calcule di minino massimo per fissare Asse X e Y
        '******************************************************************

        Dim x_a, y_a, y_b, x_b As Single
        ' Each maximum starts at -9999 and each minimum at 9999. With no points these values stay
        ' as they are, giving an X axis max of -9998.75 and min of 9998.75 after padding.
        x_a = -9999
        x_b = 9999
        y_a = -9999
        y_b = 9999

        ' The scan runs over slots 1 to La, matching how the arrays were filled.
        For y_f = 0 To _rowIndex - 1
            If _xValues(y_f + 1) > x_a Then
                x_a = _xValues(y_f + 1)
            End If

            If _yValues(y_f + 1) > y_a Then
                y_a = _yValues(y_f + 1)
            End If

            If _xValues(y_f + 1) < x_b Then
                x_b = _xValues(y_f + 1)
            End If

            If _yValues(y_f + 1) < y_b Then
                y_b = _yValues(y_f + 1)
            End If

        Next y_f

        Me.GetGraphSheet().PePlot.Option.AllowDataLabels = AllowDataLabels.PointLabels
        Me.GetGraphSheet().PePlot.Option.GraphDataLabels = True
        Me.GetGraphSheet().PePlot.DataShadows = DataShadows.Shadows
        Me.GetGraphSheet().PeUserInterface.Allow.FocalRect = False

        Me.GetGraphSheet().PeConfigure.PrepareImages = True
        Me.GetGraphSheet().PeConfigure.CacheBmp = True
        Me.GetGraphSheet().PeGrid.LineControl = GridLineControl.Both
        Me.GetGraphSheet().PeGrid.Style = GridStyle.Dot

        Me.GetGraphSheet().PeUserInterface.Allow.Zooming = AllowZooming.HorzAndVert
        Me.GetGraphSheet().PeUserInterface.Allow.ZoomStyle = ZoomStyle.FramedRect

        '6 - titoli
        Me.GetGraphSheet().PeString.YAxisLabel = EnvironmentProbe.GetText(-354038825)
        Me.GetGraphSheet().PeString.XAxisLabel = EnvironmentProbe.GetText(-354038810)

        Me.GetGraphSheet().PeColor.SubsetColors(0) = (Color.FromArgb(128, 0, 0, 255))

        Me.GetGraphSheet().PeLegend.SubsetLineTypes(0) = Gigasoft.ProEssentials.Enums.LineType.DashDot
        Me.GetGraphSheet().PeLegend.SubsetPointTypes(0) = Gigasoft.ProEssentials.Enums.PointType.DotSolid

        Me.GetGraphSheet().PeFont.Fixed = True

        Me.GetGraphSheet().PeLegend.SimplePoint = True
        Me.GetGraphSheet().PeLegend.SimpleLine = True
        Me.GetGraphSheet().PeLegend.Style = Gigasoft.ProEssentials.Enums.LegendStyle.OneLine
        Me.GetGraphSheet().PeGrid.Option.MultiAxisStyle = MultiAxisStyle.GroupAllAxes
        Me.GetGraphSheet().PeUserInterface.Cursor.MouseCursorControl = True
        Me.GetGraphSheet().PeUserInterface.Cursor.PromptTracking = True

        Me.GetGraphSheet().PeUserInterface.Cursor.PromptStyle = Gigasoft.ProEssentials.Enums.CursorPromptStyle.XYValues
        Me.GetGraphSheet().PeUserInterface.Cursor.PromptLocation = Gigasoft.ProEssentials.Enums.CursorPromptLocation.ToolTip

        Me.GetGraphSheet().PeAnnotation.Graph.Moveable = True

        ' colora dati nel grafico
        Me.GetGraphSheet().PePlot.Option.GradientBars = 8

        '20 - grassetto
        Me.GetGraphSheet().PeString.TextShadows = TextShadows.Shadows
        Me.GetGraphSheet().PeFont.MainTitle.Bold = True
        Me.GetGraphSheet().PeFont.SubTitle.Bold = True
        Me.GetGraphSheet().PeFont.Label.Bold = True
        Me.GetGraphSheet().PePlot.Option.LineShadows = True
        Me.GetGraphSheet().PeFont.FontSize = FontSize.Medium

        Me.GetGraphSheet().PeUserInterface.Scrollbar.ScrollingHorzZoom = True

        ' PRECISION point
        Me.GetGraphSheet().PeData.Precision = DataPrecision.ThreeDecimals
        Me.GetGraphSheet().PeSpecial.DpiX = 600
        Me.GetGraphSheet().PeSpecial.DpiY = 600
        Me.GetGraphSheet().PeConfigure.RenderEngine = RenderEngine.Hybrid
        Me.GetGraphSheet().PeConfigure.AntiAliasGraphics = True
        Me.GetGraphSheet().PeConfigure.AntiAliasText = True
        Me.GetGraphSheet().PePlot.Method = Gigasoft.ProEssentials.Enums.SGraphPlottingMethod.Point
        Me.GetGraphSheet().PePlot.Allow.Spline = False
        Me.GetGraphSheet().PePlot.Allow.PointsPlusSpline = False
        Me.GetGraphSheet().PePlot.Allow.BestFitLine = False
        Me.GetGraphSheet().PePlot.Allow.BestFitCurve = False
        Me.GetGraphSheet().PePlot.Allow.Area = False

        Me.GetGraphSheet().PeUserInterface.Dialog.PlotCustomization = False

        Me.GetGraphSheet().PeColor.BitmapGradientMode = True
        Me.GetGraphSheet().PeColor.QuickStyle = QuickStyle.LightShadow

        Me.GetGraphSheet().PeGrid.Option.GridAspect = 0

        Me.GetGraphSheet().PeString.TXAxisLabel = String.Empty
        Me.GetGraphSheet().PeString.RYAxisLabel = String.Empty

        ' Each limit is widened by 0.25 on its side. X values of 1.2 and 3.4 give an X range of
        ' 0.95 to 3.65.
        Me.GetGraphSheet().PeGrid.Configure.ManualMaxX = x_a + 0.25
        Me.GetGraphSheet().PeGrid.Configure.ManualMinX = x_b - 0.25
        Me.GetGraphSheet().PeGrid.Configure.ManualMaxY = y_a + 0.25
        Me.GetGraphSheet().PeGrid.Configure.ManualMinY = y_b - 0.25

        '****************************************************************
        ' assegno scale manuali asse X e Y
        '****************************************************************
        Me.GetGraphSheet().PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax

        '********************************************************************************************************
        ' Annotations
        '********************************************************************************************************
        Me.GetGraphSheet().PeAnnotation.Show = True
        Me.GetGraphSheet().PeFont.LineAnnotationTextSize = 100

        ' This repeats the IsDirty test from the top, so the title and TertiaryButton follow the
        ' same branch that loaded the data.
        If AppUtilities.IsDirty = False Then
            TertiaryButton.Enabled = True
            Me.GetGraphSheet().PeString.MainTitle = AppUtilities.Messages(313)
            RefreshTimer.Enabled = False
        Else
            Me.GetGraphSheet().PeString.MainTitle = AppUtilities.Messages(1360)
        End If

        Me.GetGraphSheet().PeString.YAxisLabel = EnvironmentProbe.GetText(-354038825)
        Me.GetGraphSheet().PeString.XAxisLabel = EnvironmentProbe.GetText(-354038810)

        Me.GetGraphSheet().PeGrid.Option.MultiAxisStyle = MultiAxisStyle.GroupAllAxes

        ' tick coord.
        Me.GetGraphSheet().PeGrid.Configure.ManualYAxisTicknLine = True
        Me.GetGraphSheet().PeGrid.Configure.ManualXAxisTicknLine = True
        Me.GetGraphSheet().PeGrid.Configure.ManualXAxisLine = 100
        Me.GetGraphSheet().PeGrid.Configure.ManualYAxisLine = 100

        Me.GetGraphSheet().Visible = True

        Me.GetGraphSheet().PeGrid.Option.ForceTopXAxis = True
        Me.GetGraphSheet().PeGrid.Option.ForceRightYAxis = True

        ' When animation is on, these settings override the desk and background colours chosen
        ' earlier.
        If (AppUtilities.IsAnimated = True) Then
            Me.GetGraphSheet().PeColor.Desk = Color.White
            Me.GetGraphSheet().PeColor.GraphBackground = Color.White
            Me.GetGraphSheet().PeConfigure.BorderTypes = TABorder.NoBorder
        End If

        '*****************************
        ' riempimento tabella di dati
        '*****************************
        For _rowIndex = 0 To La - 1
            ' Shifts the 1-based arrays onto 0-based chart positions. Rows skipped above take no
            ' position here.
            Me.GetGraphSheet().PeData.X(0, _rowIndex) = _xValues(_rowIndex + 1)
            Me.GetGraphSheet().PeData.Y(0, _rowIndex) = _yValues(_rowIndex + 1)
        Next _rowIndex

        ' Data is copied into the chart before this reinitialize and refresh, so the image drawn
        ' reflects the loaded points.
        Me.GetGraphSheet().PeFunction.ReinitializeResetImage()
        Me.GetGraphSheet().Refresh()
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Sizes and aligns the grid and upper-cases its first column, then shows the body panels. The
    ''' first column takes 30 percent of the grid width; the Double result is rounded to an Integer,
    ''' so a width of 250 gives 75 and 255 gives 76 (76.5 rounded to even).
    ''' </summary>
    Private Sub FormatGridView()

        Me.GetHeaderPanel().Visible = False
        Me.GetDataGridView1().Columns(0).Width = Me.GetDataGridView1().Width * 30 / 100
        For _rowIndex = 1 To Me.GetDataGridView1().ColumnCount - 1
            Me.GetDataGridView1().Columns(_rowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next _rowIndex

        ' Every first-column cell is replaced by the upper-case form of its text, so the stored
        ' value becomes a String.
        For _rowIndex = 0 To Me.GetDataGridView1().Rows.Count - 1
            Me.GetDataGridView1().Rows(_rowIndex).Cells(0).Value = Me.GetDataGridView1().Rows(_rowIndex).Cells(0).Value.ToString.ToUpper
        Next

        Me.GetDataGridView1().Refresh()
        GetBodyPanel().Visible = True
        GetBodyPanel().Refresh()
        GetPanel1().Visible = True
        GetPanel1().Refresh()
        GetPanel2().Visible = True
        GetPanel2().Refresh()

    End Sub
#End Region

#Region "COMMAND BUTTON"

    ''' <summary>
    ''' Shows the header, logo, version and icon controls, hides Panel3 and makes the form visible.
    ''' Each Refresh repaints at once while the wait cursor is shown.
    ''' </summary>
    Private Sub ShowResultControls()
        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Me.GetMainPanel().Refresh()

        Me.GetTitleLabel().ForeColor = Color.White
        Me.GetTitleLabel().Refresh()
        Me.GetPanel3().Visible = False

        ' The header panel is shown only when Labels(12) differs from this text; otherwise its
        ' visibility is left unchanged.
        If AppUtilities.Labels(12) <> EnvironmentProbe.GetText(-353940119) Then
            Me.GetHeaderPanel().Visible = True
            Me.GetHeaderPanel().Refresh()
        End If

        Me.GetLogoPicture().Visible = True
        Me.GetVersionLabel().Visible = True
        Me.GetIconPicture().Visible = True
        Me.GetLogoPicture().Refresh()
        Me.GetVersionLabel().Refresh()
        Me.GetIconPicture().Refresh()

        Me.Visible = True
    End Sub

#End Region


End Class
