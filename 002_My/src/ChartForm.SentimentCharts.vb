' Builds two bar charts on the shared TitledChart control from SQL query results, each query built
' around the upper-cased AppUtilities.Labels(19). PlotQueryResults takes at most the first 20
' rows, scales two score columns by 100, plots one subset and colours each point by how far its
' score falls short of 1. LoadAndPlotRecords counts the query's rows first, then fills three
' subsets whose first and third values add up to the row's fourth column. Both follow the same
' order: wait cursor, query, chart reset, data load, style defaults, reinitialize, formatting,
' refresh, then visibility and cursor restored.
Imports System.Text
Imports System.Reflection
Imports Gigasoft.ProEssentials.Enums

Partial Public NotInheritable Class ChartForm

    Inherits Form
#Region "Data Viewer: SENTIMENT"

    ''' <summary>
    '''     DATA READER: SENTIMENT ANALYSIS TABLE, WITH DATA FROM EACH DOCUMENT
    ''' </summary>
    Private Sub PlotQueryResults()

        AppUtilities.EndIndex = 5  ' SENTIMENT

        ' The cursor is forced back to Default and then to WaitCursor; every exit path below,
        ' including the early one for an empty result, sets it back to Default.
        Cursor.Current = Cursors.Default
        Cursor.Current = Cursors.WaitCursor

        ' The query is kept in the shared AppUtilities.CommandText, with the upper-cased label
        ' placed between two fixed fragments, and FillDataTable runs it on the next line.
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354065168) & UCase(AppUtilities.Labels(19)) & EnvironmentProbe.GetString(-354065396)

        Dim dt As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        Dim j As Integer
        Dim i As Integer = 20
        Dim vf As Single
        Dim vy() As Single
        Dim vn() As Single
        Dim vk() As String
        Dim vr() As Single

        ' i is the number of points to plot, capped at 20: 35 rows give 20 points, 7 rows give 7,
        ' and 0 rows end the method below.
        If dt.Rows.Count <= 20 Then i = dt.Rows.Count

        If i < 1 Then
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        TitledChart.Visible = False
        CustomMenuChart.Visible = False
        PepcoChart.Visible = False
        TitledChart.Visible = False

        ' Clears whatever the previous chart left on TitledChart before the subset and point
        ' counts are set again.
        TitledChart.PeFunction.Reinitialize()
        TitledChart.PeFunction.ReinitializeResetImage()
        TitledChart.PeFunction.Reset()

        ' The arrays are 1-based here: slot j holds row j-1, slot 0 is never used, and 51 slots
        ' cover the 20-point cap.
        ReDim vr(50)
        ReDim vy(50)
        ReDim vn(50)
        ReDim vk(50)

        j = 0

        Do
            j = j + 1

            ' Rows whose label column is empty are skipped, so their slot keeps an empty label and
            ' zero values.
            If dt.Rows.Item(j - 1).Item(1) <> String.Empty Then

                vk(j) = UCase(Trim(dt.Rows.Item(j - 1).Item(1)))

                ' Column 3 is treated as a fraction: 0.8 gives vr = 80 and vy = 100 - 80, about
                ' 20, which is the value used later to pick the bar colour.
                vf = CSng(dt.Rows.Item(j - 1).Item(3))
                vr(j) = vf * 100
                vf = CSng(1 - dt.Rows.Item(j - 1).Item(3))
                vy(j) = vf * 100

                ' Column 2 is also scaled by 100, and vn is the only series written to the chart
                ' data.
                vn(j) = dt.Rows.Item(j - 1).Item(2) * 100

            End If

            ' The loop visits exactly i rows; because i is at least 1 here, the test after the
            ' increment always ends it.
            If j = i Then Exit Do
        Loop

        TitledChart.PeData.Subsets = 3
        TitledChart.PeData.Points = i
        TitledChart.PeString.SubsetLabels(0) = EnvironmentProbe.GetString(-354064393)
        TitledChart.PeString.SubsetLabels(1) = EnvironmentProbe.GetString(-354064498)
        TitledChart.PeString.SubsetLabels(2) = EnvironmentProbe.GetString(-354064457)

        ' Point j-1 on the chart takes slot j, shifting the 1-based arrays back to the chart's
        ' 0-based indexes.
        For j = 1 To i
            TitledChart.PeString.PointLabels(j - 1) = vk(j)
            TitledChart.PeData.Y(0, j - 1) = vn(j)
        Next j

        AppUtilities.ApplyStyleSetting(TitledChart)

        ChartHelpers.ApplyChartDefaults(TitledChart)

        ' Reinitialize runs after the data and the style defaults are in place, before the plot
        ' formatting that follows.
        TitledChart.PeFunction.Reinitialize()

        ' ...................................................................format graph

        TitledChart.PePlot.Method = CType(18, GraphPlottingMethod)
        TitledChart.PeLegend.Style = CType(1, LegendStyle)
        TitledChart.PeLegend.Location = CType(0, LegendLocation)

        TitledChart.PeConfigure.ImageAdjustBottom = 50
        TitledChart.PeString.XAxisLabel = EnvironmentProbe.GetString(-354032587)
        TitledChart.PeString.YAxisLabel = EnvironmentProbe.GetString(-354032587)

        TitledChart.PeColor.QuickStyle = CType(4, QuickStyle)
        TitledChart.PeGrid.LineControl = CType(1, GridLineControl)

        TitledChart.PeUserInterface.Cursor.PromptTracking = False
        TitledChart.PeGrid.InFront = False

        ' The image is rebuilt before GetRectGraph so the rectangle is read from the layout set
        ' above.
        TitledChart.PeFunction.ReinitializeResetImage()

        Dim rectgraph As Rectangle = TitledChart.PeFunction.GetRectGraph()

        Dim de, le As Short

        de = rectgraph.Top
        le = rectgraph.Left
        Dim re, pe As Short
        re = rectgraph.Right
        pe = rectgraph.Bottom

        ' The annotation table sits 150 units left of the graph's right edge and 25 below its top;
        ' the rectangle's values are held in Short variables.
        TitledChart.PeAnnotation.Table.X = re - 150
        TitledChart.PeAnnotation.Table.Y = de + 25
        TitledChart.PeUserInterface.HotSpot.Point = True

        TitledChart.PeColor.SubsetColors(0) = Color.FromArgb(200, 255, 0, 0)
        TitledChart.PeColor.SubsetColors(1) = Color.FromArgb(255, 65, 105, 225)
        TitledChart.PeColor.SubsetColors(2) = Color.FromArgb(255, 192, 192, 192)

        TitledChart.PeString.MainTitle = EnvironmentProbe.GetString(-354280417) & UCase(AppUtilities.Labels(19)) & EnvironmentProbe.GetString(-354064531)

        TitledChart.PePlot.Option.GradientBars = 8

        TitledChart.PePlot.DataShadows = CType(2, DataShadows)
        TitledChart.PeGrid.Configure.ManualScaleControlY = CType(0, ManualScaleControl)
        TitledChart.PeGrid.Configure.ManualMaxY = 0.99

        TitledChart.PeFont.MainTitle.Font = EnvironmentProbe.GetString(-354030512)
        TitledChart.PeFont.SizeTitleCntl = 0.8!
        TitledChart.PeFont.MainTitle.Bold = True

        TitledChart.Visible = True

        ' .....................................................................bar values

        Dim k As Integer

        Try
            For j = 1 To i
                ' k starts at 0 and rises with j, so annotation k belongs to point position j = k
                ' + 1, drawn at height 0.1.
                TitledChart.PeAnnotation.Graph.X(k) = j
                TitledChart.PeAnnotation.Graph.Y(k) = 0.1
                ' Colour rule from vy: exactly 0 (column 3 equal to 1, or a skipped row) gives
                ' translucent red, up to 25 gives royal blue, anything higher gives silver; 0.8
                ' gives about 20, so blue.
                If vy(j) = 0 Then
                    TitledChart.PeColor.PointColors(0, k) = Color.FromArgb(200, 255, 0, 0)
                ElseIf vy(j) <= 25 Then
                    TitledChart.PeColor.PointColors(0, k) = Color.FromArgb(255, 65, 105, 225)
                Else
                    TitledChart.PeColor.PointColors(0, k) = Color.FromArgb(255, 192, 192, 192)
                End If
                TitledChart.PeAnnotation.Graph.Bold(k) = False
                TitledChart.PeAnnotation.Graph.InFront(k) = CType(1, AnnotationInFront)
                TitledChart.PeFont.GraphAnnotationTextSize = 1
                k += 1
                TitledChart.PeAnnotation.InFront = True
                TitledChart.PeAnnotation.Graph.Show = True
            Next j

        Catch ex As Exception
            ' Any failure while setting annotations or point colours is shown in full in a message
            ' box, and the method then goes on to finish the chart.
            MessageBox.Show(ex.ToString)
        End Try

        ' Set again outside the Try so graph annotations are shown even if the loop stopped early.
        TitledChart.PeAnnotation.Graph.Show = True

        TitledChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 255)
        TitledChart.PeColor.Desk = Color.FromArgb(255, 255, 255, 255)

        TitledChart.PeUserInterface.Dialog.PlotCustomization = True

        TitledChart.PeUserInterface.Menu.DataPrecision = CType(0, MenuControl)
        TitledChart.PeUserInterface.Menu.MarkDataPoints = CType(0, MenuControl)
        TitledChart.PeUserInterface.Menu.ShowLegend = CType(0, MenuControl)
        TitledChart.PeUserInterface.Menu.GraphPlusTable = CType(0, MenuControl)

        TitledChart.PeUserInterface.Dialog.PlotCustomization = False

        ' Repaints once every property has been set, before the control is made visible.
        TitledChart.Refresh()

        TitledChart.Visible = True

        Cursor.Current = Cursors.Default

        TitledChart.Visible = True
        CustomMenuChart.Visible = False

    End Sub

    ''' <summary>
    '''     Data reader; Considers only TERMS that express a SENTIMENT
    ''' </summary>
    Private Sub LoadAndPlotRecords()

        ' Reads term rows for the same Labels(19) value and plots up to 20 of them as three
        ' stacked series.
        Cursor.Current = Cursors.WaitCursor

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354133910) & UCase(AppUtilities.Labels(19)) & EnvironmentProbe.GetString(-354133008)

        AppUtilities.FileSizeBytes = 0
        ' FileSizeBytes is zeroed and passed to CountRows with the query; the value read back from
        ' it is then used as the row count.
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

        Dim i As Integer
        Dim j As Integer

        Dim dt As DataTable

        Dim l As Integer = 20

        ' l is the point count capped at 20; below 1 the user gets message 344 and the chart is
        ' left untouched.
        If AppUtilities.FileSizeBytes <= 20 Then l = CInt(AppUtilities.FileSizeBytes)

        If l < 1 Then
            MsgBox(AppUtilities.Messages(344), MsgBoxStyle.Exclamation, EnvironmentProbe.GetString(-354033533))
            Cursor.Current = Cursors.Default
            Exit Sub
        End If
        TitledChart.Visible = False

        TitledChart.PeFunction.Reinitialize()

        TitledChart.PeFunction.ReinitializeResetImage()

        TitledChart.PeFunction.Reset()

        Cursor.Current = Cursors.WaitCursor

        Dim vp(50) As Single
        Dim vt(50) As Single
        Dim pk(50) As Single

        Dim l1() As String

        ReDim l1(50)

        ' Slots 1 to 50 are cleared; slot 0 is never filled or read, matching the 1-based layout
        ' of the first method.
        For i = 1 To 50
            vp(i) = 0
            vt(i) = 0
            pk(i) = 0
            l1(i) = String.Empty
        Next i

        ' The query runs a second time through a SqlDataAdapter on the shared connection, this
        ' time to get the rows themselves.
        Dim ta As New System.Data.SqlClient.SqlDataAdapter(AppUtilities.CommandText, AppUtilities.Connection)

        dt = New DataTable

        ta.Fill(dt)

        ' Calls a public static method of the Visual Basic Strings module through reflection,
        ' naming the method by a string from GetString, with the first row's column 0 as its one
        ' argument, and keeps the result in Labels(10).
        AppUtilities.Labels(10) = CStr(GetType(Strings).InvokeMember(EnvironmentProbe.GetString(-354037125), _
            BindingFlags.InvokeMethod Or BindingFlags.Public Or BindingFlags.Static, _
            Nothing, Nothing, New Object() {dt.Rows.Item(0).Item(0)}))

        ' Reads rows 0 to l-1, so the table must still hold at least l rows, as counted by
        ' CountRows.
        For j = 0 To l - 1

            l1(j + 1) = CStr(GetType(Strings).InvokeMember(EnvironmentProbe.GetString(-354037125), _
                BindingFlags.InvokeMethod Or BindingFlags.Public Or BindingFlags.Static, _
                Nothing, Nothing, New Object() {dt.Rows.Item(j).Item(1)}))

            ' vp + vt always equals column 3: with column 2 = 0 and column 3 = 5 the values are 1
            ' and 4; with column 2 = 3 they are 3 and 2.
            If dt.Rows.Item(j).Item(2) = 0 Then
                vp(j + 1) = 1
                vt(j + 1) = dt.Rows.Item(j).Item(3) - 1
            Else
                vp(j + 1) = dt.Rows.Item(j).Item(2)
                vt(j + 1) = dt.Rows.Item(j).Item(3) - dt.Rows.Item(j).Item(2)
            End If
            ' pk is always zero, so subset 1 is present in the chart but holds no height.
            pk(j + 1) = 0
        Next

        ' ....................................................................... assign values

        TitledChart.Visible = False

        TitledChart.PeFunction.Reinitialize()
        TitledChart.PeFunction.ReinitializeResetImage()
        TitledChart.PeFunction.Reset()

        TitledChart.PeData.Subsets = 3
        TitledChart.PeData.Points = l
        TitledChart.PeString.SubsetLabels(0) = EnvironmentProbe.GetString(-354133078)
        TitledChart.PeString.SubsetLabels(1) = EnvironmentProbe.GetString(-354133168)
        TitledChart.PeString.SubsetLabels(2) = EnvironmentProbe.GetString(-354133157)

        TitledChart.Visible = False

        ' Subsets 0, 1 and 2 take vp, pk and vt for each point, again shifting slot j to chart
        ' index j-1.
        For j = 1 To l
            TitledChart.PeString.PointLabels(j - 1) = l1(j)
            TitledChart.PeData.Y(0, j - 1) = vp(j)
            TitledChart.PeData.Y(1, j - 1) = pk(j)
            TitledChart.PeData.Y(2, j - 1) = vt(j)
        Next j

        AppUtilities.ApplyStyleSetting(TitledChart)

        ChartHelpers.ApplyChartDefaults(TitledChart)

        TitledChart.PeFunction.Reinitialize()
        TitledChart.PeFunction.ReinitializeResetImage()

        ' ............................................................................ graph

        TitledChart.PePlot.Method = CType(18, GraphPlottingMethod)
        TitledChart.PeLegend.Style = CType(1, LegendStyle)
        TitledChart.PeLegend.Location = CType(0, LegendLocation)

        TitledChart.PeConfigure.ImageAdjustBottom = 50

        TitledChart.PeString.XAxisLabel = EnvironmentProbe.GetString(-354032587)
        TitledChart.PeString.YAxisLabel = EnvironmentProbe.GetString(-354032587)

        TitledChart.PeColor.QuickStyle = CType(4, QuickStyle)
        TitledChart.PeColor.Desk = Color.FromArgb(255, 255, 248, 220)   ' comsilk
        TitledChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 248, 220)   ' comsilk
        TitledChart.PeColor.GraphForeground = Color.FromArgb(255, 76, 61, 139)      ' darkslateblue

        TitledChart.PeGrid.LineControl = CType(1, GridLineControl)
        TitledChart.PeGrid.InFront = False

        TitledChart.PeFunction.ReinitializeResetImage()

        Dim rectgraph As Rectangle = TitledChart.PeFunction.GetRectGraph()

        Dim de, le As Short

        de = rectgraph.Top
        le = rectgraph.Left
        Dim re, pe As Short
        re = rectgraph.Right
        pe = rectgraph.Bottom

        TitledChart.PeAnnotation.Table.X = re - 150
        TitledChart.PeAnnotation.Table.Y = de + 25
        TitledChart.PeUserInterface.HotSpot.Point = True

        TitledChart.PeColor.SubsetColors(0) = Color.FromArgb(180, 255, 0, 0)
        TitledChart.PeColor.SubsetColors(1) = Color.FromArgb(180, 255, 0, 0)
        TitledChart.PeColor.SubsetColors(2) = Color.FromArgb(180, 192, 192, 192)

        ' Str adds a leading space before a non-negative number, so 20 points put " 20" into the
        ' title.
        TitledChart.PeString.MainTitle = EnvironmentProbe.GetString(-354280402) & UCase(AppUtilities.Labels(19)) & EnvironmentProbe.GetString(-354133234) & _
                                              Str(l) & EnvironmentProbe.GetString(-354133219)
        TitledChart.PeFont.SizeTitleCntl = 0.8!

        TitledChart.PeFont.MainTitle.Font = EnvironmentProbe.GetString(-354030512)
        TitledChart.PeFont.MainTitle.Bold = True

        TitledChart.PePlot.Option.GradientBars = 8

        TitledChart.PePlot.DataShadows = CType(2, DataShadows)

        ' Fixed Y-axis scaling is applied only when the shared LastErrorCode equals 1; otherwise
        ' the scale set by the defaults above is kept.
        If AppUtilities.LastErrorCode = 1 Then
            TitledChart.PeGrid.Configure.ManualScaleControlY = CType(2, ManualScaleControl)
            TitledChart.PeGrid.Configure.ManualMaxY = 0.999
        End If

        TitledChart.PeFont.MainTitle.Font = EnvironmentProbe.GetString(-354030512)

        TitledChart.PeUserInterface.Dialog.PlotCustomization = True
        TitledChart.PeUserInterface.Menu.DataPrecision = CType(0, MenuControl)
        TitledChart.PeUserInterface.Menu.MarkDataPoints = CType(0, MenuControl)
        TitledChart.PeUserInterface.Menu.ShowLegend = CType(0, MenuControl)
        TitledChart.PeUserInterface.Menu.GraphPlusTable = CType(0, MenuControl)

        TitledChart.PeUserInterface.Dialog.PlotCustomization = False

        ' A last Reinitialize applies the formatting before Refresh repaints and the chart is
        ' shown.
        TitledChart.PeFunction.Reinitialize()

        TitledChart.Refresh()

        TitledChart.Visible = True
        Cursor.Current = Cursors.Default
        PepcoChart.Visible = False

    End Sub

#End Region

End Class
