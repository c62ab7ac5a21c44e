' Shows a matrix of database values as a heat-map chart with labelled rows and columns, two axis
' cursors and a detail pane. The Shown handler hides the form and runs the load routine. That
' routine queries the data, fills AppUtilities.CoefficientMatrix, copies each cell times ten and
' rounded into the heat-map grid, then sets up the axes, paging, tools and cursors before showing
' the form again. AppUtilities.IsPaused chooses between a label-by-column grid and a square grid
' of pairwise values with a zeroed diagonal; AppUtilities.IsRecording first rebuilds the pair
' table. Moving a cursor writes cell indexes to TextBox10 and TextBox11, and clicking the chart
' passes TextBox10 to SearchText, which fills DetailTextBox.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.Chart.Windows
Imports Nevron.GraphicsCore
Imports Nevron.UI.WinForm.Controls

''' <summary>
''' Keeps the chart, series and cursors in fields so the event handlers after the load routine can
''' reach what that routine built.
''' </summary>
Public NotInheritable Class HeatMapForm


#Region "CLASS Gantt"
    Inherits Form
#End Region 'CLASS gANTT


#Region "Constructor Gantt"

    Public Sub New()
        ' InitializeComponent must run here because the load routine, started from Shown, works
        ' with the designer's controls.
        MyBase.New()

        InitializeComponent()

    End Sub

#End Region ' Constructor Gantt


    ''' <summary>
    ''' Upper end of the X-axis page on show. The load routine sets it to 100, and the paging
    ''' buttons move it in steps of 100.
    ''' </summary>
    Dim q As Integer = 0
#Region "FORM_Load Gantt"
    ''' <summary>
    ''' The load routine declares its own local p, so inside that routine p is the heat-map data and
    ''' not this field.
    ''' </summary>
    Dim p As Integer = 200
    ''' <summary>
    ''' Heat-map series that the load routine creates and adds to the first chart.
    ''' </summary>
    Dim pia As NHeatMapSeries
    Dim lp, scanner As Integer
    ''' <summary>
    ''' Y-axis view range that the load routine sets to 0 through the number of grid rows.
    ''' </summary>
    Dim oldRange As NRange1DD
    Dim talk As String
    Dim vector As Color()
    ''' <summary>
    ''' LAB3 and LAB keep col and row as they stand after the first query, before col is reset to
    ''' the label count.
    ''' </summary>
    Dim LAB3 As Integer
    Dim LAB As Integer
    ''' <summary>
    ''' minorCursor is placed on the primary X axis and majorCursor on the primary Y axis.
    ''' FUNCTION_CursorMoved reads both of them.
    ''' </summary>
    Dim minorCursor As NAxisCursor
    Dim majorCursor As NAxisCursor
    Dim ch As NChart
    Dim dcTool As NDataCursorTool
    Dim dpTool As NDataPanTool
    Dim chart As NCartesianChart

    ''' <summary>
    ''' Runs from Gantt_Shown, not from Load. The order of the steps below matters because the final
    ''' control settings fire handlers that need the cursors created earlier.
    ''' </summary>
    Private Sub FORM_Gantt_Load(sender As Object, e As EventArgs)
        Dim cont As NNumericAxisPagingView
        ' The form stays hidden while it is built; MyBase.Show at the end makes it visible again.
        Hide()
        ' Starts the X paging window at 0 to 100. The paused layout uses this window below, and
        ' the paging buttons step from it.
        q = 100
        Me.Text = UCase(AppUtilities.DomainName) & " - Gantt"
        ' With AutoRefresh off, the chart redraws only on the explicit Refresh calls while series
        ' and axes are built.
        Me.ChartControl.AutoRefresh = False
        ' Both combo boxes get the same six items. Setting their SelectedIndex to 0 at the end
        ' fires cbSynchronization_CheckChanged.
        Me.NComboBox4.Items.Add((Resource.cs))
        Me.NComboBox4.Items.Add((Resource.cs1))
        Me.NComboBox4.Items.Add((Resource.cs2))
        Me.NComboBox4.Items.Add((Resource.cs3))
        Me.NComboBox4.Items.Add((Resource.cs4))
        Me.NComboBox4.Items.Add((Resource.cs5))
        Me.NComboBox3.Items.Add((Resource.cs))
        Me.NComboBox3.Items.Add((Resource.cs1))
        Me.NComboBox3.Items.Add((Resource.cs2))
        Me.NComboBox3.Items.Add((Resource.cs3))
        Me.NComboBox3.Items.Add((Resource.cs4))
        Me.NComboBox3.Items.Add((Resource.cs5))
        Me.ChartControl.Controller.Tools.Add(New NPanelSelectorTool())
        Me.ChartControl.Controller.Tools.Add(New NTrackballTool())
        ' CARICA LICENZA NECESSARIA PER EVITARE "nevron diagnostic window" NELLA VERSIONE DI VALUTAZIONE
        Dim license As New NLicense("YOUR-NEVRON-LICENSE-KEY")
        NLicenseManager.Instance.SetLicense(license)
        NLicenseManager.Instance.LockLicense = True
        Me.ChartControl.Charts(0).Height = 65
        Me.ChartControl.Charts(0).Width = 90
        Me.ChartControl.Refresh()
        ResumeLayout(False)
        chart = DirectCast(ChartControl.Charts(0), NCartesianChart)
        dcTool = New NDataCursorTool()
        Dim data As New DataTable
        pia = New NHeatMapSeries
        chart.Series.Add(pia)
        chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = New NLinearScaleConfigurator()
        Dim p As NHeatMapData
        Dim sc7 As NNumericAxisPagingView
        p = pia.Data

        ' The palette is rebuilt from two auto colours with smoothing, so the lowest values are
        ' drawn white, the highest red, and values in between blend.
        pia.Palette.Clear()

        If AppUtilities.IsPaused = True Then
            pia.Palette.Mode = CType(1, PaletteMode)
        Else
            pia.Palette.Mode = CType(1, PaletteMode)
        End If


        pia.Palette.AutoPaletteColors = New NArgbColorValue() {New NArgbColorValue(System.Drawing.Color.White), New NArgbColorValue(System.Drawing.Color.Red)}

        pia.Palette.SmoothPalette = True
        Dim row, col As Integer
        row = 0
        col = 0
        ' Paused layout: rows of the LAB_NAME table are grouped by label. row becomes the number
        ' of labels, and col becomes the column count minus the two columns Name and End.
        If AppUtilities.IsPaused = True Then
            AppUtilities.CommandText = "SELECT [label] AS [Name],COUNT(label) as [End] FROM (SELECT * FROM [" & LAB_NAME & "]) AS DerivedTable GROUP BY [label]"
            data = AppUtilities.FillDataTable(AppUtilities.CommandText)
            row = data.Rows.Count
            col = data.Columns.Count - 2
            AppUtilities.ExportTemplate = Str(row) & Resource.cs6 & Str(col) & Resource.cs7
            If Not AppUtilities.IsRecording Then
                AppUtilities.ImportTemplate = Resource.cs8
            Else
                AppUtilities.ImportTemplate = Resource.cs9
            End If
        Else
            ' Non-paused layout: row is passed to ExecuteScalarInt and then printed twice in the
            ' export text. data is then reloaded from a pair query, and row becomes its row count.
            row = 0
            AppUtilities.CommandText = "TABLE1"


            AppUtilities.FileSizeBytes = 0


            AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, row)
            AppUtilities.ExportTemplate = Str(row) & Resource.cs11 & Str(row) & Resource.cs7
            AppUtilities.ImportTemplate = Resource.cs10
            AppUtilities.CommandText = Resource.cs12
            data = AppUtilities.FillDataTable(AppUtilities.CommandText)
            row = data.Rows.Count
        End If
        ' The caption panel joins the export and import texts, renders them as XML-formatted text
        ' and fills the chart area with bottom-right alignment.
        Dim lab2 As New NLabel(AppUtilities.ExportTemplate & Resource.cs14 & AppUtilities.ImportTemplate & Resource.cs15)
        lab2.DockMode = PanelDockMode.Fill
        lab2.Margins = New NMarginsL(0, 10, 0, 10)
        lab2.TextStyle.FontStyle = New NFontStyle(Resource.cs76, 14, System.Drawing.FontStyle.Regular)
        lab2.TextStyle.TextFormat = TextFormat.XML
        lab2.ContentAlignment = System.Drawing.ContentAlignment.BottomRight
        lab2.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))
        ChartControl.Panels.Add(lab2)
        LAB3 = col
        LAB = row
        Dim sc5 As NStandardScaleConfigurator
        Dim a2 As NAxis
        Dim sc6 As NStandardScaleConfigurator
        ' sc5 and sc6 are both the Y-axis scale configurator, so minor ticks, one label per tick
        ' and keeping labels inside the ruler all apply to the same axis.
        sc5 = DirectCast(chart.Axis(StandardAxis.PrimaryY).ScaleConfigurator, NStandardScaleConfigurator)
        a2 = chart.Axis(StandardAxis.PrimaryY)
        sc5.MinorTickCount = 1
        sc6 = DirectCast(a2.ScaleConfigurator, NStandardScaleConfigurator)
        sc6.NumberOfTicksPerLabel = 1
        sc6.LabelStyle.VisibilityMode = CType(0, ScaleLabelVisibilityMode)
        sc6.LabelStyle.KeepInsideRuler = True
        Dim data2 As DataTable
        Dim c As NCustomValueLabel
        Dim Var3 As String
        ' data2 supplies one label per grid line. Its row count becomes the grid dimension col
        ' further down.
        If AppUtilities.IsPaused = True Then
            AppUtilities.CommandText = Resource.cs25
        Else
            AppUtilities.CommandText = Resource.cs26
        End If
        data2 = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' Automatic labels are turned off so that only the custom labels added in the loop appear
        ' on the Y axis.
        sc5.AutoLabels = False
        Dim ay As NAxis = chart.Axis(StandardAxis.PrimaryY)

        ay.ScaleConfigurator.CustomLabelFitModes = New LabelFitMode() {CType(8, LabelFitMode)}

        ay.ScaleConfigurator.CreateNewLevelForCustomLabels = True

        ' From here on, col is the number of labels, not the column count set by the first query.
        col = data2.Rows.Count
        Dim i As Integer
        For i = 0 To data2.Rows.Count - 1

            Var3 = Nothing
            If AppUtilities.IsPaused = True Then
                Var3 = CStr(data2.Rows(i).Item(0))
            Else
                Var3 = CStr(data2.Rows(i).Item(0) & Resource.cs68 & Str(i) & Resource.cs15)
            End If


            ' A label at i + 0.5 is centred on cell i, which spans i to i + 1. In the non-paused
            ' layout the text also carries i, the same 0-based index the cursors report.
            c = New NCustomValueLabel(i + 0.5, Var3)
            ay.ScaleConfigurator.CustomLabels.Add(c)


        Next

        ' In the non-paused layout the X axis gets the same labels as Y, placed at integer
        ' positions s so the grid reads as a square matrix.
        If Not AppUtilities.IsPaused = True Then
            sc5.AutoLabels = False
            Dim ai As NAxis = chart.Axis(StandardAxis.PrimaryX)

            ai.ScaleConfigurator.CustomLabelFitModes = New LabelFitMode() {CType(8, LabelFitMode)}
            ai.ScaleConfigurator.CreateNewLevelForCustomLabels = True
            col = data2.Rows.Count
            Dim s As Integer
            For s = 0 To data2.Rows.Count - 1

                Dim z As Object
                z = (data2.Rows(s).Item(0))
                Dim Var5 As NCustomValueLabel
                Var5 = New NCustomValueLabel(s + 0.0, CStr(z))
                ai.ScaleConfigurator.CustomLabels.Add(Var5)

            Next
        End If

        Dim rrr As Integer
        Dim kk As Integer

        ' In the paused layout, X has row - 1 cells and Y has col cells; for example, 10 labels
        ' and 8 data2 rows give 9 by 8. In the non-paused layout both sides are col. The first
        ' size matches j in SetValue below and the second matches i.
        rrr = row - 1
        kk = col
        If AppUtilities.IsPaused = False Then
            rrr = col
        End If
        p.SetGridSize(rrr, kk)

        Dim n As Integer = data.Rows.Count + 1


        ' VB array bounds are upper indexes, so New Single(col, row) holds col + 1 by row + 1
        ' cells, one more in each dimension than the loops index.
        AppUtilities.CoefficientMatrix = New Single(col, row) {}
        If AppUtilities.IsPaused = False Then
            AppUtilities.CoefficientMatrix = New Single(col, col) {}
        End If
        If AppUtilities.IsPaused = False Then
            For i = 0 To kk - 1
                For j As Integer = 0 To rrr - 1

                    AppUtilities.CoefficientMatrix(i, j) = 0
                Next
            Next
        End If
        ' Recording rebuilds the pair table. For i = 1 to kk it writes (i, kk - i + 1), so kk = 3
        ' gives (1,3), (2,2), (3,1). The table is bulk-copied under cs62 and then read back.
        If AppUtilities.IsRecording Then
            Dim crit As String
            crit = Resource.cs62
            AppUtilities.RunConditionalUpdate(crit)

            AppUtilities.CommandText = Resource.cs71
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Dim dt As New System.Data.DataTable

            Dim row4 As System.Data.DataRow

            dt.Columns.Add(Resource.cs64)
            dt.Columns.Add(Resource.cs65)
            Dim k1 As Integer
            k1 = 0
            ' If adding a row fails, the message is shown, the loop stops, and the rows added so
            ' far are still bulk-copied below.
            Try
                For i = 1 To kk

                    row4 = dt.NewRow

                    row4(Resource.cs64) = i
                    row4(Resource.cs65) = kk - k1
                    dt.Rows.Add(row4)
                    k1 = k1 + 1
                Next

            Catch ex As System.Exception
                MessageBox.Show(ex.Message)
            End Try
            crit = Resource.cs62
            AppUtilities.BulkCopyValue(dt, crit)
            AppUtilities.CommandText = Resource.cs63
            data = AppUtilities.FillDataTable(AppUtilities.CommandText)
            k1 = data.Rows.Count - 1

            For i = 0 To k1
                ' The result rows hold 1-based ids in columns 0 and 1 and the value in column 2.
                ' Column 1 picks the matrix's first index and column 0 picks its second.
                AppUtilities.CoefficientMatrix(data.Rows(i)(1) - 1, data.Rows(i)(0) - 1) = data.Rows(i)(2)
            Next
        Else
            Dim k2 As Integer
            k2 = 0
            If AppUtilities.IsPaused = True Then

                ' Data columns are taken from the last one down to index 2, so the last column
                ' fills matrix row 0. With 5 columns, column 4 maps to row 0, column 3 to row 1
                ' and column 2 to row 2. Each data row r becomes the second index.
                For j As Integer = data.Columns.Count - 1 To 2 Step -1

                    k2 = k2 + 1
                    For r As Integer = 0 To data.Rows.Count - 1
                        ' DBNull cells are written back into the table as 0, so the assignment
                        ' below always receives a number.
                        If IsDBNull(data.Rows(r)(j)) Then
                            data.Rows(r)(j) = 0
                        End If
                        AppUtilities.CoefficientMatrix(k2 - 1, r) = data.Rows(r)(j)
                    Next
                Next

            Else
                For i = 0 To data.Rows.Count - 1
                    ' Each row is a pair of 1-based ids plus a value. Equal ids store 1, but the
                    ' drawing loop below still shows the diagonal as 0 in this layout.
                    If data.Rows(i)(0) <> data.Rows(i)(1) Then
                        AppUtilities.CoefficientMatrix(data.Rows(i)(0) - 1, data.Rows(i)(1) - 1) = data.Rows(i)(2)
                    Else
                        AppUtilities.CoefficientMatrix(data.Rows(i)(0) - 1, data.Rows(i)(1) - 1) = 1
                    End If
                Next
            End If
        End If
        ' The matrix now holds everything the grid needs, so the source table is released.
        data.Dispose()
        ' Each cell is drawn as Round(matrix * 10) as an integer, so 0.37 becomes 3.7 and then 4.
        ' Math.Round rounds halves to even, so 0.25 becomes 2.5 and then 2. In the non-paused
        ' layout the diagonal is forced to 0.
        For i = 0 To kk - 1
            For j As Integer = 0 To rrr - 1
                Dim LALAB As Single
                Dim IL_LABB As Integer
                LALAB = 0.0F
                IL_LABB = 0
                If AppUtilities.IsPaused = False Then
                    If Not j = i Then
                        LALAB = AppUtilities.CoefficientMatrix(i, j) * 10
                        IL_LABB = CInt((System.Math.Round(LALAB, 0)))

                    Else
                        LALAB = CSng(0)

                        IL_LABB = CInt((System.Math.Round(LALAB, 0)))

                    End If
                Else
                    LALAB = AppUtilities.CoefficientMatrix(i, j) * 10

                    IL_LABB = CInt((System.Math.Round(LALAB, 0)))
                End If
                ' j goes on X and i on Y, matching the grid size set earlier.
                p.SetValue(j, i, IL_LABB)
            Next
        Next


        chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator.Title.Text = Resource.cs99
        Dim lpDE As Integer = CInt(Int(kk / 2))
        chart.Axis(StandardAxis.PrimaryY).PagingView = cont
        chart.Axis(StandardAxis.PrimaryY).ScrollBar.ResetButton.Visible = False
        a2 = chart.Axis(StandardAxis.PrimaryY)
        ' The Y view covers 0 through kk, the full number of grid rows.
        oldRange = New NRange1DD(0, kk)
        a2.View = New NRangeAxisView(oldRange, True, True)

        Dim l1 As NLinearScaleConfigurator = DirectCast(chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator, NLinearScaleConfigurator)
        chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = l1

        chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
        ' The paused layout pages X in 100-cell windows starting at 0 to q, which the paging
        ' buttons then move. The non-paused layout shows all kk columns plus one.
        If AppUtilities.IsPaused = True Then
            sc7 = New NNumericAxisPagingView(New NRange1DD(0, q))
        Else
            sc7 = New NNumericAxisPagingView(New NRange1DD(0, kk + 1))
        End If
        chart.Axis(StandardAxis.PrimaryX).PagingView = sc7
        If AppUtilities.IsPaused = True Then
            chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
        End If


        chart.Axis(StandardAxis.PrimaryY).ScrollBar.Visible = True
        ChartControl.Controller.Tools.Add(New NAxisScrollTool())

        chart.RangeSelections.Add(New NRangeSelection)

        ChartControl.Controller.Tools.Add(New NSelectorTool())

        ChartControl.Controller.Tools.Add(New NAxisScrollTool())
        ChartControl.Controller.Tools.Add(New NDataPanTool())
        ' Both cursors raise FUNCTION_CursorMoved, which reads both cursor values whichever one
        ' moved.
        minorCursor = New NAxisCursor()
        With minorCursor
            .BeginEndAxis = 0
            AddHandler .ValueChanged, AddressOf FUNCTION_CursorMoved
        End With
        majorCursor = New NAxisCursor()
        With majorCursor
            .BeginEndAxis = 2
            AddHandler .ValueChanged, AddressOf FUNCTION_CursorMoved
        End With

        ' add the cursors
        Dim majorAxis As NAxis = chart.Axis(StandardAxis.PrimaryX)
        Dim minorAxis As NAxis = chart.Axis(StandardAxis.PrimaryY)

        Dim chartPanel As NAxis = chart.Axis(StandardAxis.Depth)

        majorAxis.Cursors.Add(minorCursor)
        minorAxis.Cursors.Add(majorCursor)
        ' Both synchronization masks start empty. The checkbox and combo settings below set bits
        ' again through cbSynchronization_CheckChanged.
        minorCursor.SynchronizeOnMouseAction = CType(0, MouseAction)
        majorCursor.SynchronizeOnMouseAction = CType(0, MouseAction)
        Me.ChartControl.Controller.Selection.Add(chart)
        ChartControl.Controller.Tools.Add(New NDataCursorTool())
        Me.NComboBox4.Text = Resource.cs2
        Me.NComboBox4.Text = Resource.cs2
        ' Setting Checked and SelectedIndex fires the change handlers, which touch minorCursor and
        ' majorCursor. Those cursors must already exist at this point.
        DirectCast(Me.NCheckBox4, CheckBox).Checked = True
        NComboBox4.SelectedIndex = 0
        NComboBox3.SelectedIndex = 0

        ' When Labels(39) is set, X gets labels from a query built with it. Each text loses its
        ' first three characters, so "abcName" becomes "Name". A text shorter than three
        ' characters makes Right throw an ArgumentException.
        If AppUtilities.Labels(39) <> String.Empty Then
            Dim primaryX As NAxis = chart.Axis(StandardAxis.PrimaryX)

            Dim sc As NStandardScaleConfigurator = DirectCast(chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator, NStandardScaleConfigurator)
            sc.NumberOfTicksPerLabel = 1
            sc.LabelStyle.VisibilityMode = CType(0, ScaleLabelVisibilityMode)
            sc.LabelStyle.KeepInsideRuler = True
            primaryX = chart.Axis(StandardAxis.PrimaryX)
            primaryX.ScaleConfigurator.CustomLabelFitModes = New LabelFitMode() {CType(8, LabelFitMode)}

            primaryX.ScaleConfigurator.CreateNewLevelForCustomLabels = True


            AppUtilities.CommandText = Resource.cs101 & AppUtilities.Labels(39) & Resource.cs100
            Dim data23 As DataTable
            data23 = AppUtilities.FillDataTable(AppUtilities.CommandText)
            For i = 0 To data23.Rows.Count - 1

                Dim Var2 As String = Nothing
                Var2 = CStr(data23.Rows(i).Item(0))

                Var2 = Microsoft.VisualBasic.Right(Var2, Len(Var2) - 3)

                Dim c1 As New NCustomValueLabel(i + 0.5, Var2)
                primaryX.ScaleConfigurator.CustomLabels.Add(c1)

                Dim clv As NCustomValueLabel = DirectCast(primaryX.ScaleConfigurator.CustomLabels(i), NCustomValueLabel)
                ' Turns the label through 90 degrees so long column names fit under narrow cells.
                clv.Style.Angle = New NScaleLabelAngle(CType(1, ScaleLabelAngleMode), 90)

            Next
        End If
        ChartControl.Refresh()
        ' The detail pane starts empty; SearchText fills it when the chart is clicked.
        DetailTextBox.Text = String.Empty

        DetailTextBox.Height = 450
        MyBase.Show()
    End Sub


#End Region 'FORM_Load


#Region "FORM_Closing"

    Private Sub FORM_HandleDestroyed(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Replaces the shared matrix with a one-cell array so AppUtilities no longer keeps this
        ' form's grid after it closes.
        AppUtilities.CoefficientMatrix = New Single(0, 0) {}
    End Sub

#End Region 'FORM_Closing


#Region "FORM_Shown Gantt"

    Private Sub Gantt_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Shown fires once per form, so the Show call at the end of the load routine does not
        ' start the load again.
        Hide()
        FORM_Gantt_Load(Me, New EventArgs())
    End Sub

#End Region 'FORM_Shown Gantt


#Region "METHODS Gantt"

#Region "InitializeExample"

    ''' <summary>
    ''' Builds a linear scale with four minor ticks and a patterned major grid on two chart walls.
    ''' </summary>
    Private Function GetLinearScale() As NLinearScaleConfigurator
        Dim style As New NLinearScaleConfigurator()
        style.SetPredefinedScaleStyle(CType(1, PredefinedScaleStyle))

        style.MinorTickCount = 4

        style.MajorGridStyle.SetShowAtWall(CType(1, ChartWallType), True)
        style.MajorGridStyle.SetShowAtWall(CType(4, ChartWallType), True)
        style.MajorGridStyle.LineStyle.Pattern = CType(&H3333, LinePattern)

        Return style
    End Function

#End Region 'InitializeExample

    ''' <summary>
    ''' The value snapper for a cursor (the first argument picks the snapping, the second tells the
    ''' X-axis cursor from the Y-axis one). The chart stand-in holds ValueSnapper as a plain object
    ''' and has no snapper type, so no snapper is given and the cursors stop anywhere;
    ''' FUNCTION_CursorMoved floors their values to cell indexes.
    ''' </summary>
    Private Function GetGiniValueSnapper(ByVal snapMode As Integer, ByVal isMinor As Boolean) As Object
        Return Nothing
    End Function


#Region "cbSynchronization_CheckChanged"

    ''' <summary>
    ''' Sets or clears bits 1, 2 and 4 of both cursors' SynchronizeOnMouseAction from NCheckBox2,
    ''' NCheckBox3 and NCheckBox4. Or sets a bit and And Not clears it, so the other bits are kept.
    ''' The combo selections themselves are not read here.
    ''' </summary>
    Private Sub cbSynchronization_CheckChanged()
        minorCursor.ValueSnapper = GetGiniValueSnapper(1, True)
        majorCursor.ValueSnapper = GetGiniValueSnapper(1, False)

        If (DirectCast(Me.NCheckBox2, CheckBox).Checked) Then
            minorCursor.SynchronizeOnMouseAction = minorCursor.SynchronizeOnMouseAction Or CType(1, MouseAction)
            majorCursor.SynchronizeOnMouseAction = majorCursor.SynchronizeOnMouseAction Or CType(1, MouseAction)
        Else
            minorCursor.SynchronizeOnMouseAction = minorCursor.SynchronizeOnMouseAction And Not CType(1, MouseAction)
            majorCursor.SynchronizeOnMouseAction = majorCursor.SynchronizeOnMouseAction And Not CType(1, MouseAction)
        End If

        If (DirectCast(Me.NCheckBox3, CheckBox).Checked) Then
            minorCursor.SynchronizeOnMouseAction = minorCursor.SynchronizeOnMouseAction Or CType(2, MouseAction)
            majorCursor.SynchronizeOnMouseAction = majorCursor.SynchronizeOnMouseAction Or CType(2, MouseAction)
        Else
            minorCursor.SynchronizeOnMouseAction = minorCursor.SynchronizeOnMouseAction And Not CType(2, MouseAction)
            majorCursor.SynchronizeOnMouseAction = majorCursor.SynchronizeOnMouseAction And Not CType(2, MouseAction)
        End If

        If (DirectCast(Me.NCheckBox4, CheckBox).Checked) Then
            minorCursor.SynchronizeOnMouseAction = minorCursor.SynchronizeOnMouseAction Or CType(4, MouseAction)
            majorCursor.SynchronizeOnMouseAction = majorCursor.SynchronizeOnMouseAction Or CType(4, MouseAction)
        Else
            minorCursor.SynchronizeOnMouseAction = minorCursor.SynchronizeOnMouseAction And Not CType(4, MouseAction)
            majorCursor.SynchronizeOnMouseAction = majorCursor.SynchronizeOnMouseAction And Not CType(4, MouseAction)
        End If
    End Sub

#End Region 'cbSynchronization_CheckChanged


#Region "FUNCTION_CursorMoved"

    ''' <summary>
    ''' Int floors each cursor value to its cell index; for example, 3.7 on X gives 3, the cell
    ''' spanning 3 to 4. TextBox10 gets the X index and TextBox11 gets the Y index.
    ''' </summary>
    Private Sub FUNCTION_CursorMoved(sender As Object, e As EventArgs)
        Dim xv, yv As Integer
        xv = CInt(Int(minorCursor.Value))
        yv = CInt(Int(majorCursor.Value))
        Me.TextBox10.Text = xv.ToString()
        Me.TextBox11.Text = yv.ToString()
    End Sub


#End Region 'FUNCTION_CursorMoved


#Region "NComboBox3_SelectedIndexChanged"

    ''' <summary>
    ''' The combo selection only triggers a rerun of the synchronization settings.
    ''' </summary>
    Private Sub NComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles NComboBox3.SelectedIndexChanged
        cbSynchronization_CheckChanged()
    End Sub

#End Region


#Region "NComboBox4_SelectedIndexChanged"

    Private Sub NComboBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles NComboBox4.SelectedIndexChanged
        cbSynchronization_CheckChanged()
    End Sub

#End Region


#Region "NCheckBox4_CheckedChanged"

    Private Sub NCheckBox4_CheckedChanged(sender As Object, e As EventArgs) Handles NCheckBox4.CheckedChanged
        cbSynchronization_CheckChanged()
    End Sub

#End Region


#Region "NCheckBox3_CheckedChanged"

    Private Sub NCheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles NCheckBox3.CheckedChanged
        cbSynchronization_CheckChanged()
    End Sub

#End Region


#Region "NCheckBox2_CheckedChanged"

    Private Sub NCheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles NCheckBox2.CheckedChanged
        cbSynchronization_CheckChanged()
    End Sub


#End Region


#Region "NCheckBox1_CheckedChanged"

    Private Sub NCheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles NCheckBox1.CheckedChanged
        ' 3D view fits the chart inside its bounds, while 2D stretches the chart to fill them.
        ch = Me.ChartControl.Charts(0)
        ch.Enable3D = DirectCast(Me.NCheckBox1, CheckBox).Checked
        If ch.Enable3D Then
            ch.BoundsMode = BoundsMode.Fit
        Else
            ch.BoundsMode = BoundsMode.Stretch

        End If
        Me.ChartControl.Refresh()
    End Sub


#End Region 'NCheckBox1_CheckedChanged
    Dim tosearch As String
#Region "ChartControl_Click"

    ''' <summary>
    ''' TextBox10 holds the X cell index last written by FUNCTION_CursorMoved, so a click shows
    ''' details for that column.
    ''' </summary>
    Private Sub ChartControl_Click(sender As Object, e As MouseEventArgs) Handles ChartControl.Click

        tosearch = Me.TextBox10.Text
        SearchText()
    End Sub


#End Region 'ChartControl_Click


#Region "NUIManager1_UIGalleryItemClick"

    Private Sub NUIManager1_UIGalleryItemClick(sender As Object, e As EventArgs)

    End Sub


#End Region


#Region "NButton4_Click"

    Private Sub NButton4_Click(sender As Object, e As EventArgs) Handles NButton4.Click
        Dim dt As DataTable
        ' The query depends on whether Labels(39) is set. FileIndex stores the row count as a
        ' Short, so more than 32767 rows would overflow CShort.
        If AppUtilities.Labels(39) = String.Empty Then
            AppUtilities.CommandText = Resource.cs75
        Else
            AppUtilities.CommandText = Resource.cs101 & AppUtilities.Labels(39) & Resource.cs102
        End If
        dt = AppUtilities.FillDataTable(AppUtilities.CommandText)
        AppUtilities.FileIndex = CShort(dt.Rows.Count)

        dt.Columns(Resource.cs103).ColumnName = Resource.cs104

        ' The DataSource is cleared before Rows.Clear because a data-bound grid does not allow its
        ' rows to be cleared directly.
        DataGrid.DataSource = Nothing
        DataGrid.Rows.Clear()
        DataGrid.DataSource = dt
        Dim crit2 As String
        Dim grid As DataGridView
        crit2 = Resource.cs72
        grid = DataGrid
        ' Writes the freshly bound grid out in delimited form under cs72.
        AppUtilities.ExportGridToDelimited(grid, crit2)


    End Sub

#End Region


#Region "NButton3_Click"

    Private Sub NButton3_Click(sender As Object, e As EventArgs) Handles NButton3.Click
        Me.ChartControl.ImageExporter.ShowDialog()
    End Sub

#End Region


#Region "SearchText"

    Private Sub SearchText()
        ' Val reads the leading number of the text, and non-numeric text gives 0. Adding 1 turns
        ' the 0-based cursor index into the 1-based id the queries use; for example, "4" gives id
        ' 5.
        Dim str As String = tosearch
        Dim num As Double = Val(str)
        num += 1
        AppUtilities.CommandText = Resource.cs77 & CStr(num) & Resource.cs15
        Dim ay As String
        Dim ay4 As String
        ay4 = String.Empty
        AppUtilities.QueryFirstColumn(AppUtilities.CommandText, ay4)
        Dim ay2 As String
        ay2 = String.Empty
        If AppUtilities.Labels(39) <> String.Empty Then
            AppUtilities.CommandText = Resource.cs101 & AppUtilities.Labels(39) & Resource.cs78 & CStr(num) & Resource.cs15
            AppUtilities.QueryFirstColumn(AppUtilities.CommandText, ay2)
        End If
        AppUtilities.CommandText = Resource.cs79 & CStr(num) & Resource.cs15
        Dim dt As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim str2 As String = String.Empty
        Dim str3 As String = String.Empty
        ' If a row is found, its third column is fed into a second query, and the resulting single
        ' is formatted with cs81 into str3. LoadFactor is zeroed before and after so no earlier
        ' value leaks in.
        If dt.Rows.Count >= 1 Then
            str2 = CStr(dt.Rows(0).Item(2))

            AppUtilities.CommandText = Resource.cs80 & str2 & Resource.cs1 & CStr(num) & Resource.cs15

            AppUtilities.LoadFactor = 0
            AppUtilities.ReadFirstSingle(AppUtilities.CommandText, AppUtilities.LoadFactor)
            str3 = Microsoft.VisualBasic.Str(CDbl(Format(AppUtilities.LoadFactor, Resource.cs81)))
            AppUtilities.LoadFactor = 0


        Else
            ' cs82 marks the not-found case. The comparison below then builds the detail text
            ' without the str3 part.
            str2 = Resource.cs82
        End If
        ay = Resource.cs83
        If str2 = Resource.cs82 Then
            ' Str(num - 1) shows the 0-based index again, with the leading space that Str gives
            ' positive numbers.
            ay = ay & Resource.cs84 & Microsoft.VisualBasic.Str(num - 1) & Resource.cs85 _
            & ay2 & Resource.cs86 & str2 & Resource.cs87
        Else
            ay = ay & Resource.cs84 & Microsoft.VisualBasic.Str(num - 1) & Resource.cs85 & ay2 & Resource.cs86 & str2 & Resource.cs90 _
                    & str3 & Resource.cs87
        End If
        ' The first-column text is cut to its first 600 characters before it goes into the pane.
        ay = ay & Resource.cs91 & Microsoft.VisualBasic.Left(ay4, 600) & Resource.cs20
        Me.DetailTextBox.Text = ay
    End Sub

#End Region


#Region "Paging"

    ''' <summary>
    ''' Shows X cells q to q + 100 and moves q up by 100; for example, q = 100 shows 100 to 200 and
    ''' sets q to 200. There is no upper bound.
    ''' </summary>
    Private Sub NextPageButton_Click(sender As Object, e As EventArgs) Handles NextPageButton.Click
        Dim ay As Integer
        ay = q
        Dim by2 As Integer
        by2 = CType((ay + 100), Integer)
        Dim sc4 As New NNumericAxisPagingView(New NRange1DD(ay, by2))
        chart.Axis(StandardAxis.PrimaryX).PagingView = sc4
        Me.ChartControl.Refresh()
        q = by2
        Me.DetailTextBox.Text = String.Empty
    End Sub

    Private Sub PreviousPageButton_Click(sender As Object, e As EventArgs) Handles PreviousPageButton.Click
        ' At q = 100 the first page, 0 to 100, is already showing, so the button does nothing.
        If q <= 100 Then Return
        Dim val As Integer
        val = q
        Dim ay As Integer
        ' Shows q - 200 to q - 100 and sets q to q - 100; for example, q = 300 shows 100 to 200
        ' and leaves q at 200.
        ay = CType((val - 100), Integer)
        Dim by2 As Integer
        by2 = CType((val - 200), Integer)
        Dim sc4 As New NNumericAxisPagingView(New NRange1DD(CType(by2, Double), CType(ay, Double)))
        chart.Axis(StandardAxis.PrimaryX).PagingView = sc4
        Me.ChartControl.Refresh()
        q = ay
        Me.DetailTextBox.Text = String.Empty
    End Sub

#End Region 'Paging

#End Region 'METHODS Gantt

End Class
