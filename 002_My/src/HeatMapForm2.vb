' Builds a square heat map of pairwise values on a Nevron chart, writes summary figures into a
' report box, and offers paging, export and analysis actions on top of it. The Load handler does
' the work in one fixed sequence: it picks palettes by AppUtilities.IsPaused, reads the item count
' and the list of pairs through AppUtilities query helpers, fills the shared
' AppUtilities.CoefficientMatrix, and copies that matrix into the heat-map grid. It then formats
' report text into AppUtilities.Labels and configures axes, paging and, when chiuso is set, a
' legend and per-cell axis labels. The click handlers depend on fields that only Load sets (CC,
' YY, GR, GR1, FULL_palette), so none of them work before the form has loaded. FormClosing clears
' two report labels and shrinks the shared matrix. ComputeClassBreaks stands apart and works only
' through its ByRef arguments.
Imports System.IO
Imports Nevron.Chart
Imports Nevron.Chart.Windows
Imports Nevron.GraphicsCore

''' <summary>
''' The fields below carry state from the Load handler to the event handlers. AppUtilities.IsPaused
''' selects between two layouts throughout: a categorical one and an intensity-ramp one.
''' </summary>
Public NotInheritable Class HeatMapForm2

    ''' <summary>
    ''' The only series added to CC. Its Data grid is sized and filled cell by cell in Load.
    ''' </summary>
    Dim MyHeatMapSeries As NHeatMapSeries
    ''' <summary>
    ''' Side length of the square grid, saved at the end of Load. Button7 uses it to show the full
    ''' range, and the recurrence analysis in AnalyzeIcon uses it to size its own matrix.
    ''' </summary>
    Dim YY As Integer
    Dim NN As Integer
    Dim MM As Integer
    ''' <summary>
    ''' Range from 0 to the grid size, given to both axes as their initial view so the plot starts
    ''' showing every cell.
    ''' </summary>
    Dim Y_lev As NRange1DD

    ''' <summary>
    ''' Report text for the paused layout. RadioButton1 shows it again when checked, and AnalyzeIcon
    ''' rebuilds it with the recurrence figures.
    ''' </summary>
    Dim GR As String
    ''' <summary>
    ''' Report text for the non-paused layout. Load builds it by appending labels 43 to 45 to its
    ''' initial Nothing value.
    ''' </summary>
    Dim GR1 As String
    Dim LLL As NLegend
    ''' <summary>
    ''' Color table indexed by cell value in the categorical modes and by threshold in AddLegend.
    ''' The paused table fills slots 1 to 17. The other table fills 0 to 27, where 0 to 10 form a
    ''' white-to-navy ramp and 11 to 27 repeat the same categorical colors shifted up by 10.
    ''' </summary>
    Dim FULL_palette() As Color
    ''' <summary>
    ''' gz starts as a value read from a query and becomes a per-pair mean. k first accumulates the
    ''' sum of the pair values, and hz becomes gz minus that sum.
    ''' </summary>
    Dim gz As Single
    Dim hz As Single
    Dim k As Single
    ''' <summary>
    ''' First chart of MainChart, cast in Load. Every paging handler writes to its axes, so those
    ''' handlers need Load to have run first.
    ''' </summary>
    Private CC As NCartesianChart
    ''' <summary>
    ''' Chosen in Load from a row count read for Labels(39). When True, the heat map uses
    ''' categorical colors, takes diagonal cells from arraypg, and gets a legend and per-cell axis
    ''' labels.
    ''' </summary>
    Private chiuso As Boolean = False
    ''' <summary>
    ''' Diagonal cell values read in categorical mode, indexed by grid row when the heat map is
    ''' filled.
    ''' </summary>
    Dim arraypg As Integer()

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Runs the whole setup in one pass while the form is hidden and shows the form only at the
    ''' end. The order matters: the palette is chosen before the data, the matrix is sized before it
    ''' is filled, and the data is filled before the axes are set to the grid size.
    ''' </summary>
    Private Sub HeatMapForm2_Load(sender As Object, e As EventArgs) Handles Me.Load

        Me.Hide()

        gz = 0
        hz = 0
        k = 0

        ' The panel selector and trackball are added before the license and chart setup. More
        ' selector, zoom, scroll and pan tools are added further down.
        MainChart.Controller.Tools.Add(New NPanelSelectorTool())
        MainChart.Controller.Tools.Add(New NTrackballTool())

        ' The license is set and then locked before any series is created, so later code cannot
        ' replace it.
        Dim license As New Nevron.NLicense("YOUR-NEVRON-LICENSE-KEY")
        Nevron.NLicenseManager.Instance.SetLicense(license)
        Nevron.NLicenseManager.Instance.LockLicense = True

        ' Both palettes keep the same categorical color order. The legend offsets used below (1
        ' when paused, 11 otherwise) make rank 0 map to Red in either table, rank 1 to
        ' ForestGreen, and so on.
        If AppUtilities.IsPaused Then
            Me.Text = "Spectral Heat Mapping Chart will be enabled if Density Profile is active"
            FULL_palette = New Color(17) {}
            FULL_palette(1) = Color.Red
            FULL_palette(2) = Color.ForestGreen
            FULL_palette(3) = Color.Fuchsia
            FULL_palette(4) = Color.Orange
            FULL_palette(5) = Color.Tan
            FULL_palette(6) = Color.Yellow
            FULL_palette(7) = Color.Purple
            FULL_palette(8) = Color.RosyBrown
            FULL_palette(9) = Color.LawnGreen
            FULL_palette(10) = Color.LightCoral
            FULL_palette(11) = Color.Gainsboro
            FULL_palette(12) = Color.YellowGreen
            FULL_palette(13) = Color.OrangeRed
            FULL_palette(14) = Color.Orchid
            FULL_palette(15) = Color.LightGray
            FULL_palette(16) = Color.White
            FULL_palette(17) = Color.Blue
        Else
            Me.Text = "Spectral Similarity Chart"
            FULL_palette = New Color(28) {}
            FULL_palette(0) = Color.White
            FULL_palette(1) = Color.DodgerBlue
            FULL_palette(2) = Color.DodgerBlue
            FULL_palette(3) = Color.DodgerBlue
            FULL_palette(4) = Color.Blue
            FULL_palette(5) = Color.Blue
            FULL_palette(6) = Color.Blue
            FULL_palette(7) = Color.Navy
            FULL_palette(8) = Color.Navy
            FULL_palette(9) = Color.Navy
            FULL_palette(10) = Color.Navy

            FULL_palette(11) = Color.Red
            FULL_palette(12) = Color.ForestGreen
            FULL_palette(13) = Color.Fuchsia
            FULL_palette(14) = Color.Orange
            FULL_palette(15) = Color.Tan
            FULL_palette(16) = Color.Yellow
            FULL_palette(17) = Color.Purple
            FULL_palette(18) = Color.RosyBrown
            FULL_palette(19) = Color.LawnGreen
            FULL_palette(20) = Color.LightCoral
            FULL_palette(21) = Color.Gainsboro
            FULL_palette(22) = Color.YellowGreen
            FULL_palette(23) = Color.OrangeRed
            FULL_palette(24) = Color.Orchid
            FULL_palette(25) = Color.LightGray
            FULL_palette(26) = Color.White
            FULL_palette(27) = Color.Blue
        End If
        ResumeLayout(False)
        ' Assumes the first chart of MainChart is a Cartesian chart; any other chart type makes
        ' this cast throw.
        CC = CType(MainChart.Charts(0), NCartesianChart)

        CC.RangeSelections.Add(New NRangeSelection())
        MainChart.Controller.Tools.Add(New NSelectorTool())
        MainChart.Controller.Tools.Add(New NDataZoomTool())

        ' A second range selection tied to horizontal axis id 4 and vertical axis id 0. It is
        ' added alongside the default selection added just above.
        Dim range_selection As New NRangeSelection()
        range_selection.HorizontalAxisId = 4
        range_selection.VerticalAxisId = 0
        CC.RangeSelections.Add(range_selection)

        Dim selector_tool As New NSelectorTool()
        selector_tool.Focus = True
        MainChart.Controller.Tools.Add(selector_tool)

        ' This zoom tool starts on the mouse wheel rather than a drag and zooms around the pointer
        ' position.
        Dim datazoom_tool3 As New NDataZoomTool()
        datazoom_tool3.WheelZoomAtMouse = True
        datazoom_tool3.BeginDragMouseCommand = New NMouseCommand(MouseAction.Wheel, MouseButton.None, 0)
        MainChart.Controller.Tools.Add(datazoom_tool3)

        ' The export and import templates chosen here are shown in the chart label built next.
        ' Without Labels(42) the export template falls back to UNKNOWN.
        If Not AppUtilities.IsPaused Then
            If AppUtilities.Labels(42) = String.Empty Then
                AppUtilities.ExportTemplate = "UNKNOWN"
            Else
                AppUtilities.ExportTemplate = "DimIND^" & AppUtilities.Labels(42)
            End If

            AppUtilities.ImportTemplate = "Heatmap2"
            RadioButton1.Enabled = True
            RadioButton1.Text = "Intensity"
            FullModeRadio.Enabled = True
            RadioButton1.Checked = True
        Else
            AppUtilities.ExportTemplate = "Spectra"
            AppUtilities.ImportTemplate = "Heatmap2"
            RadioButton1.Enabled = True
            RadioButton1.Text = "NO Density Profile"
            RadioButton1.Checked = True
        End If

        ' The label fills its panel and aligns to the bottom-right corner. Its text is parsed as
        ' XML-formatted text, so markup in the template strings would be interpreted.
        Dim LBL As New NLabel(AppUtilities.ExportTemplate & " " & AppUtilities.ImportTemplate & "")
        With LBL
            .DockMode = PanelDockMode.Fill
            .Margins = New NMarginsL(0, 10, 0, 10)
            .TextStyle.FontStyle = New NFontStyle("Arial", 14, System.Drawing.FontStyle.Regular)
            .TextStyle.TextFormat = Nevron.GraphicsCore.TextFormat.XML
            .ContentAlignment = System.Drawing.ContentAlignment.BottomRight
            .Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))
        End With
        MainChart.Panels.Add(LBL)

        ' The series must be on CC before its Data is fetched and sized further down.
        MyHeatMapSeries = New NHeatMapSeries()
        CC.Series.Add(MyHeatMapSeries)

        CC.Axis(StandardAxis.PrimaryX).ScaleConfigurator = New NLinearScaleConfigurator()

        ' set the data of the heat map
        Dim data As NHeatMapData = MyHeatMapSeries.Data

        ' set the palette used for coloring the cells according to their values
        MyHeatMapSeries.Palette.Clear()
        ' In paused mode Labels(41) is cleared, so the categorical check below runs whenever
        ' Labels(39) is not empty.
        If AppUtilities.IsPaused Then AppUtilities.Labels(41) = String.Empty
        ' chiuso is set only here. If the condition is false it keeps its initial False. The count
        ' read for the Labels(39) pattern decides the mode: for example, 12 gives categorical mode
        ' and 40 gives the ramp.
        If AppUtilities.Labels(41) = String.Empty And AppUtilities.Labels(39) <> String.Empty Then
            AppUtilities.CommandText = "INDEPENDENT^" & AppUtilities.Labels(39) & " like '%C%'"
            AppUtilities.FileSizeBytes = 0
            AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            If AppUtilities.FileSizeBytes <= 15 Then
                chiuso = True
            Else
                chiuso = False
            End If
        End If

        ' Ramp mode. Cell values are matrix values times ten, rounded, so the custom palette only
        ' needs keys 0 to 10: 0 is white, 1–3 DodgerBlue, 4–6 Blue, 7–10 Navy. Paused mode instead
        ' lets the palette stretch between the smallest and largest cell values.
        If Not chiuso Then

            If Not AppUtilities.IsPaused Then
                MyHeatMapSeries.Palette.Mode = PaletteMode.Custom

                MyHeatMapSeries.Palette.Clear()

                MyHeatMapSeries.Palette.Add(0, Color.White)
                MyHeatMapSeries.Palette.Add(1, Color.DodgerBlue)
                MyHeatMapSeries.Palette.Add(2, Color.DodgerBlue)
                MyHeatMapSeries.Palette.Add(3, Color.DodgerBlue)

                MyHeatMapSeries.Palette.Add(4, Color.Blue)
                MyHeatMapSeries.Palette.Add(5, Color.Blue)
                MyHeatMapSeries.Palette.Add(6, Color.Blue)

                MyHeatMapSeries.Palette.Add(7, Color.Navy)
                MyHeatMapSeries.Palette.Add(8, Color.Navy)
                MyHeatMapSeries.Palette.Add(9, Color.Navy)
                MyHeatMapSeries.Palette.Add(10, Color.Navy)

                ' Smoothing is turned on after the keys are added, so the ramp is applied to the
                ' full set of entries.
                MyHeatMapSeries.Palette.SmoothPalette = True
            Else
                ' In paused mode the cells hold 0, 99 and the diagonal value 10. Coloring
                ' therefore comes from the automatic minimum–maximum palette instead of fixed
                ' keys.
                MyHeatMapSeries.Palette.Mode = PaletteMode.AutoMinMaxColor
                ' clear the palette
                MyHeatMapSeries.Palette.Clear()

                ' smooth palette
                MyHeatMapSeries.Palette.SmoothPalette = True

                ' sets the color used to fill cells with positive values
                MyHeatMapSeries.Palette.PositiveColor = Color.FromArgb(125, Color.White)

                ' sets the color used to fill cells with values close to zero
                MyHeatMapSeries.Palette.ZeroColor = Color.FromArgb(255, Color.Blue)
            End If

        Else
            ' Categorical mode. The palette keys equal the integer cell values written later.
            ' Paused cells use 16 and 17 off the diagonal and rank offsets from 1 on the diagonal.
            ' Non-paused cells use 0 to 10 off the diagonal and rank offsets from 11 on it.
            MyHeatMapSeries.Palette.Mode = PaletteMode.Custom

            MyHeatMapSeries.Palette.Clear()
            If AppUtilities.IsPaused Then
                For paletteIndex As Integer = 1 To 15
                    MyHeatMapSeries.Palette.Add(paletteIndex, FULL_palette(paletteIndex))
                Next paletteIndex
                MyHeatMapSeries.Palette.Add(16, FULL_palette(16))
                MyHeatMapSeries.Palette.Add(17, FULL_palette(17))
            Else
                For paletteIndex As Integer = 0 To 27
                    MyHeatMapSeries.Palette.Add(paletteIndex, FULL_palette(paletteIndex))
                Next paletteIndex
            End If

        End If

        ' Side length of the grid and matrix. It stays 0 in paused mode until the paused branch
        ' further down passes it to another scalar query.
        Dim recordCount As Integer = 0

        If Not AppUtilities.IsPaused Then
            ' Without Labels(41), the size comes from a scalar read on density_profile. Otherwise
            ' a sequence of statements built from Labels(41) and Labels(42) runs first, then the
            ' scalar read.
            If AppUtilities.Labels(41) = String.Empty Then
                AppUtilities.CommandText = "select Sito_INT from density_profile where Sito_INT is not null"
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, recordCount)
            Else
                AppUtilities.RunConditionalUpdate("")
                If AppUtilities.Labels(41) = "" Then
                    AppUtilities.CommandText = "" & AppUtilities.Labels(42) & ""
                Else
                    AppUtilities.CommandText = "" & AppUtilities.Labels(41) & "" & AppUtilities.Labels(42) & " like '%C%'"
                End If
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = ""
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, recordCount)
                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
        Else
            recordCount = 0
        End If

        ' linkCount comes from the first count query and feeds the density figure. cellCount is
        ' set later to the number of pair rows.
        Dim linkCount As Integer = 0
        Dim cellCount As Integer = 0
        ' Each pair row holds two cell indexes in columns 0 and 1 and a value in column 2. The
        ' indexes are 1-based in the non-paused layout and used as-is when paused.
        Dim pairs As New DataTable

        If Not AppUtilities.IsPaused Then
            ' Both branches make the same sequence of calls: a link count into linkCount, a first
            ' double into gz, a second double into hz when Labels(41) is set, and finally the pair
            ' query text used just after the If.
            If Not AppUtilities.IsEnabledByDefault Then
                AppUtilities.FileSizeBytes = 0
                AppUtilities.CommandText = ""
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                linkCount = CInt(AppUtilities.FileSizeBytes)
                AppUtilities.CommandText = ""
                gz = 0
                AppUtilities.ReadFirstDoubleFromQuery(AppUtilities.CommandText, gz)
                If AppUtilities.Labels(41) <> String.Empty Then
                    AppUtilities.CommandText = ""
                    hz = 0
                    AppUtilities.ReadFirstDoubleFromQuery(AppUtilities.CommandText, hz)
                End If
                If AppUtilities.Labels(41) = String.Empty Then
                    AppUtilities.CommandText = ""
                Else
                    AppUtilities.CommandText = ""
                End If
            Else
                AppUtilities.FileSizeBytes = 0
                AppUtilities.CommandText = ""
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                linkCount = CInt(AppUtilities.FileSizeBytes)
                AppUtilities.CommandText = ""
                gz = 0
                AppUtilities.ReadFirstDoubleFromQuery(AppUtilities.CommandText, gz)
                If AppUtilities.Labels(41) <> String.Empty Then
                    AppUtilities.CommandText = ""
                    hz = 0
                    AppUtilities.ReadFirstDoubleFromQuery(AppUtilities.CommandText, hz)
                End If
                If AppUtilities.Labels(41) = String.Empty Then
                    AppUtilities.CommandText = ""
                Else
                    AppUtilities.CommandText = ""
                End If
            End If
            ' The pairs query is whatever CommandText was last set in the branch above.
            pairs = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Else
            ' In paused mode the pair table and the size are read inside a Try. On failure the
            ' message is shown, pairs stays an empty table and recordCount stays 0, which gives an
            ' empty grid instead of an exception.
            Try
                AppUtilities.CommandText = ""
                pairs = AppUtilities.FillDataTable(AppUtilities.CommandText)
                AppUtilities.CommandText = ""
                recordCount = 0
                AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, recordCount)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If

        ' Categorical setup. It runs statements for Labels(39), builds a table that maps each
        ' ranked value to rankIndex plus an offset, and bulk-copies it. It then reads the diagonal
        ' color codes into arraypg.
        If chiuso Then
            AppUtilities.RunConditionalUpdate("")
            AppUtilities.CommandText = "" & AppUtilities.Labels(39) & ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.RunConditionalUpdate("")
            AppUtilities.CommandText = ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Dim legendTable As New DataTable
            legendTable.Columns.Add("")
            legendTable.Columns.Add("")
            AppUtilities.CommandText = "" & AppUtilities.Labels(39) & "" & AppUtilities.Labels(39) & "" & AppUtilities.Labels(39) & ""
            Dim ranks As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' The offset moves rank codes past the ramp keys. For example, rank 0 becomes code 11
            ' when not paused (Red, after Navy at 10) and code 1 when paused (Red).
            Dim offset As Short = 0
            If AppUtilities.IsPaused Then
                offset = 1
            Else
                offset = 11
            End If
            For rankIndex As Integer = 0 To ranks.Rows.Count - 1
                Dim newRow As DataRow = legendTable.NewRow()
                newRow("") = ranks.Rows(rankIndex)(0)
                newRow("") = rankIndex + offset
                legendTable.Rows.Add(newRow)
            Next
            ' The mapping table must be stored before the diagonal query below, which reads column
            ' 2 of its result as the color code.
            AppUtilities.BulkCopyValue(legendTable, "")
            If Not AppUtilities.IsPaused Then
                AppUtilities.CommandText = "" & AppUtilities.Labels(39) & "" & AppUtilities.Labels(39) & ""
            Else
                AppUtilities.CommandText = "" & AppUtilities.Labels(39) & "" & AppUtilities.Labels(39) & ""
            End If
            Dim diagonalTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' arraypg gets one more slot than there are rows. The heat-map loops index it by row
            ' from 0 to gridSize − 1, so this query must return at least gridSize rows.
            arraypg = New Integer(diagonalTable.Rows.Count) {}
            For diagonalIndex As Integer = 0 To diagonalTable.Rows.Count - 1
                arraypg(diagonalIndex) = diagonalTable.Rows(diagonalIndex)(2)
            Next
            diagonalTable.Dispose()
        End If

        ' Non-paused pair indexes are 1-based and shifted down by one, so an n-by-n matrix is
        ' enough. Paused indexes are written without the shift, so the matrix gets one extra row
        ' and column to accept index n.
        If Not AppUtilities.IsPaused Then
            AppUtilities.CoefficientMatrix = New Single(recordCount - 1, recordCount - 1) {}
        Else
            AppUtilities.CoefficientMatrix = New Single(recordCount, recordCount) {}
        End If

        Dim gridWidth As Integer = recordCount
        Dim gridSize As Integer = recordCount
        ' Width and height are both recordCount, so the heat map is square and each pair index
        ' maps to one row and one column.
        data.SetGridSize(gridWidth, gridSize)

        ' Every cell starts at 0, so pairs missing from the query show as palette key 0 in the
        ' ramp mode.
        If Not AppUtilities.IsPaused Then
            For row As Integer = 0 To gridSize - 1
                For col As Integer = 0 To gridWidth - 1
                    AppUtilities.CoefficientMatrix(row, col) = 0
                Next
            Next
        End If

        Dim average As Double = 0
        If Not AppUtilities.IsPaused Then
            ' Each pair is written in both orders so the matrix stays symmetric. For example, the
            ' row (3, 7, 0.42) sets cells (2, 6) and (6, 2) to 0.42 and adds 0.42 to k. An index
            ' above recordCount falls outside the matrix.
            cellCount = pairs.Rows.Count
            For row As Integer = 0 To pairs.Rows.Count - 1
                AppUtilities.CoefficientMatrix(pairs.Rows(row)(0) - 1, pairs.Rows(row)(1) - 1) = pairs.Rows(row)(2)
                AppUtilities.CoefficientMatrix(pairs.Rows(row)(1) - 1, pairs.Rows(row)(0) - 1) = pairs.Rows(row)(2)
                k += pairs.Rows(row)(2)
            Next
        Else
            ' Paused layout: every cell starts at 99, and each listed pair sets both symmetric
            ' cells to 0. The result is a 0/99 presence matrix instead of values.
            For row As Integer = 0 To recordCount
                For col As Integer = 0 To recordCount
                    AppUtilities.CoefficientMatrix(row, col) = 99
                Next
            Next
            For row As Integer = 0 To pairs.Rows.Count - 1
                AppUtilities.CoefficientMatrix(pairs.Rows(row)(0), pairs.Rows(row)(1)) = 0
                AppUtilities.CoefficientMatrix(pairs.Rows(row)(1), pairs.Rows(row)(0)) = 0
            Next
        End If
        pairs.Dispose()
        Dim pairCount As Integer = pairs.Rows.Count
        average = average / (pairCount - 1)

        ' The grid size is kept for later resets and the recurrence analysis.
        YY = gridSize

        ' Ramp mode: values are scaled by ten and rounded to the nearest ramp key, and the
        ' diagonal is forced to 10 (Navy). For example, 0.36 becomes 3.6, then 4 (Blue); 0.25
        ' becomes 2.5, which Math.Round's default to-even rule turns into 2.
        If Not AppUtilities.IsPaused Then
            If Not chiuso Then
                For col As Integer = 0 To gridSize - 1
                    For row As Integer = 0 To gridWidth - 1
                        Dim value As Single = AppUtilities.CoefficientMatrix(row, col) * 10
                        Dim rounded As Integer = CInt(Math.Round(value, 0))
                        If row = col Then
                            data.SetValue(row, col, 10)
                        Else
                            data.SetValue(row, col, rounded)
                        End If
                    Next
                Next
            Else
                ' In categorical mode off-diagonal cells still use the 0–10 ramp. Each diagonal
                ' cell takes its row's code from arraypg, 11 and up, so the two kinds of color
                ' never overlap.
                For col As Integer = 0 To gridSize - 1
                    For row As Integer = 0 To gridWidth - 1
                        Dim value As Single = AppUtilities.CoefficientMatrix(row, col) * 10
                        Dim rounded As Integer = CInt(Math.Round(value, 0))
                        If row = col Then
                            data.SetValue(row, col, arraypg(row))
                        Else
                            data.SetValue(row, col, rounded)
                        End If
                    Next
                Next
            End If
        Else
            ' Paused, non-categorical: off-diagonal cells pass through Format and Replace as text
            ' and are converted back to numbers by SetValue. The diagonal is fixed at 10.
            If Not chiuso Then
                For col As Integer = 0 To gridSize - 1
                    For row As Integer = 0 To gridWidth - 1
                        Dim value As Single = AppUtilities.CoefficientMatrix(row, col)
                        Dim valueText As String = Replace(Format(value, ""), ";", "")
                        If row = col Then
                            data.SetValue(row, col, 10)
                        Else
                            data.SetValue(row, col, valueText)
                        End If
                    Next
                Next
            Else
                ' Paused categorical: a listed pair (matrix value 0) gets key 17 (Blue) and any
                ' other cell gets key 16 (White). The diagonal uses the rank codes from arraypg.
                For col As Integer = 0 To gridSize - 1
                    For row As Integer = 0 To gridWidth - 1
                        Dim value As Single = AppUtilities.CoefficientMatrix(row, col)
                        If row = col Then
                            data.SetValue(row, col, arraypg(row))
                        Else
                            If value = 0 Then
                                data.SetValue(row, col, 17)
                            Else
                                data.SetValue(row, col, 16)
                            End If
                        End If
                    Next
                Next
            End If
        End If

        ' weightSum keeps the raw value first read into gz, before gz is turned into a mean below.
        Dim weightSum As Single = gz
        hz = weightSum - k
        Dim nodeCount As Integer = 0
        AppUtilities.CommandText = "select Sito_INT from density_profile where Sito_INT is not null"
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, nodeCount)
        ' Divides gz by the number of unordered pairs, n(n−1)/2. With n = 10, 9 becomes 9·2/90 =
        ' 0.2. With n equal to 0 or 1, the floating-point division gives infinity or NaN instead
        ' of raising an error.
        gz = gz * 2 / (nodeCount * nodeCount - nodeCount)
        AppUtilities.Labels(43) = String.Empty
        ' Density as a percentage of possible links. For example, 9 links among 10 nodes give
        ' 9·2/(10·9)·100 = 20.
        Dim density As Single = CSng((linkCount * 2) / (nodeCount * (nodeCount - 1)) * 100)
        If AppUtilities.Labels(42) = String.Empty Then
            AppUtilities.Labels(43) = "" & Str(nodeCount) & "" & Str(Format(density, "")) & ""
        End If
        ' Outside paused mode, weightSum becomes a per-node average, using a count read by a query
        ' that depends on IsEnabledByDefault.
        If Not AppUtilities.IsPaused Then
            nodeCount = 0
            If AppUtilities.IsEnabledByDefault Then
                AppUtilities.CommandText = ""
            Else
                AppUtilities.CommandText = ""
            End If
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, nodeCount)
            weightSum = weightSum / nodeCount
        End If
        If AppUtilities.Labels(41) = String.Empty Then
            AppUtilities.Labels(41) = ""
        End If
        ' Without Labels(42) the report gets the pair mean gz and the per-node average weightSum.
        ' With Labels(42) a separate block below replaces Labels(43) and builds Labels(44).
        If Not AppUtilities.IsPaused Then
            If AppUtilities.Labels(42) = String.Empty Then
                AppUtilities.Labels(43) &= ""
                AppUtilities.Labels(43) &= ""
                AppUtilities.Labels(43) &= ""
                AppUtilities.Labels(43) &= "" & AppUtilities.Labels(41) & "" & Str(Format(gz, ""))
                AppUtilities.Labels(43) &= "" & AppUtilities.Labels(41) & "" & Str(Format(weightSum, ""))
            End If
            ' Runs statements for Labels(41) or the default set, then reads gz, the node count, a
            ' total, and a row count for the Labels(42) pair pattern. From these it computes
            ' grid-based figures.
            If AppUtilities.Labels(42) <> String.Empty Then
                AppUtilities.RunConditionalUpdate("")
                If AppUtilities.Labels(41) <> "" Then
                    If AppUtilities.IsEnabledByDefault Then
                        AppUtilities.CommandText = "" & AppUtilities.Labels(41) & "" & AppUtilities.Labels(41) & ""
                    Else
                        AppUtilities.CommandText = "" & AppUtilities.Labels(41) & "" & AppUtilities.Labels(41) & ""
                    End If
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = "" & AppUtilities.Labels(41) & ""
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Else
                    If AppUtilities.IsEnabledByDefault Then
                        AppUtilities.CommandText = ""
                    Else
                        AppUtilities.CommandText = ""
                    End If
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = ""
                gz = 0
                AppUtilities.ReadFirstDoubleFromQuery(AppUtilities.CommandText, gz)
                AppUtilities.CommandText = "select Sito_INT from density_profile where Sito_INT is not null"
                nodeCount = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, nodeCount)
                Dim totalValue As Double = 0
                Dim pairName As String = AppUtilities.Labels(42) & "" & AppUtilities.Labels(42)
                AppUtilities.CommandText = "" & pairName & " like '%C%'"
                totalValue = 0
                AppUtilities.ReadFirstDoubleFromQuery(AppUtilities.CommandText, totalValue)
                AppUtilities.CommandText = "" & pairName & " like '%C%'"
                AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                ' k is overwritten here, replacing the sum of pair values built in the fill loop.
                ' It becomes twice the total over the grid area: a total of 8 on a 20-cell grid
                ' gives 16/400 = 0.04.
                k = CSng(totalValue * 2 / (gridSize * gridSize))
                ' totalValue becomes a mean per matching row. A row count of 0 gives infinity or
                ' NaN, not an exception.
                totalValue = totalValue / AppUtilities.FileSizeBytes
                ' Density is recomputed from the pairs actually loaded. For example, 38 pairs on a
                ' 20-wide grid give 38·2/(20·19)·100 = 20.
                density = CSng((cellCount * 2) / (gridSize * (gridSize - 1)) * 100)
                AppUtilities.Labels(43) = "" & AppUtilities.Labels(42) & "" & AppUtilities.Labels(42) & ""
                AppUtilities.Labels(44) = "" & Str(gridSize) & "" & Str(Format(density, "")) & ""
                AppUtilities.Labels(44) &= ""
                AppUtilities.Labels(44) &= ""
                AppUtilities.Labels(44) &= ""
                AppUtilities.Labels(44) &= "" & AppUtilities.Labels(42) & "" & AppUtilities.Labels(42) & "" & Str(Format(k, ""))
                AppUtilities.Labels(44) &= "" & AppUtilities.Labels(42) & "" & AppUtilities.Labels(42) & "" & Str(Format(totalValue, ""))
            End If
        End If

        ' Both axes get the same 0-to-gridSize view, so the plot starts showing every cell.
        ' SetupChartAspect and ResetPaging narrow it at the end of Load.
        Y_lev = New NRange1DD(0, gridSize)
        Dim V_AXIS As NAxis
        V_AXIS = CC.Axis(StandardAxis.PrimaryY)
        V_AXIS.View = New NRangeAxisView(Y_lev, True, True)
        Dim X_AXIS As NAxis
        X_AXIS = CC.Axis(StandardAxis.PrimaryX)
        X_AXIS.View = New NRangeAxisView(Y_lev, True, True)

        ' Paused report: a title with a count, then labels 21 to 34. If Labels(26) is empty,
        ' Statistics.InitializeLabels is called first to fill them.
        If AppUtilities.IsPaused Then
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CommandText = "select count(pg) Nr_pg from $TABLENAME$"
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            GR = "Spectral Similerity Heat Map Chart" & Str(AppUtilities.FileSizeBytes) & ""
            AppUtilities.FileSizeBytes = 0
            If AppUtilities.Labels(26) = String.Empty Then
                Statistics.InitializeLabels()
            End If
            For labelIndex As Integer = 21 To 34
                GR &= vbCrLf & AppUtilities.Labels(labelIndex)
            Next
            GR &= "                   .........."
            GR &= "                               "
            GR &= "                             Tot=.........."
            ReportBox.Text = GR
            ReportBox.Height = 400
        Else
            Dim LL As Integer = 0
            ' Both branches start at 43, so GR1 collects labels 43, 44 and 45, each followed by
            ' padding spaces.
            If AppUtilities.Labels(42) <> String.Empty Then LL = 43 Else LL = 43

            For labelIndex As Integer = LL To 45
                GR1 &= vbCrLf & AppUtilities.Labels(labelIndex) & "        "
            Next

            GR1 &= "                   .........."
            ReportBox.Text = GR1
            ReportBox.Height = 450
            SummaryBox.Visible = False
        End If

        ' The summary box sits 10 pixels below the report box, whose height has just been set for
        ' the current layout.
        SummaryBox.Top = ReportBox.Top + ReportBox.Height + 10
        SummaryBox.Height = 100
        SummaryBox.Text = String.Empty

        ' The X configurator is replaced twice. The linear configurator set just below is the one
        ' whose title and labels are configured afterward.
        Dim LogarithmicAxisScaleConfigurator As New NLinearScaleConfigurator
        CC.Axis(StandardAxis.PrimaryX).ScaleConfigurator = LogarithmicAxisScaleConfigurator
        CC.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False

        CC.Axis(StandardAxis.PrimaryX).ScaleConfigurator = New NLinearScaleConfigurator

        CC.Axis(StandardAxis.PrimaryX).ScaleConfigurator.Title.Text = "DimVAR^TagName"
        CC.Axis(StandardAxis.PrimaryY).ScaleConfigurator.Title.Text = "DimVAR^pg"

        ' NMin is used only when SD is False. With SD fixed at True, both paging views cover the
        ' whole 0-to-gridSize range.
        Dim NMin As Integer = CInt(Int(gridSize / 2))

        Dim P_axis_view As NNumericAxisPagingView

        Dim SD As Boolean = True
        If SD Then
            P_axis_view = New NNumericAxisPagingView(New NRange1DD(0, gridSize))
        Else
            P_axis_view = New NNumericAxisPagingView(New NRange1DD(0, NMin))
        End If

        CC.Axis(StandardAxis.PrimaryX).PagingView = P_axis_view

        If SD Then
            P_axis_view = New NNumericAxisPagingView(New NRange1DD(0, gridSize))
        Else
            P_axis_view = New NNumericAxisPagingView(New NRange1DD(0, NMin))
        End If

        ' The start spinners are capped at 50 below the grid size, matching the 50-unit window
        ' SetPaging shows. Both step by 10.
        NUpDownASP.Maximum = New Decimal(gridSize - 50)
        NUpDownASI.Maximum = New Decimal(gridSize - 50)
        NUpDownASP.Increment = New Decimal(10)
        NUpDownASI.Increment = New Decimal(10)

        CC.Axis(StandardAxis.PrimaryY).PagingView = P_axis_view

        CC.Axis(StandardAxis.PrimaryY).ScrollBar.ResetButton.Visible = False
        CC.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
        CC.Axis(StandardAxis.PrimaryY).ScrollBar.Visible = True
        ' Scroll, selector, zoom and pan tools are added on top of those added at the start,
        ' together with a further range selection.
        MainChart.Controller.Tools.Add(New NAxisScrollTool)

        CC.RangeSelections.Add(New NRangeSelection)
        MainChart.Controller.Tools.Add(New NSelectorTool)
        MainChart.Controller.Tools.Add(New NAxisScrollTool())
        MainChart.Controller.Tools.Add(New NDataZoomTool())
        MainChart.Controller.Tools.Add(New NDataPanTool())

        MainChart.Refresh()

        ' Categorical mode only: a legend of ranked values plus one custom label per grid row on
        ' each axis, rotated vertically, with every tick labelled.
        If chiuso Then

            AddLegend()

            Dim scale_configurator3 As NStandardScaleConfigurator
            scale_configurator3 = CType(CC.Axis(StandardAxis.PrimaryY).ScaleConfigurator, NStandardScaleConfigurator)

            scale_configurator3.NumberOfTicksPerLabel = 1
            scale_configurator3.LabelStyle.VisibilityMode = ScaleLabelVisibilityMode.All
            scale_configurator3.LabelStyle.KeepInsideRuler = True

            V_AXIS = CC.Axis(StandardAxis.PrimaryY)
            V_AXIS.ScaleConfigurator.CustomLabelFitModes = New LabelFitMode() {LabelFitMode.Rotate90}
            V_AXIS.ScaleConfigurator.CreateNewLevelForCustomLabels = True

            Dim scale_configurator2 As NStandardScaleConfigurator
            scale_configurator2 = CType(CC.Axis(StandardAxis.PrimaryX).ScaleConfigurator, NStandardScaleConfigurator)

            scale_configurator2.NumberOfTicksPerLabel = 1
            scale_configurator2.LabelStyle.VisibilityMode = ScaleLabelVisibilityMode.All
            scale_configurator2.LabelStyle.KeepInsideRuler = True

            X_AXIS = CC.Axis(StandardAxis.PrimaryX)
            X_AXIS.ScaleConfigurator.CustomLabelFitModes = New LabelFitMode() {LabelFitMode.Rotate90}
            X_AXIS.ScaleConfigurator.CreateNewLevelForCustomLabels = True

            '----------------------carica valori asse x
            If Not AppUtilities.IsPaused Then
                AppUtilities.CommandText = "" & AppUtilities.Labels(39) & ""
            Else
                AppUtilities.CommandText = "" & AppUtilities.Labels(39) & ""
            End If
            Dim Dati_dimensione As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            ' Each row of this query becomes one label per axis. The row order must match the grid
            ' index order, because label i is placed over cell i.
            For labelIndex As Integer = 0 To Dati_dimensione.Rows.Count - 1
                Dim LABELTEXT As String = Nothing
                LABELTEXT = CStr(Dati_dimensione.Rows(labelIndex)(0))

                ' Drops the first three characters of each label. Every text must be at least
                ' three characters long, because Strings.Right rejects a negative length.
                LABELTEXT = Strings.Right(LABELTEXT, Len(LABELTEXT) - 3)

                ' The 0.5 offset centers each label on its cell: label 0 sits halfway across the
                ' first unit-wide cell.
                Dim label1 As New NCustomValueLabel(labelIndex + 0.5, LABELTEXT)
                Dim label2 As New NCustomValueLabel(labelIndex + 0.5, LABELTEXT)
                V_AXIS.ScaleConfigurator.CustomLabels.Add(label1)
                X_AXIS.ScaleConfigurator.CustomLabels.Add(label2)

                ' The X label just added is fetched back by its index, which assumes the custom
                ' label list starts empty.
                Dim custom_label4 As NCustomValueLabel = CType(X_AXIS.ScaleConfigurator.CustomLabels(labelIndex), NCustomValueLabel)
                custom_label4.Style.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.Scale, 90)
            Next
        End If

        ' The full-range paging set above is replaced here by a 0–100 window on both axes. The
        ' form becomes visible only after this final layout.
        SetupChartAspect()
        ResetPaging()

        Me.Visible = True

    End Sub

    Private Sub SetupChartAspect()

        ' Makes the plot square with equal units on both axes, so each heat-map cell is drawn as a
        ' square.
        Dim chart As NCartesianChart = CType(MainChart.Charts(0), NCartesianChart)

        ' disables content area pixel snapping for smooth panning/zooming
        chart.DisableContentAreaPixelSnapping = True

        ' sets height equal to width
        chart.Height = chart.Width

        ' configures the chart to arrange the 2D axes so that their units are equal (aspect ratio is 1)
        chart.UsePlotAspect = True

        ' removes the content area border to produce more natural look
        chart.BorderStyle = Nothing

        Dim mode = chart.Fit2DAxisContentMode

        ' refresh the control to reflect the chart setup changes
        MainChart.Refresh()

    End Sub

    ''' <summary>
    ''' Clears two report labels shared through AppUtilities and swaps the shared coefficient matrix
    ''' for a 1-by-1 array, so the full matrix is no longer held after the form closes.
    ''' </summary>
    Private Sub HeatMapForm2_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        AppUtilities.Labels(44) = String.Empty
        AppUtilities.Labels(45) = String.Empty
        AppUtilities.CoefficientMatrix = New Single(0, 0) {}
    End Sub

    ''' <summary>
    ''' Standardizes values(2..count) to z-scores and sorts them into seven equal-width classes.
    ''' Results come back only through the ByRef arrays, and the function itself returns Nothing.
    ''' Index 0 and 1 of values, standardized and classes are never read or written. The bounds
    ''' arrays need indexes 1 to 7.
    ''' </summary>
    Public Function ComputeClassBreaks(ByRef values() As Double, ByRef count As Double, ByRef standardized() As Double, ByRef classCount As Short, ByRef upperBounds() As Double, ByRef lowerBounds() As Double, ByRef classes() As Integer, ByRef mean As Double) As Object
        Dim i As Integer
        Dim stepSize As Double
        Dim deviation As Double = 0
        Dim maxValue, minValue, range As Double

        For i = 2 To CInt(count)
            deviation += Math.Pow(values(i) - mean, 2)
        Next
        ' The deviation divides the squared differences by count and takes the square root. If
        ' every value equals mean, the deviation is 0 and the z-scores become NaN or infinity.
        deviation /= count
        deviation = Math.Sqrt(deviation)

        For i = 2 To CInt(count)
            standardized(i) = (values(i) - mean) / deviation
        Next

        ' The starting extremes of ±999999 assume z-scores stay well inside that range.
        maxValue = -999999
        minValue = 999999
        For i = 2 To CInt(count)
            If standardized(i) > maxValue Then
                maxValue = standardized(i)
            End If
            If standardized(i) < minValue Then
                minValue = standardized(i)
            End If
        Next

        ' If mean is the average of values(2..count), the z-scores straddle zero, so |min| + |max|
        ' equals max − min. For example, z from −1.4 to 2.1 gives range 3.5, and with classCount 7
        ' each class is 0.5 wide.
        range = Math.Abs(minValue) + Math.Abs(maxValue)
        stepSize = range / classCount
        ' Each class starts where the previous one started plus one step, and class 7 ends at
        ' maxValue. With the example above, class 1 covers −1.4 to −0.9 and class 7 starts at 1.6.
        lowerBounds(1) = minValue
        upperBounds(1) = minValue + stepSize
        lowerBounds(2) = lowerBounds(1) + stepSize
        upperBounds(2) = upperBounds(1) + stepSize
        lowerBounds(3) = lowerBounds(2) + stepSize
        upperBounds(3) = upperBounds(2) + stepSize
        lowerBounds(4) = lowerBounds(3) + stepSize
        upperBounds(4) = upperBounds(3) + stepSize
        lowerBounds(5) = lowerBounds(4) + stepSize
        upperBounds(5) = upperBounds(4) + stepSize
        lowerBounds(6) = lowerBounds(5) + stepSize
        upperBounds(6) = upperBounds(5) + stepSize
        lowerBounds(7) = lowerBounds(6) + stepSize
        upperBounds(7) = maxValue

        ' Classes are tested from 7 down to 1, so a z-score sitting exactly on a shared boundary
        ' ends up in the lower class. A z-score inside no class keeps whatever was in classes(i)
        ' before.
        For i = 2 To CInt(count)
            If standardized(i) <= maxValue And standardized(i) >= lowerBounds(7) Then
                classes(i) = 7
            End If
            If standardized(i) <= upperBounds(6) And standardized(i) >= lowerBounds(6) Then
                classes(i) = 6
            End If
            If standardized(i) <= upperBounds(5) And standardized(i) >= lowerBounds(5) Then
                classes(i) = 5
            End If
            If standardized(i) <= upperBounds(4) And standardized(i) >= lowerBounds(4) Then
                classes(i) = 4
            End If
            If standardized(i) <= upperBounds(3) And standardized(i) >= lowerBounds(3) Then
                classes(i) = 3
            End If
            If standardized(i) <= upperBounds(2) And standardized(i) >= lowerBounds(2) Then
                classes(i) = 2
            End If
            If standardized(i) <= upperBounds(1) And standardized(i) >= lowerBounds(1) Then
                classes(i) = 1
            End If
        Next
    End Function

    Private Sub ReadProjection()
        Dim projection = MainChart.Charts(0).Projection
    End Sub

    Private Sub MainChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Switches the report area between the stored report text and a blank state. Outside paused
    ''' mode, unchecking shows SummaryBox just above the start spinner.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged

        If AppUtilities.IsPaused Then
            If RadioButton1.Checked Then
                ReportBox.Text = GR
                AppUtilities.Labels(1) = AppUtilities.Labels(1)
                ReportBox.Height = 400
            Else
                ReportBox.Text = String.Empty
            End If
            SummaryBox.Text = String.Empty
            SummaryBox.Visible = False
        Else
            If RadioButton1.Checked Then
                ReportBox.Text = String.Empty
                ReportBox.Text = GR1
                ReportBox.Height = 450
                SummaryBox.Text = String.Empty
                SummaryBox.Visible = False
            Else
                ' The summary box is moved 5 pixels above NUpDownASP so it stays clear of the
                ' paging controls.
                ReportBox.Height = 400
                ReportBox.Text = String.Empty
                SummaryBox.Text = String.Empty
                SummaryBox.Top = NUpDownASP.Top - SummaryBox.Height - 5
                SummaryBox.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows the heat-map cell under the pointer in two status bars. Handles both mouse moves and
    ''' clicks.
    ''' </summary>
    Private Sub MainChart_MouseMove(ByVal sender As System.Object,
        ByVal e As System.Windows.Forms.MouseEventArgs) Handles MainChart.Click, MainChart.MouseMove

        Dim hitTestResult As NHitTestResult = MainChart.HitTest(e.X, e.Y)

        Dim pointY As Integer = hitTestResult.HeatMapDataPointY
        Dim pointX As Integer = hitTestResult.HeatMapDataPointX

        ' The hit test reports negative cell coordinates when the pointer is not over a heat-map
        ' cell, so the status bars keep their last values.
        If (pointY < 0) Or (pointX < 0) Then

            Exit Sub

        End If

        NStatusBar3.Text = Str(pointX)
        NStatusBar4.Text = Str(pointY)

    End Sub

    ''' <summary>
    ''' Builds a manual legend from each distinct INDEPENDENT value with a threshold of 0 or more,
    ''' sorted by threshold. The legend is docked inside a right-hand panel 20% of the chart wide.
    ''' </summary>
    Private Sub AddLegend()
        Dim d_legend As New NLegend()
        d_legend.Mode = LegendMode.Manual
        d_legend.DockMode = PanelDockMode.Left
        d_legend.BoundsMode = Nevron.GraphicsCore.BoundsMode.None
        d_legend.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        d_legend.Data.ExpandMode = LegendExpandMode.RowsFixed

        Dim legend_header As NLegendHeader = d_legend.Header
        legend_header.Text = "Chart Legend"
        legend_header.TextStyle.FontStyle = New NFontStyle("Arial", 10)

        AppUtilities.CommandText = "select distinct INDEPENDENT, threshold from profilo_spettr_tab group by threshold, INDEPENDENT having threshold >= 0  Order by threshold"
        Dim tb3 As DataTable
        tb3 = AppUtilities.FillDataTable(AppUtilities.CommandText)

        For rowIndex As Integer = 0 To tb3.Rows.Count - 1

            Dim ff As String = CStr(tb3.Rows(rowIndex)(0))
            ' Drops the same three-character prefix as the axis labels, so legend text matches the
            ' axis text. Values shorter than three characters make Strings.Right throw.
            ff = Strings.Right(ff, Len(ff) - 3)

            ' The threshold doubles as the palette index. It must lie within FULL_palette's
            ' bounds: 0 to 17 when paused, 0 to 28 otherwise.
            d_legend.Data.Items.Add(NewLegendItemCellData(ff, FULL_palette(CInt(tb3.Rows(rowIndex)(1)))))
        Next

        Dim bottom_legend_panel_convemux As New NDockPanel()

        bottom_legend_panel_convemux.DockMode = PanelDockMode.Right

        bottom_legend_panel_convemux.Size = New NSizeL(New NLength(20, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))
        bottom_legend_panel_convemux.ChildPanels.Add(d_legend)

        MainChart.Panels.Add(bottom_legend_panel_convemux)

    End Sub

    ''' <summary>
    ''' A legend entry with a solid color mark and a zero-width outline, so only the fill shows.
    ''' </summary>
    Private Function NewLegendItemCellData(ByVal text As String, ByVal color As System.Drawing.Color) As NLegendItemCellData
        Dim val As New NLegendItemCellData()
        val.Text = text

        val.MarkFillStyle = New NColorFillStyle(color)

        val.MarkLineStyle.Width = New NLength(0)

        Return val
    End Function

    ''' <summary>
    ''' Shows the first 100 units of both axes. Load calls it last, so the form opens zoomed to that
    ''' corner even when the grid is larger.
    ''' </summary>
    Private Sub ResetPaging()
        Dim p_axis_view As New NNumericAxisPagingView(New NRange1DD(0, 100))
        CC.Axis(StandardAxis.PrimaryX).PagingView = p_axis_view
        Dim p_axis_view1 As New NNumericAxisPagingView(New NRange1DD(0, 100))
        CC.Axis(StandardAxis.PrimaryY).PagingView = p_axis_view1
        MainChart.Refresh()
    End Sub

    ''' <summary>
    ''' Shows a 100-unit window on each axis, starting at the two spinner values. For example, 30
    ''' and 120 show X 30–130 and Y 120–220.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim start = Convert.ToInt32(NUpDownASP.Value)
        Dim [end] = Convert.ToInt32(NUpDownASI.Value)
        Dim p_axis_view As New NNumericAxisPagingView(New NRange1DD(start, start + 100))
        ' set the chart horizontal axis paging view
        CC.Axis(StandardAxis.PrimaryX).PagingView = p_axis_view

        Dim p_axis_view1 As New NNumericAxisPagingView(New NRange1DD([end], [end] + 100))
        ' set the chart vertical axis paging view
        CC.Axis(StandardAxis.PrimaryY).PagingView = p_axis_view1

        ' refresh the control to reflect the chart setup changes
        MainChart.Refresh()
    End Sub

    ''' <summary>
    ''' Same as the Button1 handler but with a 50-unit window, matching the spinner maxima set in
    ''' Load. The ByRef parameters are only read.
    ''' </summary>
    Private Sub SetPaging(ByRef Inizio As Integer, ByRef Fine As Integer)
        Dim p_axis_view As New NNumericAxisPagingView(New NRange1DD(Inizio, Inizio + 50))
        ' set the chart horizontal axis paging view
        CC.Axis(StandardAxis.PrimaryX).PagingView = p_axis_view

        Dim p_axis_view1 As New NNumericAxisPagingView(New NRange1DD(Fine, Fine + 50))
        ' set the chart vertical axis paging view
        CC.Axis(StandardAxis.PrimaryY).PagingView = p_axis_view1

        ' refresh the control to reflect the chart setup changes
        MainChart.Refresh()
    End Sub

    ''' <summary>
    ''' Opens the chart control's own image export dialog.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        MainChart.ImageExporter.ShowDialog()

    End Sub

    ''' <summary>
    ''' Exports the current query result to a delimited text file, and outside paused mode builds
    ''' and exports follow-up tables. The user's choice in SelectionDialog, reported through
    ''' AppUtilities.LastErrorCode, picks further steps. A second save dialog then writes the report
    ''' text.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim dialog As SelectionDialog
        Dim saveFileDialog1 As SaveFileDialog
        Dim tableName As String = ""
        Dim exportTable As DataTable
        Dim separator As String
        Dim gridTitle As String
        Dim grid As DataGridView

        ' The table is checked and created before the export query, which reads from it.
        If Not AppUtilities.TableExists(tableName) Then
            AppUtilities.CommandText = ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If

        If AppUtilities.IsPaused Then
            AppUtilities.CommandText = ""
        Else
            If AppUtilities.Labels(42) = String.Empty Then
                If Not AppUtilities.IsEnabledByDefault Then
                    AppUtilities.CommandText = ""
                Else
                    AppUtilities.CommandText = ""
                End If
            Else
                If Not AppUtilities.IsEnabledByDefault Then
                    AppUtilities.CommandText = ""
                Else
                    AppUtilities.CommandText = ""
                End If
            End If
        End If
        exportTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        saveFileDialog1 = New SaveFileDialog()
        saveFileDialog1.FileName = ""
        saveFileDialog1.Filter = "TXT File|*.txt|ALL files (*.*)|*.*"
        saveFileDialog1.Title = "Save ANALISI TESTUALE"
        saveFileDialog1.InitialDirectory = AppUtilities.DataFolderPath

        ' Cancelling the first dialog exits before anything is written, so none of the later table
        ' building or the report save happens.
        If saveFileDialog1.ShowDialog() <> DialogResult.OK Or saveFileDialog1.FileName = String.Empty Then
            Exit Sub
        End If

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        separator = Nothing
        ' DelimiterKind 0 or any unknown value gives a tab, 1 a semicolon, and 2 an ampersand.
        ' CChar keeps the single delimiter character.
        Select Case AppUtilities.DelimiterKind
            Case 0
                separator = vbTab
            Case 1
                separator = ";"
            Case 2
                separator = "&"
            Case Else
                separator = vbTab
        End Select
        Dim exportText As String = AppUtilities.DataTableToDelimitedText(exportTable, CChar(separator))
        System.IO.File.WriteAllText(saveFileDialog1.FileName, exportText)
        System.Windows.Forms.Cursor.Current = Cursors.Default

        gridTitle = ""
        tableName = ""
        ' Outside paused mode, and only if the table exists: it merges the rows of two queries
        ' into one table, bulk-copies it, reloads the result into DataGrid and exports the grid.
        If AppUtilities.TableExists(tableName) And Not AppUtilities.IsPaused Then
            tableName = ""
            AppUtilities.RunConditionalUpdate(tableName)
            AppUtilities.CommandText = ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Dim linkTable As New DataTable
            linkTable.Columns.Add("")
            linkTable.Columns.Add("")
            linkTable.Columns.Add("")
            AppUtilities.CommandText = ""
            Dim firstLinks As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            For rowIndex As Integer = 0 To firstLinks.Rows.Count - 1
                Dim newRow As DataRow = linkTable.NewRow()
                newRow("") = firstLinks.Rows(rowIndex)(0)
                newRow("") = firstLinks.Rows(rowIndex)(1)
                newRow("") = firstLinks.Rows(rowIndex)(2)
                linkTable.Rows.Add(newRow)
            Next
            AppUtilities.CommandText = ""
            Dim secondLinks As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            For rowIndex As Integer = 0 To secondLinks.Rows.Count - 1
                Dim newRow As DataRow = linkTable.NewRow()
                newRow("") = secondLinks.Rows(rowIndex)(0)
                newRow("") = secondLinks.Rows(rowIndex)(1)
                newRow("") = secondLinks.Rows(rowIndex)(2)
                linkTable.Rows.Add(newRow)
            Next
            AppUtilities.BulkCopyValue(linkTable, "")
            AppUtilities.CommandText = ""
            exportTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            DataGrid.DataSource = Nothing
            DataGrid.Rows.Clear()
            DataGrid.DataSource = exportTable
            gridTitle = ""
            grid = DataGrid
            AppUtilities.ExportGridToDelimited(grid, gridTitle)
            AppUtilities.Labels(15) = AppUtilities.Labels(15)

            ' The dialog is modal. Its buttons are expected to leave a code in
            ' AppUtilities.LastErrorCode, which the checks below read: 3 closes MainForm5, and 2
            ' asks for a replacement value.
            dialog = New SelectionDialog()
            dialog.Text = ""
            dialog.HeadingLabel.Visible = True
            dialog.HeadingLabel.Text = ""
            dialog.SubheadingLabel.Visible = True
            dialog.DetailLabel.Text = ""
            dialog.DetailLabel.Visible = True
            dialog.SubheadingLabel.Text = ""
            dialog.ApplyButton.Text = ""
            dialog.DismissButton.Text = ""
            dialog.ExtraButton.Text = ""
            dialog.DismissButton.Visible = True
            dialog.ApplyButton.Visible = True
            dialog.ExtraButton.Visible = True
            dialog.HelpIcon.Visible = False
            dialog.MarkerBox.Visible = False
            dialog.ShowDialog(Me)

            If AppUtilities.LastErrorCode = 3 Then
                My.Forms.MainForm5.Close()
                AppUtilities.LastErrorCode = 0
            End If
            ' Code 2 shows MainForm11 and checks Labels(2). An empty value, or one equal to
            ' Labels(41), cancels with code 0. More than 5 matching rows also cancels. Otherwise
            ' code 2 is kept for the statements below.
            If AppUtilities.LastErrorCode = 2 Then
                Dim previousCode As Short = AppUtilities.LastErrorCode
                Dim selectionForm As New MainForm11()
                selectionForm.ShowDialog()
                If AppUtilities.Labels(2) = String.Empty Then
                    AppUtilities.LastErrorCode = 0
                ElseIf AppUtilities.Labels(2) = AppUtilities.Labels(41) Then
                    MsgBox("" & AppUtilities.Labels(2) & "" & AppUtilities.Labels(41))
                    AppUtilities.LastErrorCode = 0
                Else
                    AppUtilities.CommandText = "" & AppUtilities.Labels(2) & " like '%C%'"
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    If AppUtilities.FileSizeBytes > 5 Then
                        MsgBox("" & AppUtilities.Labels(2) & "" & Str(AppUtilities.FileSizeBytes) & "")
                        AppUtilities.LastErrorCode = 0
                    Else
                        AppUtilities.LastErrorCode = previousCode
                    End If
                End If
            End If

            ' Any non-zero code makes sure a column exists. Code 2 runs two statements with
            ' Labels(2). Every other non-zero code splits the items into three numbered groups and
            ' stores them.
            If AppUtilities.LastErrorCode <> 0 Then
                If Not AppUtilities.ColumnExists("", "") Then
                    AppUtilities.CommandText = ""
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
                If AppUtilities.LastErrorCode = 2 Then
                    AppUtilities.CommandText = "" & AppUtilities.Labels(2) & ""
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = "" & AppUtilities.Labels(2) & ""
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.LastErrorCode = 0
                Else
                    AppUtilities.CommandText = "select Sito_INT from density_profile where Sito_INT is not null"
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    Dim itemNumber As Integer = 1
                    Dim items As New List(Of Integer)
                    Dim itemCount As Integer = CInt(AppUtilities.FileSizeBytes)
                    ' Items 1 to n are split into groups of CInt(n / 3), which rounds to the
                    ' nearest integer: 10 items give groups of 3, and 11 give groups of 4.
                    Dim groupSize As Integer = CInt(itemCount / 3)
                    For itemIndex As Integer = 1 To itemCount
                        items.Add(itemNumber)
                        itemNumber += 1
                    Next
                    Dim groups As List(Of List(Of Integer)) = Statistics.SplitIntoGroups(groupSize, items)
                    Dim groupArrays As Integer()() = groups.Select(Function(group) group.ToArray()).ToArray()
                    AppUtilities.FileSizeBytes = AppUtilities.FileSizeBytes
                    tableName = ""
                    AppUtilities.RunConditionalUpdate(tableName)
                    AppUtilities.CommandText = ""
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    Dim groupTable As New DataTable
                    groupTable.Columns.Add("")
                    groupTable.Columns.Add("")
                    ' Only the first three groups are written, so SplitIntoGroups must return at
                    ' least three. Any further groups are left out of the table.
                    For groupIndex As Integer = 0 To 2
                        For memberIndex As Integer = 0 To groupArrays(groupIndex).Length - 1
                            Dim groupRow As DataRow = groupTable.NewRow()
                            If groupIndex = 0 Then
                                groupRow("") = ""
                            ElseIf groupIndex = 1 Then
                                groupRow("") = ""
                            ElseIf groupIndex = 2 Then
                                groupRow("") = ""
                            End If
                            groupRow("") = groupArrays(groupIndex)(memberIndex)
                            groupTable.Rows.Add(groupRow)
                        Next
                    Next
                    AppUtilities.BulkCopyValue(groupTable, "")
                    AppUtilities.FileSizeBytes = AppUtilities.FileSizeBytes
                    AppUtilities.CommandText = ""
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = ""
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.LastErrorCode = 0
                End If

                ' For every non-zero code, the result rows of two queries (columns 2 to 5) are
                ' combined, bulk-copied, reloaded into DataGrid and exported.
                tableName = ""
                AppUtilities.RunConditionalUpdate(tableName)
                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Dim resultTable As New DataTable
                resultTable.Columns.Add("")
                resultTable.Columns.Add("")
                resultTable.Columns.Add("")
                resultTable.Columns.Add("")
                AppUtilities.CommandText = ""
                Dim firstResults As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                For rowIndex As Integer = 0 To firstResults.Rows.Count - 1
                    Dim resultRow As DataRow = resultTable.NewRow()
                    resultRow("") = firstResults.Rows(rowIndex)(2)
                    resultRow("") = firstResults.Rows(rowIndex)(3)
                    resultRow("") = firstResults.Rows(rowIndex)(4)
                    resultRow("") = firstResults.Rows(rowIndex)(5)
                    resultTable.Rows.Add(resultRow)
                Next
                AppUtilities.CommandText = ""
                Dim secondResults As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                For rowIndex As Integer = 0 To secondResults.Rows.Count - 1
                    Dim resultRow As DataRow = resultTable.NewRow()
                    resultRow("") = secondResults.Rows(rowIndex)(2)
                    resultRow("") = secondResults.Rows(rowIndex)(3)
                    resultRow("") = secondResults.Rows(rowIndex)(4)
                    resultRow("") = secondResults.Rows(rowIndex)(5)
                    resultTable.Rows.Add(resultRow)
                Next
                AppUtilities.BulkCopyValue(resultTable, "")
                AppUtilities.CommandText = ""
                exportTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                DataGrid.DataSource = Nothing
                DataGrid.Rows.Clear()
                DataGrid.DataSource = exportTable
                gridTitle = ""
                grid = DataGrid
                AppUtilities.ExportGridToDelimited(grid, gridTitle)
                AppUtilities.RunConditionalUpdate("")
                AppUtilities.RunConditionalUpdate("")
            End If
        End If

        ' The second dialog saves the report text. Cancelling it skips only that file; the table
        ' work above has already been done.
        saveFileDialog1.FileName = ""
        saveFileDialog1.Filter = ""
        saveFileDialog1.Title = ""
        saveFileDialog1.InitialDirectory = AppUtilities.DataFolderPath
        If saveFileDialog1.ShowDialog() <> DialogResult.OK Or saveFileDialog1.FileName = String.Empty Then
            Exit Sub
        End If
        My.Computer.FileSystem.WriteAllText(saveFileDialog1.FileName, ReportBox.Text, False)
    End Sub

    ''' <summary>
    ''' Shows the whole grid on both axes, from 0 to the size saved in YY during Load.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim p_axis_view As New NNumericAxisPagingView(New NRange1DD(0, YY))
        ' set the chart horizontal axis paging view
        CC.Axis(StandardAxis.PrimaryX).PagingView = p_axis_view
        Dim p_axis_view1 As New NNumericAxisPagingView(New NRange1DD(0, YY))
        ' set the chart vertical axis paging view
        CC.Axis(StandardAxis.PrimaryY).PagingView = p_axis_view1
        ' refresh the control to reflect the chart setup changes
        MainChart.Refresh()
    End Sub

    ''' <summary>
    ''' After a Yes answer and a chosen file, replaces each row's dash-separated list of numeric
    ''' codes with the text looked up for each code, then writes the table as delimited text.
    ''' RunConditionalUpdate is called on every path: No, cancel, or finished.
    ''' </summary>
    Private Sub SaveDimensionMatrix()
        Dim saveFileDialog1 As SaveFileDialog
        Dim I As Integer
        Dim Tabella_Word As DataTable
        Dim SqlToHtlmFile As String
        Dim ID, K, O As Integer
        Dim K_Buf() As Integer
        Dim statusKey As String
        Dim K_CH_String() As String

        Dim result As Short = MsgBox("Do you want save the current WEB Text", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2)

        If result = MsgBoxResult.Yes Then

            saveFileDialog1 = New SaveFileDialog()

            saveFileDialog1.FileName = "FILE1.txt"
            saveFileDialog1.Filter = "TXT File|*.txt|ALL files (*.*)|*.*"
            saveFileDialog1.Title = "Save ANALISI TESTUALE"
            saveFileDialog1.InitialDirectory = AppUtilities.DataFolderPath

            Dim StringHTML As String
            If saveFileDialog1.ShowDialog() <> DialogResult.OK Or saveFileDialog1.FileName = String.Empty Then

                statusKey = ""
                AppUtilities.RunConditionalUpdate(statusKey)

            Else

                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                AppUtilities.CommandText = "select * from $TABLENAME$ Order by ID_SORT1 desc"
                Tabella_Word = AppUtilities.FillDataTable(AppUtilities.CommandText)
                For I = 0 To Tabella_Word.Rows.Count - 1
                    ID = 0
                    ' The buffer has column 2's value plus one slots. The code list in column 0
                    ' must therefore contain no more entries than that, or the fill loop runs past
                    ' the end.
                    K_Buf = New Integer(CInt(Tabella_Word.Rows(I)(2))) {}
                    Dim rowText As String = CStr(Tabella_Word.Rows(I)(0))
                    ' Val reads the leading number of each part. A part with no number gives code
                    ' 0, which is still looked up.
                    K_CH_String = rowText.Split("-"c)
                    For K = 0 To K_CH_String.Length - 1
                        Dim temp1 As Object = K_CH_String(K)
                        K_Buf(ID) = Val(temp1)
                        ID += 1
                    Next
                    ' The cell is cleared before rebuilding. For example, "4-12-7" becomes the
                    ' three looked-up texts joined by "-", with a trailing "-".
                    Tabella_Word.Rows(I)(0) = String.Empty
                    For O = 0 To ID - 1

                        Dim K_S = K_Buf(O)
                        AppUtilities.CommandText = "" & CStr(K_S) & ""
                        Dim MSG As String = String.Empty
                        AppUtilities.QueryFirstColumn(AppUtilities.CommandText, MSG)
                        Tabella_Word.Rows(I)(0) += MSG + "-"
                    Next
                Next
                SqlToHtlmFile = Nothing
                Select Case AppUtilities.DelimiterKind
                    Case 0
                        SqlToHtlmFile = vbTab
                    Case 1
                        SqlToHtlmFile = ";"
                    Case 2
                        SqlToHtlmFile = "&"
                    Case Else
                        SqlToHtlmFile = vbTab
                End Select
                StringHTML = AppUtilities.DataTableToDelimitedText(Tabella_Word, CChar(SqlToHtlmFile))

                System.IO.File.WriteAllText(saveFileDialog1.FileName, StringHTML)

                statusKey = ""
                AppUtilities.RunConditionalUpdate(statusKey)
                System.Windows.Forms.Cursor.Current = Cursors.Default

            End If
        Else

            statusKey = ""
            AppUtilities.RunConditionalUpdate(statusKey)

        End If

    End Sub

    ''' <summary>
    ''' In paused mode, finds the peak cell for the current dimensions, pages the chart to it and
    ''' offers to save. Otherwise, after confirmation, computes recurrence figures from the link
    ''' matrix and writes them into the report.
    ''' </summary>
    Private Sub AnalyzeIcon_Click(sender As Object, e As EventArgs) Handles AnalyzeIcon.Click

        If AppUtilities.IsPaused Then
            Dim sequence(100) As Integer
            ' The dimension count is read from the last two characters of Labels(26), trimmed, so
            ' the count must fit in two digits.
            Dim dimensionText As String = Trim(Strings.Right(AppUtilities.Labels(26), 2))
            Dim VAR_INPUT As Integer = CInt(Val(dimensionText))

            ' sequence has 101 slots, so at most 101 dimensions can be listed. Each listed
            ' dimension's name is looked up and appended to dimensionText.
            Statistics.GenerateSequence(VAR_INPUT, sequence, 0)
            dimensionText = String.Empty

            For dimensionIndex As Integer = 0 To VAR_INPUT - 1
                Dim j2 = sequence(dimensionIndex)
                AppUtilities.CommandText = "" & CStr(j2) & ""
                Dim dimensionName As String = String.Empty
                AppUtilities.QueryFirstColumn(AppUtilities.CommandText, dimensionName)
                dimensionText = dimensionText & dimensionName & ""
            Next

            AppUtilities.CommandText = ""
            Dim TbWord01 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            Dim ValoriDimensione() As Integer = (From r In TbWord01.AsEnumerable()
                                                 Select r.Field(Of Integer)("ordine")).ToArray()

            Dim RowsPresent(VAR_INPUT - 1) As Integer
            For I1 As Integer = 0 To VAR_INPUT - 1
                RowsPresent(I1) = sequence(I1)
            Next

            ' Gr has 51 slots, so Combinations must yield at most 51 results. Only the first two
            ' are used, as the X and Y start positions; with fewer than two results the missing
            ' ones stay 0.
            Dim Gr() As Integer = Nothing
            ReDim Gr(50)

            Dim h As Integer = 0

            For Each result As Integer In Statistics.Combinations(ValoriDimensione, RowsPresent)
                Console.WriteLine(result)
                Gr(h) = result
                h += 1
            Next

            MsgBox("Numero Punta Elevata (" & dimensionText & ") = " & Str(Gr(0)) & "," & Str(Gr(1)))

            ' If both positions are below the spinner maximum, positive ones are shifted down by
            ' one before paging. Otherwise the out-of-range position is clamped to the maximum
            ' minus the dimension count.
            If Gr(0) < NUpDownASP.Maximum And Gr(1) < NUpDownASP.Maximum Then
                If Gr(0) > 0 And Gr(1) > 0 Then

                    NUpDownASP.Value = Gr(0) - 1
                    NUpDownASI.Value = Gr(1) - 1
                    SetPaging(Gr(0) - 1, Gr(1) - 1)
                    SaveDimensionMatrix()
                Else

                    NUpDownASP.Value = Gr(0)
                    NUpDownASI.Value = Gr(1)
                    SetPaging(Gr(0), Gr(1))
                    SaveDimensionMatrix()
                End If

            Else
                Dim l_min, l_max As Integer

                l_min = Gr(0)
                l_max = Gr(1)

                ' Clamping example: maximum 150, 4 dimensions, and Gr = (170, 40) give X start 146
                ' and Y start 40. Gr = (60, 200) falls to the Else branch and gives X 60, Y 146.
                If Gr(0) > NUpDownASP.Maximum Then
                    NUpDownASP.Value = NUpDownASP.Maximum - VAR_INPUT
                    l_min = Convert.ToInt32(NUpDownASP.Maximum - VAR_INPUT)
                    l_max = If(Gr(1) > NUpDownASI.Maximum, Convert.ToInt32(NUpDownASI.Maximum - VAR_INPUT), Gr(1))
                    NUpDownASI.Value = l_max
                Else
                    NUpDownASP.Value = Gr(0)
                    NUpDownASI.Value = NUpDownASP.Maximum - VAR_INPUT
                    l_min = Gr(0)
                    l_max = Convert.ToInt32(NUpDownASP.Maximum - VAR_INPUT)
                End If
                SetPaging(l_min, l_max)

                SaveDimensionMatrix()

            End If

        Else
            If AppUtilities.Labels(41) <> "" Then
                MsgBox("")
            Else
                If Strings.Left(ReportBox.Text, 12) = "" Then
                    Exit Sub
                End If
                Dim answer As Short = MsgBox("", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2)
                If answer = MsgBoxResult.Yes Then
                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    If AppUtilities.IsEnabledByDefault Then
                        AppUtilities.CommandText = ""
                    Else
                        AppUtilities.CommandText = ""
                    End If
                    ' The link rows use 1-based cell indexes from 1 to YY. Each becomes a
                    ' symmetric 0 in a matrix whose other cells are 99, so 0 marks a recurrence.
                    Dim links As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    Dim size As Integer = YY
                    Dim sizeLimit As Integer = YY
                    Try
                        Dim minDiagonal As Integer = 2
                        Dim minVertical As Integer = 2
                        Dim tailLength As Integer = 10
                        Dim matrix(,) As Integer = Nothing
                        Dim linkCount As Long = links.Rows.Count
                        matrix = New Integer(size - 1, size - 1) {}
                        For row As Integer = 0 To size - 1
                            For col As Integer = 0 To size - 1
                                matrix(row, col) = 99
                            Next
                        Next
                        Dim linkRows As Integer = 0
                        For linkIndex As Integer = 0 To links.Rows.Count - 1
                            matrix(links.Rows(linkIndex)(0) - 1, links.Rows(linkIndex)(1) - 1) = 0
                            matrix(links.Rows(linkIndex)(1) - 1, links.Rows(linkIndex)(0) - 1) = 0
                            linkRows += 1
                        Next
                        Dim recurrenceCount As Integer = 0
                        recurrenceCount = CInt(linkCount)
                        ' Number of unordered cell pairs, n(n−1)/2. For a 100-cell grid that is
                        ' 4950, the denominator of the recurrence rate.
                        Dim pairCount As Integer = CInt(size * (size - 1) / 2)
                        ' Histograms of line lengths: index 0 counts lines of length 2. The
                        ' longest possible line is size − 1, and size − 2 slots hold exactly
                        ' lengths 2 through size − 1.
                        Dim diagonalLines() As Integer = New Integer(Math.Min(size, sizeLimit) - minDiagonal - 1) {}
                        Dim verticalLines() As Integer = New Integer(size - minVertical - 1) {}
                        Dim diagonalRates() As Single = New Single(size - 2) {}
                        Dim diagonalPoints As Integer = 0
                        Dim diagonalLineCount As Integer = 0
                        Dim verticalPoints As Integer = 0
                        Dim verticalLineCount As Integer = 0
                        Dim longestDiagonal As Integer = 0
                        Dim longestVertical As Integer = 0
                        Dim entropyBits As Double = 0
                        Dim entropyNats As Double = 0
                        Dim diagonalLengthSum As Single = 0
                        Dim verticalLengthSum As Single = 0
                        Dim tailMean As Single = 0
                        Dim trend As Single = 0

                        ' Line d covers the cells where row − col = size − 1 − d, starting at the
                        ' bottom row. It is d + 1 cells long. For size 5 and d = 3 it reads (4,3),
                        ' (3,2), (2,1), (1,0). The main diagonal itself is never read.
                        For diagonal As Integer = 0 To size - 2
                            Dim diagonalRun As Integer = 0
                            Dim verticalRun As Integer = 0
                            Dim hits As Single = 0
                            For offset As Integer = 0 To diagonal
                                If matrix(size - 1 - offset, diagonal - offset) = 0 Then
                                    diagonalRun += 1
                                    hits += 1
                                Else
                                    If diagonalRun >= minDiagonal Then
                                        diagonalLines(diagonalRun - minDiagonal) += 1
                                        diagonalLineCount += 1
                                    End If
                                    diagonalRun = 0
                                End If
                                ' Reads row d + 1 from column 0 to d. Because the matrix is
                                ' symmetric, this is the same as column d + 1 above the main
                                ' diagonal, which is why it counts as a vertical line.
                                If matrix(diagonal + 1, offset) = 0 Then
                                    verticalRun += 1
                                Else
                                    If verticalRun >= minVertical Then
                                        verticalLines(verticalRun - minVertical) += 1
                                        verticalLineCount += 1
                                    End If
                                    verticalRun = 0
                                End If
                            Next
                            ' Fraction of recurrences on line d. It feeds the trend over the last
                            ' ten lines.
                            diagonalRates(diagonal) = hits / (diagonal + 1)
                            ' Runs still open when a line ends are counted here, so lines that
                            ' touch the edge of the matrix are included.
                            If diagonalRun >= minDiagonal Then
                                diagonalLines(diagonalRun - minDiagonal) += 1
                                diagonalLineCount += 1
                            End If
                            If verticalRun >= minVertical Then
                                verticalLines(verticalRun - minVertical) += 1
                                verticalLineCount += 1
                            End If
                        Next

                        ' Turns the histograms into totals. Points on lines are length times
                        ' count: three lines of length 4 add 12. Shannon entropy over the length
                        ' distribution is accumulated in base 2 and base e. The longest length is
                        ' the last non-empty slot, because the loop runs in ascending order.
                        For lengthIndex As Integer = 0 To diagonalLines.Length - 1
                            diagonalPoints += (lengthIndex + minDiagonal) * diagonalLines(lengthIndex)
                            If diagonalLines(lengthIndex) > 0 Then
                                diagonalLengthSum += CSng(lengthIndex + minDiagonal) * CSng(diagonalLines(lengthIndex))
                                Dim probability As Double = diagonalLines(lengthIndex) / diagonalLineCount
                                entropyBits += probability * Math.Log(probability, 2)
                                entropyNats += probability * Math.Log(probability)
                            End If
                            If diagonalLines(lengthIndex) > 0 Then
                                longestDiagonal = lengthIndex + minDiagonal
                            End If
                        Next
                        For lengthIndex As Integer = 0 To verticalLines.Length - 1
                            verticalPoints += (lengthIndex + minVertical) * verticalLines(lengthIndex)
                            If verticalLines(lengthIndex) > 0 Then
                                verticalLengthSum += CSng(lengthIndex + minVertical) * CSng(verticalLines(lengthIndex))
                            End If
                            If verticalLines(lengthIndex) > 0 Then
                                longestVertical = lengthIndex + minVertical
                            End If
                        Next
                        entropyBits = -entropyBits
                        entropyNats = -entropyNats
                        If diagonalLineCount <> 0 Then
                            diagonalLengthSum /= diagonalLineCount
                        End If
                        If verticalLineCount <> 0 Then
                            verticalLengthSum /= verticalLineCount
                        End If
                        ' The tail needs at least ten diagonal rates, so the grid must have 11 or
                        ' more cells. Smaller grids fail the index and land in the Catch.
                        For rateIndex As Integer = diagonalRates.Length - tailLength To diagonalRates.Length - 1
                            tailMean += diagonalRates(rateIndex)
                        Next
                        tailMean /= tailLength
                        ' Least-squares slope of the last ten rates against positions −4 to 5
                        ' (center 5). The denominator is 16+9+4+1+0+1+4+9+16+25 = 85, and the
                        ' slope is scaled by 1000.
                        Dim denominator As Single = 0
                        Dim center As Single = tailLength / 2.0F
                        For t As Integer = 0 To tailLength - 1
                            trend += (t + 1 - center) * (diagonalRates(diagonalRates.Length - tailLength + t) - tailMean)
                            denominator += (t + 1 - center) * (t + 1 - center)
                        Next
                        trend *= 1000
                        trend /= denominator
                        ' Recurrence rate is links over pairs: 495 links on a 100-cell grid give
                        ' 10%. Determinism and laminarity divide the points on diagonal and
                        ' vertical lines by the same link count.
                        Dim recurrenceRate As Double = CSng(recurrenceCount) / CSng(pairCount)
                        Dim determinism As Double = CSng(diagonalPoints) / CSng(recurrenceCount)
                        Dim averageDiagonal As Double = diagonalLengthSum
                        Dim longest As Integer = longestDiagonal
                        ' Divergence is the inverse of the longest diagonal line, or NaN when no
                        ' line reaches the minimum length.
                        Dim divergence As Double = If(longestDiagonal > 0, 1.0F / longestDiagonal, Single.NaN)
                        Dim entropy As Double = CSng(entropyBits)
                        Dim trendValue As Double = trend
                        Dim laminarity As Double = CSng(verticalPoints) / CSng(recurrenceCount)
                        Dim maxVertical As Integer = longestVertical
                        Dim trappingTime As Double = verticalLengthSum
                        GR = "" & Str(size) & ""
                        AppUtilities.Labels(51) = ""
                        AppUtilities.Labels(52) = "" & Replace(Format(recurrenceRate * 100, ""), ";", "") & ""
                        AppUtilities.Labels(53) = "" & Replace(Format(determinism * 100, ""), ";", "") & ""
                        ' The ratio of determinism to recurrence rate. The two percentage factors
                        ' cancel.
                        Dim ratio As Single = CSng(determinism * 100 / (recurrenceRate * 100))
                        AppUtilities.Labels(54) = "" & Replace(Format(ratio, ""), ";", "")
                        AppUtilities.Labels(55) = "" & Replace(Format(averageDiagonal, ""), ";", "")
                        AppUtilities.Labels(56) = "" & longest.ToString()
                        AppUtilities.Labels(57) = "" & Replace(Format(divergence, ""), ";", "")
                        AppUtilities.Labels(58) = "" & Replace(Format(entropy, ""), ";", "")
                        AppUtilities.Labels(59) = "" & Replace(Format(trendValue, ""), ";", "")
                        AppUtilities.Labels(60) = "" & Replace(Format(laminarity * 100, ""), ";", "") & ""
                        AppUtilities.Labels(61) = "" & maxVertical.ToString()
                        AppUtilities.Labels(62) = "" & Replace(Format(trappingTime, ""), ";", "")
                        ' Labels 51 to 62 are appended in order to GR, after the size line.
                        For labelIndex As Integer = 51 To 62
                            GR = GR & vbCrLf & AppUtilities.Labels(labelIndex)
                        Next
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    ' If the Try failed before GR was reassigned, this tail is added to whatever
                    ' GR already held.
                    GR = GR & "                   .........."
                    GR = GR & "                               "
                    GR = GR & "                             Tot=.........."
                    ReportBox.Text = GR
                    ReportBox.Height = 400
                    ReportBox.Visible = True
                    SummaryBox.Visible = False
                    ' Resets both axes to the full grid after the report is shown, the same as
                    ' clicking Button7.
                    Button7_Click(Nothing, Nothing)
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                End If
            End If
        End If

    End Sub

End Class
