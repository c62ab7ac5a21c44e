' Builds the bar chart on ChartPego13 when ComboBox37 changes, assigns each point to its nearest
' centroid when Button07 is clicked, and turns ProEssentials custom-menu clicks into filter
' refreshes. The chart handler has two modes. One reads per-row counts and plots each column as
' its share of the row total. The other plots a FileIndex-by-PageCount value table as plain bars.
' The clustering handler loads a point matrix, measures squared distances to centroids from
' KMeansEngine.InitializeCentroids, and bulk-copies the assignments. It runs the follow-up
' statements and export only when the row count check passes. State is shared through AppUtilities
' fields such as CommandText, FileIndex, PageCount, ZoomLevel, RedValue and LastErrorCode.
Imports System.Data.OleDb
Imports Gigasoft.ProEssentials.Enums
Imports Syncfusion.XlsIO
Imports System.Math
Imports System.Web.Script.Serialization
Imports System.IO.Path
Imports System.Globalization.CultureInfo
Imports Microsoft.VisualBasic.CompilerServices

Partial Friend NotInheritable Class MainForm6
    Inherits Form

    ''' <summary>
    ''' Redraws ChartPego13 from the current ComboBox37 selection and leaves it as the only visible
    ''' chart, with Button12 enabled and Button39 disabled.
    ''' </summary>
    Private Sub RefreshChart(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox37.SelectedIndexChanged

        Dim wCol As Integer
        Dim tempA() As Integer
        Dim dt_P, dt_Words, dt_Values As DataTable
        Dim st, cStrWords As String
        Dim wording_Max, cNumWords, wording_P, column_count, es As Integer
        Dim iTemp1, iCol, iPosition As Integer
        Dim sum_a As String
        Dim x_start, y_start, x_end, y_end As Short
        Dim n_temp As Rectangle

        ' All work is gated on IsTrialMode; when it is False the handler returns without touching
        ' the charts.
        If AppUtilities.IsTrialMode = True Then

            dt_P = New DataTable

            ' The selection is compared with Messages(720) minus its first three characters (Mid
            ' from position 4). Any other text takes the database branch. This same comparison is
            ' repeated three more times below, so all four must stay identical.
            If ComboBox37.Text <> Mid(AppUtilities.Messages(720), 4, Len(AppUtilities.Messages(720))) Then

                ' st is a prefix plus the combo text. cStrWords is st without its first character,
                ' and cNumWords (st's full length) later becomes the offset used to cut point
                ' labels.
                st = EnvironmentProbe.GetText(-354029368) & ComboBox37.Text
                cNumWords = Len(st)
                cStrWords = Mid(st, 2, cNumWords)
                ' Single quotes are doubled so the selection can sit inside an SQL string literal.
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353931404) & cStrWords.Replace("'", "''") & EnvironmentProbe.GetText(-353931507)
                dt_Words = AppUtilities.FillDataTable(AppUtilities.CommandText)

                ' Only the last row of dt_Words is inspected, so the query is expected to return
                ' at least one row.
                wording_Max = dt_Words.Rows.Count - 1 ' Maximum Words exists into DB
                sum_a = Microsoft.VisualBasic.Left(CStr(dt_Words.Rows(wording_Max).Item(0)), 3)

                ' When the first three characters match, the label offset becomes 3 and st is
                ' replaced before the main query is built.
                If sum_a = EnvironmentProbe.GetText(-353931484) Then

                    cNumWords = 3
                    st = EnvironmentProbe.GetText(-353931474)

                End If

                ' This check runs after the previous override, so it also sees the st chosen
                ' there; its replacement recomputes cNumWords from the new text.
                If st = EnvironmentProbe.GetText(-353931472) Then

                    st = EnvironmentProbe.GetText(-353931583)
                    cNumWords = Len(st)

                End If

                ' Str puts a leading space before non-negative numbers, so the offset enters the
                ' SQL as e.g. " 3".
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353931564) & Str(cNumWords) & EnvironmentProbe.GetText(-353931600) & st.Replace("'", "''") & EnvironmentProbe.GetText(-353931708)
                dt_P = AppUtilities.FillDataTable(AppUtilities.CommandText)

                wording_Max = dt_P.Rows.Count - 1
                wording_P = dt_P.Rows.Count
                column_count = dt_P.Columns.Count

                ' More than 30 rows aborts with a message before any chart is reset, keeping the
                ' current display.
                If wording_P > 30 Then
                    MsgBox(AppUtilities.Messages(647) & UCase(cStrWords) & AppUtilities.Messages(146) & Str(wording_P) & EnvironmentProbe.GetText(-353931665) & AppUtilities.Messages(527))
                    Exit Sub
                End If

                ' Up to two trailing columns with specific names are dropped from column_count.
                ' The second test looks at the new last column, so the order of the two checks
                ' matters.
                If dt_P.Columns(column_count - 1).ColumnName = EnvironmentProbe.GetText(-353931662) Then
                    column_count = column_count - 1
                End If

                If dt_P.Columns(column_count - 1).ColumnName = EnvironmentProbe.GetText(-353931769) Then
                    column_count = column_count - 1
                End If

                ' tempA is 1-based: tempA(r + 1) holds the total for data row r. Column 0 is
                ' skipped because it carries the row label.
                ReDim tempA(wording_P)

                For _rowIndex = 0 To (wording_P - 1)

                    For wCol = 1 To (column_count - 1)
                        ' Only positive cells are summed, so a negative or zero value never lowers
                        ' the denominator used below.
                        If dt_P.Rows(_rowIndex).Item(wCol) > 0 Then
                            tempA(_rowIndex + 1) += dt_P.Rows(_rowIndex).Item(wCol)
                        End If
                    Next

                Next

            End If

            ' All charts are hidden and ChartPego13 is reset before LayoutControls re-lays the
            ' form, then reinitialized so the new data starts from a clean state.
            Me.Label38.Visible = False
            Me.ChartPego13.Visible = False
            Me.ChartPepco30.Visible = False
            Me.ChartPesgo15.Visible = False
            Me.ChartPe3do14.Visible = False

            Me.ChartPego13.PeFunction.Reset()

            LayoutControls(Me, New System.EventArgs)

            Me.ChartPego13.PeFunction.Reinitialize()
            Me.ChartPego13.PeFunction.ReinitializeResetImage()
            Me.ChartPego13.PeFunction.Reset()

            If ComboBox37.Text <> Mid(AppUtilities.Messages(720), 4, Len(AppUtilities.Messages(720))) Then

                ' One subset per data column (column 0 excluded) and one point per row.
                Me.ChartPego13.PeData.Subsets = column_count - 1
                Me.ChartPego13.PeData.Points = wording_P

                For _rowIndex = 1 To column_count - 1

                    For iTemp1 = 0 To wording_P - 1

                        ' The label is column 0 with its first cNumWords + 1 characters cut off.
                        ' With cNumWords 3 and text "abc_xyz", Mid from position 5 gives "xyz".
                        iPosition = Len(dt_P.Rows(iTemp1).Item(0))
                        Me.ChartPego13.PeString.PointLabels(iTemp1) = Mid(dt_P.Rows(iTemp1).Item(0), cNumWords + 2, iPosition)

                        ' Each cell is divided by its row total. Row values 2, 3 and 5 (total 10)
                        ' become 0.2, 0.3 and 0.5, which BarStackedPercent stacks to the full bar.
                        _currentValue = dt_P.Rows(iTemp1).Item(_rowIndex) / tempA(iTemp1 + 1)
                        Me.ChartPego13.PeData.Y(_rowIndex - 1, iTemp1) = _currentValue

                    Next

                Next

                For es = 0 To column_count - 2
                    ' Subset labels are numbered from 1; Str adds a space between the prefix and
                    ' the number.
                    Me.ChartPego13.PeString.SubsetLabels(es) = EnvironmentProbe.GetText(-353933069) & Str(es + 1)
                Next

            Else

                ' Table mode: one subset per page (PageCount) and one point per file (FileIndex).
                Me.ChartPego13.PeData.Subsets = AppUtilities.PageCount
                Me.ChartPego13.PeData.Points = AppUtilities.FileIndex

                For _rowIndex = 1 To AppUtilities.FileIndex
                    ' Trim turns the integer into text, CDbl back into a number, and Str then Trim
                    ' again, so point 3 is labelled with the prefix followed by "3".
                    Me.ChartPego13.PeString.PointLabels(_rowIndex - 1) = EnvironmentProbe.GetText(-353933069) & Trim(Str(CDbl(Trim(_rowIndex))))
                Next

                ' dt_Values needs at least FileIndex rows and PageCount + 2 columns; columns 0 and
                ' 1 are skipped by the loop below.
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353931765)
                dt_Values = AppUtilities.FillDataTable(AppUtilities.CommandText)

                For _rowIndex = 0 To AppUtilities.FileIndex - 1

                    For iCol = 2 To AppUtilities.PageCount + 1

                        ' A shared Math method, whose name comes from GetText, is called
                        ' late-bound with the cell as its only argument, and the result is
                        ' narrowed to Single.
                        _currentValue = CSng(NewLateBinding.LateGet(Nothing, GetType(Math), EnvironmentProbe.GetText(-354047922), New Object() {dt_Values.Rows(_rowIndex)(iCol)}, Nothing, Nothing, Nothing))

                        Me.ChartPego13.PeData.Y(iCol - 2, _rowIndex) = _currentValue

                    Next

                Next

                ' column_count is reused here so the subset-label loop covers every page.
                column_count = AppUtilities.PageCount

                For es = 0 To column_count - 1
                    Me.ChartPego13.PeString.SubsetLabels(es) = EnvironmentProbe.GetText(-353938959) & Str(es + 1)
                Next

            End If

            ' RowTotal and PlotLabel are form fields reset on every redraw.
            RowTotal = 0
            PlotLabel = EnvironmentProbe.GetText(-354074382)

            ' Shared style and chart defaults are applied before Reinitialize, so the settings
            ' that follow override them.
            AppUtilities.ApplyStyleSetting(Me.ChartPego13)
            ChartHelpers.ApplyChartDefaults(Me.ChartPego13)

            Me.ChartPego13.PeFunction.Reinitialize()

            If ComboBox37.Text <> Mid(AppUtilities.Messages(720), 4, Len(AppUtilities.Messages(720))) Then

                ' The database branch stacks the row fractions to 100% per point; table mode draws
                ' side-by-side bars.
                Me.ChartPego13.PePlot.Method = GraphPlottingMethod.BarStackedPercent

            Else
                ' Vertical_Bar
                Me.ChartPego13.PePlot.Method = GraphPlottingMethod.Bar
            End If

            ' Fixed colors are assigned by subset index for subsets 0 through 15.
            Me.ChartPego13.PeColor.SubsetColors(0) = Color.FromArgb(255, 255, 0, 0) ' Red

            Me.ChartPego13.PeColor.SubsetColors(1) = Color.FromArgb(255, 0, 255, 0) ' Green

            Me.ChartPego13.PeColor.SubsetColors(2) = Color.FromArgb(255, 255, 255, 0) ' Yellow

            Me.ChartPego13.PeColor.SubsetColors(3) = Color.FromArgb(255, 0, 0, 255) ' Blue

            Me.ChartPego13.PeColor.SubsetColors(4) = Color.FromArgb(255, 255, 0, 255) ' Magenta

            Me.ChartPego13.PeColor.SubsetColors(5) = Color.FromArgb(255, 0, 255, 255) ' Cyan

            Me.ChartPego13.PeColor.SubsetColors(6) = Color.FromArgb(255, 192, 192, 192) ' Light Gray

            Me.ChartPego13.PeColor.SubsetColors(7) = Color.FromArgb(255, 148, 0, 0) ' Dark Red

            Me.ChartPego13.PeColor.SubsetColors(8) = Color.FromArgb(255, 0, 148, 0) ' Dark Green

            Me.ChartPego13.PeColor.SubsetColors(9) = Color.FromArgb(255, 148, 148, 0) ' Dark Yellow

            Me.ChartPego13.PeColor.SubsetColors(10) = Color.FromArgb(255, 0, 148, 148) ' Dark Cyan

            Me.ChartPego13.PeColor.SubsetColors(11) = Color.FromArgb(255, 0, 122, 122) ' Dark Cyan

            Me.ChartPego13.PeColor.SubsetColors(12) = Color.FromArgb(255, 0, 100, 0) ' Dark Green

            Me.ChartPego13.PeColor.SubsetColors(13) = Color.FromArgb(255, 139, 0, 139) ' Dark Magenta

            Me.ChartPego13.PeColor.SubsetColors(14) = Color.FromArgb(255, 75, 0, 130) ' Dark Purple

            Me.ChartPego13.PeColor.SubsetColors(15) = Color.FromArgb(255, 255, 215, 0) ' Gold

            Me.ChartPego13.PeLegend.Style = LegendStyle.OneLine
            Me.ChartPego13.PeLegend.Location = LegendLocation.Top

            Me.ChartPego13.PeConfigure.ImageAdjustBottom = 50

            ' Both axis labels are set from the same GetText value.
            Me.ChartPego13.PeString.XAxisLabel = EnvironmentProbe.GetText(-354032587) ' set X axis label
            Me.ChartPego13.PeString.YAxisLabel = EnvironmentProbe.GetText(-354032587) ' set Y axis label

            Me.ChartPego13.PeColor.QuickStyle = QuickStyle.LightNoBorder

            Me.ChartPego13.PeGrid.LineControl = GridLineControl.None

            Me.ChartPesgo15.PeUserInterface.Cursor.PromptTracking = False
            Me.ChartPego13.PeGrid.InFront = False
            ' Shows the graph together with its data table.
            Me.ChartPego13.PeTable.Show = GraphPlusTable.Both

            ' The image is rebuilt before GetRectGraph is read, so the rectangle is computed with
            ' the settings above.
            Me.ChartPego13.PeFunction.ReinitializeResetImage()

            ' Color and adjust table when in graph-table
            n_temp = Me.ChartPego13.PeFunction.GetRectGraph()

            ' CShort throws an overflow if a rectangle edge exceeds 32767.
            y_start = CShort(n_temp.Top)
            x_start = CShort(n_temp.Left)
            x_end = CShort(n_temp.Right)
            y_end = CShort(n_temp.Bottom)

            ' The table annotation is anchored 150 units left of the graph's right edge and 25
            ' below its top, in the units GetRectGraph returns.
            Me.ChartPego13.PeAnnotation.Table.X = x_end - 150
            Me.ChartPego13.PeAnnotation.Table.Y = y_start + 25

            If ComboBox37.Text <> Mid(AppUtilities.Messages(720), 4, Len(AppUtilities.Messages(720))) Then
                ' The title embeds the upper-cased selection; table mode instead embeds the
                ' trimmed Messages(720) text.
                Me.ChartPego13.PeString.MainTitle = (AppUtilities.Messages(1154)) & UCase(ComboBox37.Text) & (EnvironmentProbe.GetText(-354041183))
            Else
                Me.ChartPego13.PeString.MainTitle = (AppUtilities.Messages(266)) & (EnvironmentProbe.GetText(-354060952)) & Mid(AppUtilities.Messages(720), 4, Len(AppUtilities.Messages(720))) & (EnvironmentProbe.GetText(-353939067))
            End If

            Me.ChartPego13.PePlot.Option.GradientBars = 8

            ' draw up shadows on bar charts
            Me.ChartPego13.PePlot.DataShadows = DataShadows.ThreeDimensional

            Me.ChartPego13.PeFont.MainTitle.Font = EnvironmentProbe.GetText(-354030512)
            Me.ChartPego13.PeFont.SizeTitleCntl = 0.8F
            Me.ChartPego13.PeFont.MainTitle.Bold = True

            Me.ChartPego13.PeUserInterface.Dialog.PlotCustomization = True

            Me.ChartPego13.PeUserInterface.Menu.DataPrecision = MenuControl.Hide
            Me.ChartPego13.PeUserInterface.Menu.MarkDataPoints = MenuControl.Hide
            Me.ChartPego13.PeUserInterface.Menu.ShowLegend = MenuControl.Hide
            Me.ChartPego13.PeUserInterface.Menu.GraphPlusTable = MenuControl.Hide

            Me.ChartPepco30.Visible = False
            Me.ChartPesgo15.Visible = False
            Me.ChartPe3do14.Visible = False

            ' With IsAnimated set, the desk and graph background are forced to white, overriding
            ' QuickStyle.
            If AppUtilities.IsAnimated = True Then
                Me.ChartPego13.PeColor.Desk = Color.White
                Me.ChartPego13.PeColor.GraphBackground = Color.White
            End If
            Me.ChartPego13.Visible = True
            Me.Button12.Enabled = True
            Me.Button39.Enabled = False

            ' StartIndex 3 is set only after a full redraw.
            AppUtilities.StartIndex = 3

        End If

    End Sub

    ''' <summary>
    ''' Loads one point per file, assigns each point to the nearest of FileIndex centroids, stores
    ''' the assignments, and continues only if the row count check passes.
    ''' </summary>
    Private Sub RunClustering(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button07.Click

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' Auto-save stays off during the run and is switched on only just before
        ' LoadAndExportData; on the failure path it remains False.
        AppUtilities.IsAutoSave = False

        ' ZoomLevel becomes the number of dimensions per point (PageCount) and TabIndex the number
        ' of points (FileIndex).
        AppUtilities.ZoomLevel = AppUtilities.PageCount
        AppUtilities.TabIndex = AppUtilities.FileIndex

        Dim sum_a As String
        Dim k, n, m, y, c, v As Integer
        Dim Mean() As Double
        Dim iSequence As Short()
        Dim Dimension() As Short
        Dim PointXDim(,) As Double
        Dim dt_V, dt_Save As DataTable
        Dim rowSave As DataRow
        Dim CentroidDistance As Double
        Dim ClusterMeans(,) As Double ' saving the point values
        Dim dt_Clean As Data.DataTable

        ' ClusterMeans is indexed from 1 in both axes and holds FileIndex centroids, the same
        ' count as the points.
        ReDim ClusterMeans(AppUtilities.TabIndex, AppUtilities.ZoomLevel)

        KMeansEngine.InitializeCentroids(AppUtilities.FileIndex, ClusterMeans)

        sum_a = EnvironmentProbe.GetText(-353939043)
        AppUtilities.RunConditionalUpdate(sum_a)

        AppUtilities.CommandText = EnvironmentProbe.GetText(-353939029)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' PointXDim row r holds point r (1-based), column d holds dimension d.
        ReDim PointXDim(AppUtilities.FileIndex, AppUtilities.ZoomLevel)

        ReDim iSequence(AppUtilities.FileIndex)

        ' With RedValue 2, each point is the average of all rows tagged with its index; otherwise
        ' each row is read directly as one point.
        If AppUtilities.RedValue = 2 Then

            ' CommandText is set for TopMargin values 1 to 4; for any other value it keeps
            ' whatever text was last assigned.
            If AppUtilities.TopMargin = 1 Or AppUtilities.TopMargin = 3 Then

                AppUtilities.CommandText = EnvironmentProbe.GetText(-353939231)

            End If

            If AppUtilities.TopMargin = 2 Then

                AppUtilities.CommandText = EnvironmentProbe.GetText(-353939231)

            End If

            If AppUtilities.TopMargin = 4 Then

                AppUtilities.CommandText = EnvironmentProbe.GetText(-353939231)

            End If

            dt_Clean = AppUtilities.FillDataTable(AppUtilities.CommandText)

            For _rowIndex = 0 To dt_Clean.Rows.Count - 1

                For k = 4 To AppUtilities.ZoomLevel + 3

                    ' Column 1 gives the point's index. Columns 4 to ZoomLevel + 3 are summed into
                    ' dimensions 1 to ZoomLevel; with ZoomLevel 2, columns 4 and 5 feed dimensions
                    ' 1 and 2.
                    PointXDim(Val(dt_Clean.Rows(_rowIndex).Item(1)), k - 3) += dt_Clean.Rows(_rowIndex).Item(k)

                Next

                ' Counts the rows per point so the sums can be averaged below.
                iSequence(dt_Clean.Rows(_rowIndex).Item(1)) += 1

            Next

            For _rowIndex = 1 To AppUtilities.FileIndex

                For v = 1 To AppUtilities.ZoomLevel

                    ' Sums become means: sums 6 and 9 over 3 rows give 2 and 3.
                    PointXDim(_rowIndex, v) = PointXDim(_rowIndex, v) / iSequence(_rowIndex)

                Next

            Next

        Else

            AppUtilities.CommandText = EnvironmentProbe.GetText(-353939403)
            dt_V = AppUtilities.FillDataTable(AppUtilities.CommandText)

            For _rowIndex = 0 To dt_V.Rows.Count - 1

                For y = 2 To AppUtilities.ZoomLevel + 1

                    ' Row r becomes point r + 1, and columns 2 to ZoomLevel + 1 map to dimensions
                    ' 1 to ZoomLevel.
                    PointXDim(_rowIndex + 1, y - 1) = dt_V.Rows(_rowIndex).Item(y)

                Next

            Next

        End If

        ' This same GetText value is later the BulkCopyValue target, so it is prepared here before
        ' the assignments are written.
        sum_a = EnvironmentProbe.GetText(-353935087)
        AppUtilities.RunConditionalUpdate(sum_a)

        AppUtilities.CommandText = EnvironmentProbe.GetText(-353938522)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ReDim Dimension(AppUtilities.FileIndex)

        For _rowIndex = 1 To AppUtilities.FileIndex

            ' Mean is reallocated for every point so its per-centroid totals start at zero. It
            ' holds squared distances, not means.
            ReDim Mean(AppUtilities.FileIndex)

            For m = 1 To AppUtilities.FileIndex

                For n = 1 To AppUtilities.ZoomLevel

                    ' Squared Euclidean distance: point (1, 2) against centroid (4, 6) gives 9 +
                    ' 16 = 25.
                    Mean(m) = Mean(m) + (PointXDim(_rowIndex, n) - ClusterMeans(m, n)) ^ 2

                Next

            Next

            ' The strict < keeps the lowest-numbered centroid on ties. If every distance is 999999
            ' or more, the point's cluster stays 0.
            CentroidDistance = 999999

            For c = 1 To AppUtilities.FileIndex
                If Mean(c) < CentroidDistance Then
                    CentroidDistance = Mean(c)
                    Dimension(_rowIndex) = CType(c, Short)
                End If
            Next

        Next

        ' One row per point: its 1-based index and its assigned cluster number.
        dt_Save = New DataTable

        dt_Save.Columns.Add(EnvironmentProbe.GetText(-353938582))
        dt_Save.Columns.Add(EnvironmentProbe.GetText(-353938562))

        For _rowIndex = 1 To AppUtilities.FileIndex

            rowSave = dt_Save.NewRow()

            rowSave(EnvironmentProbe.GetText(-353938582)) = _rowIndex
            rowSave(EnvironmentProbe.GetText(-353938562)) = Dimension(_rowIndex)
            dt_Save.Rows.Add(rowSave)

        Next

        AppUtilities.BulkCopyValue(dt_Save, EnvironmentProbe.GetText(-353935087))

        _rowIndex = 0

        ' FileSizeBytes is zeroed and then read back after CountRows, which leaves the counted
        ' rows there.
        AppUtilities.CommandText = EnvironmentProbe.GetText(-353938685)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

        _rowIndex = CInt(AppUtilities.FileSizeBytes)

        ' Fewer counted rows than points ends the run: both prepared updates are repeated in
        ' reverse order and Button07 is disabled.
        If _rowIndex < AppUtilities.FileIndex Then

            MsgBox((AppUtilities.Messages(1561)) & EnvironmentProbe.GetText(-353938733) & (AppUtilities.Messages(1562)) & EnvironmentProbe.GetText(-354108132) & (AppUtilities.Messages(1563)) & EnvironmentProbe.GetText(-354028877))

            _rowIndex = 0
            Me.Button07.Enabled = False
            sum_a = EnvironmentProbe.GetText(-353935087)
            AppUtilities.RunConditionalUpdate(sum_a)
            sum_a = EnvironmentProbe.GetText(-353939043)
            AppUtilities.RunConditionalUpdate(sum_a)

            System.Windows.Forms.Cursor.Current = Cursors.Default

        Else

            _rowIndex = 0

            ' Success path: one conditional update, then four statements, run in this fixed order
            ' before the optional RedValue 1 steps.
            sum_a = EnvironmentProbe.GetText(-353934980)
            AppUtilities.RunConditionalUpdate(sum_a)

            AppUtilities.CommandText = EnvironmentProbe.GetText(-353938713)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            AppUtilities.CommandText = EnvironmentProbe.GetText(-353937983)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            AppUtilities.CommandText = EnvironmentProbe.GetText(-353937934)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            AppUtilities.CommandText = EnvironmentProbe.GetText(-353938234)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' RedValue 1 adds steps both before and after the export; the update with
            ' GetText(-354040427) runs on both sides of it.
            If AppUtilities.RedValue = 1 Then

                sum_a = EnvironmentProbe.GetText(-353935060)
                AppUtilities.RunConditionalUpdate(sum_a)
                sum_a = EnvironmentProbe.GetText(-353938251)
                AppUtilities.RunConditionalUpdate(sum_a)

                AppUtilities.CommandText = EnvironmentProbe.GetText(-353938365)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = EnvironmentProbe.GetText(-353937507)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                sum_a = EnvironmentProbe.GetText(-354040427)
                AppUtilities.RunConditionalUpdate(sum_a)
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353937664)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            End If

            AppUtilities.IsAutoSave = True
            ' The export runs with IsAutoSave True, which was held False until this point.
            LoadAndExportData()

            If AppUtilities.RedValue = 1 Then

                sum_a = EnvironmentProbe.GetText(-354040427)
                AppUtilities.RunConditionalUpdate(sum_a)
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353937698)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                sum_a = EnvironmentProbe.GetText(-353938251)
                AppUtilities.RunConditionalUpdate(sum_a)

            End If

            MsgBox((AppUtilities.Messages(1564)) & EnvironmentProbe.GetText(-354028877))

            ' Calls OnOpenHelpClick as if Button03 had been clicked.
            Me.OnOpenHelpClick(Me.Button03, New System.EventArgs)

            System.Windows.Forms.Cursor.Current = Cursors.Default
            ' Button07 is disabled after either outcome, so clustering cannot be rerun until other
            ' code enables it again.
            Me.Button07.Enabled = False

        End If

    End Sub

#Region "  Sub HandleViewMenu "

    ''' <summary>
    ''' For main menu 0, submenu 1 sets LastErrorCode 0 and any other submenu sets 75, then
    ''' OnFilterChanged refreshes with ComboBox20 as sender. Other main menus do nothing.
    ''' </summary>
    Private Sub HandleViewMenu(ByVal sender As Object, ByVal e As Gigasoft.ProEssentials.EventArg.CustomMenuEventArgs)

        ' Main menu item #1 was clicked 

        If e.MenuIndex = 0 Then

            ' Sub menu item #2 was clicked 

            If e.SubmenuIndex = 1 Then

                ' If Yes, disable option

                AppUtilities.LastErrorCode = 0
                OnFilterChanged(Me.ComboBox20, New System.EventArgs)

            Else

                ' If No, enable option
                AppUtilities.LastErrorCode = 75
                OnFilterChanged(Me.ComboBox20, New System.EventArgs)

            End If

        End If

    End Sub

#End Region

    ''' <summary>
    ''' ChartPesgo15's custom menu. Menu 0 runs PromptAndApplySelection on submenu 1 and otherwise
    ''' exits. Menu 1 maps submenu 1 to LastErrorCode 75 and anything else to 0, the reverse of
    ''' HandleViewMenu. Menu 2 maps submenu 1 to 0 and anything else to 2.
    ''' </summary>
    Private Sub HandleMenuCommand(ByVal sender As Object, ByVal e As Gigasoft.ProEssentials.EventArg.CustomMenuEventArgs) Handles ChartPesgo15.PeCustomMenu

        If e.MenuIndex = 0 Then

            If e.SubmenuIndex = 1 Then

                ' After this call control falls through to the later checks, which do not match
                ' MenuIndex 0.
                PromptAndApplySelection()

            Else

                Exit Sub

            End If

        End If

        If e.MenuIndex = 1 Then

            If e.SubmenuIndex = 1 Then

                AppUtilities.LastErrorCode = 75
                OnFilterChanged(Me.ComboBox20, New System.EventArgs)

            Else

                AppUtilities.LastErrorCode = 0
                OnFilterChanged(Me.ComboBox20, New System.EventArgs)
                Exit Sub

            End If

        End If

        If e.MenuIndex = 2 Then

            If e.SubmenuIndex = 1 Then
                AppUtilities.LastErrorCode = 0
            Else
                AppUtilities.LastErrorCode = 2
            End If

            ' Menu 2 refreshes the filter for both submenu choices once LastErrorCode is set.
            OnFilterChanged(Me.ComboBox20, New System.EventArgs)

        End If

    End Sub

End Class
