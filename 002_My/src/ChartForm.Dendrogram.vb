' Draws a dendrogram on the ProEssentials TitledChart from query results. One data point per item
' gives the x positions and labels, and each merge row becomes four annotation points tracing a
' bracket. InitializeChart runs three queries in order: the first gives the y-axis maximum, the
' second the merge count h, and the third the merge pairs, whose values are mapped to chart
' positions through AppUtilities.StateCounts. Merges are drawn at heights 1 to h, and after each
' one the later merges that reference the merged cluster are moved to its midpoint and given a
' raised starting height. It expects AppUtilities.TabIndex and StateCounts to be filled
' beforehand, and it ends by changing StateCounts(1).
Imports System.Math
Imports System.Drawing.Imaging
Imports Microsoft.VisualBasic.ControlChars
Imports Gigasoft.ProEssentials
Partial Public NotInheritable Class ChartForm
    Inherits System.Windows.Forms.Form

#Region " Dendrogram "
    Private Sub InitializeChart()
        Dim pare As Object
        Dim jj As Integer = 0
        Dim ii As Integer = 0
        ' Lab and the other local arrays are used from index 1, leaving 0 unused; the chart's own
        ' arrays are zero-based, hence the i - 1 offsets below.
        Dim Lab(AppUtilities.TabIndex) As String
        Dim lab1 As String = Nothing
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim x As Double()
        Dim zxcv As Double()
        Dim xa As Double()
        Dim zerovariable(,) As Double
        Dim tempo As DataTable
        Dim tempo2 As DataTable
        Dim nrow As Long
        Dim massimo As Object
        ChartHelpers.BuildSequenceTables()
        TitledChart.Top = 1
        ' The chart is reset before the new configuration, so settings from an earlier drawing do
        ' not carry over.
        TitledChart.PeFunction.Reinitialize()
        TitledChart.PeFunction.ReinitializeResetImage()
        TitledChart.PeFunction.Reset()
        TitledChart.Visible = False
        PepcoChart.Visible = False
        TitledChart.PeData.Subsets = 1
        TitledChart.PeData.Points = AppUtilities.TabIndex
        ' zxcv holds, per merge, the height where the left leg starts; 0 means it starts at a leaf
        ' on the x axis.
        ReDim zxcv(AppUtilities.TabIndex)
        For jaj As Integer = 1 To AppUtilities.TabIndex
            zxcv(jaj) = 0.0#
        Next
        TitledChart.PeString.SubsetLabels(0) = String.Empty
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354279556)
        tempo = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' The last row is read, so the query must return at least one row; with an empty table
        ' nrow is -1 and the Rows lookup fails.
        nrow = CType(tempo.Rows.Count() - 1, Long)
        ' The y-axis maximum is the sum of the first two columns of that last row, applied through
        ' ManualMaxY below.
        massimo = tempo.Rows(nrow).Item(0) + tempo.Rows(nrow).Item(1)
        tempo.Dispose()
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354279726)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        ' h is the number of merges, read from FileSizeBytes after the CountRows call; it sizes
        ' the merge arrays and sets the bracket heights.
        Dim h As Integer = CType(AppUtilities.FileSizeBytes, Integer)
        ReDim x(h)
        ' Merge jaj is drawn at height jaj, so with h = 4 the brackets sit at heights 1, 2, 3 and
        ' 4.
        For jaj As Integer = 1 To h
            x(jaj) = jaj
        Next
        For i = 1 To AppUtilities.TabIndex
            lab1 = Nothing
            ' Values below 10 and values from 10 upward get different label prefixes from dgh, and
            ' the value is appended as trimmed text.
            If AppUtilities.StateCounts(i) < 10 Then
                lab1 = EnvironmentProbe.dgh(-354348669) + Trim(Str((AppUtilities.StateCounts(i))))
            Else
                lab1 = EnvironmentProbe.dgh(-353933069) + Trim(Str((AppUtilities.StateCounts(i))))
            End If
            Lab(i) = lab1
            TitledChart.PeString.PointLabels(i - 1) = lab1
            ' Every point carries the value h; the series is drawn in a fully transparent color,
            ' so it only supplies x positions 1 to TabIndex and their labels.
            TitledChart.PeData.Y(0, i - 1) = CType(h, Single)
        Next
        TitledChart.PeGrid.Configure.TargetPointsToTable = 50
        ChartHelpers.ApplyChartDefaults(TitledChart)
        TitledChart.Visible = True
        TitledChart.PeFunction.Reinitialize()
        TitledChart.PePlot.Method = 18


        TitledChart.PeLegend.Style = Enums.LegendStyle.OneLine
        TitledChart.PeLegend.Location = Enums.LegendLocation.Top
        TitledChart.PeConfigure.ImageAdjustBottom = 50

        TitledChart.PeString.XAxisLabel = EnvironmentProbe.dgh(-354032587)
        TitledChart.PeString.YAxisLabel = EnvironmentProbe.dgh(-354032587)
        TitledChart.PeColor.QuickStyle = Enums.QuickStyle.LightNoBorder
        TitledChart.PeConfigure.BorderTypes = Enums.TABorder.Light3D
        ' Alpha 0 makes the data series invisible, leaving only the annotations on view.
        TitledChart.PeColor.SubsetColors(0) = Color.FromArgb(0, 0, 0, 0)
        TitledChart.PeGrid.Configure.ManualMaxY = massimo
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Dim arrayimportante(,) As Integer
        Dim conta As Integer
        ReDim arrayimportante(h, 2)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354279782)
        tempo2 = AppUtilities.FillDataTable(AppUtilities.CommandText)
        conta = tempo2.Rows.Count()
        nrow = CType(tempo2.Rows.Count() - 1, Long)
        ' Rows are copied from last to first, so the query's last row becomes merge 1; each row
        ' holds the two values joined by that merge.
        For i = 1 To conta
            arrayimportante(i, 1) = tempo2.Rows(nrow).Item(0)
            arrayimportante(i, 2) = tempo2.Rows(nrow).Item(1)
            nrow = nrow - 1
        Next
        ' The final merge is set to the values 1 and 2, whatever the query returned for it.
        arrayimportante(h, 1) = 1
        arrayimportante(h, 2) = 2
        ReDim zerovariable(h, 2)

        i = 0
        j = 0
        k = 0
        ' zerovariable(j, k) gets the position i whose StateCounts value equals the merge value.
        ' For example, if StateCounts(2) = 7, StateCounts(3) = 9 and merge 1 joins 7 and 9, then
        ' row 1 becomes positions 2 and 3. If several positions match, the last one is kept, and
        ' an unmatched value stays 0.
        For i = 1 To AppUtilities.TabIndex
            For j = 1 To h
                For k = 1 To 2
                    If AppUtilities.StateCounts(i) = arrayimportante(j, k) Then
                        zerovariable(j, k) = i
                    End If
                Next
            Next
        Next

        ReDim xa(AppUtilities.TabIndex)
        For j = 1 To AppUtilities.TabIndex
            xa(j) = 0.0#
        Next
        jj = 0
        ' Each merge adds four annotation points, so merge ii uses indices 4(ii-1) to 4(ii-1)+3.
        ' These are the left leg bottom, the left leg top at height x(ii), the right leg top and
        ' the right leg bottom.
        For ii = 1 To h
            TitledChart.PeAnnotation.Graph.X(jj) = zerovariable(ii, 1)
            TitledChart.PeAnnotation.Graph.Y(jj) = zxcv(ii)
            ' Type 43 is set on the first of the four points and type 45 on the other three.
            TitledChart.PeAnnotation.Graph.Type(jj) = 43
            TitledChart.PeAnnotation.Graph.Color(jj) = Color.FromArgb(255, 0, 0, 255)
            jj = jj + 1
            TitledChart.PeAnnotation.Graph.Show = True
            TitledChart.PeAnnotation.Graph.X(jj) = zerovariable(ii, 1)
            TitledChart.PeAnnotation.Graph.Y(jj) = x(ii)
            TitledChart.PeAnnotation.Graph.Type(jj) = 45
            TitledChart.PeAnnotation.Graph.Color(jj) = Color.FromArgb(255, 0, 0, 255)
            TitledChart.PeAnnotation.Graph.Show = True
            jj = jj + 1
            TitledChart.PeAnnotation.Graph.Show = True
            TitledChart.PeAnnotation.Graph.X(jj) = zerovariable(ii, 2)
            TitledChart.PeAnnotation.Graph.Y(jj) = x(ii)
            TitledChart.PeAnnotation.Graph.Type(jj) = 45
            TitledChart.PeAnnotation.Graph.Color(jj) = Color.FromArgb(255, 0, 0, 255)
            TitledChart.PeAnnotation.Graph.Show = True
            jj = jj + 1
            TitledChart.PeAnnotation.Graph.Show = True
            TitledChart.PeAnnotation.Graph.X(jj) = zerovariable(ii, 2)
            TitledChart.PeAnnotation.Graph.Y(jj) = xa(ii)
            TitledChart.PeAnnotation.Graph.Type(jj) = 45
            TitledChart.PeAnnotation.Graph.Color(jj) = Color.FromArgb(255, 0, 0, 255)
            TitledChart.PeAnnotation.Graph.Show = True
            jj = jj + 1
            TitledChart.PeAnnotation.Graph.Show = True
            TitledChart.PeAnnotation.InFront = True
            ' A merged cluster is later recognised only by its left position pare. Any later merge
            ' naming that position on either side is moved to this merge's midpoint, and that leg
            ' starts at this merge's height.
            pare = zerovariable(ii, 1)
            For i = (ii + 1) To h
                If zerovariable(i, 1) = pare Then
                    ' For example, if merge 1 joins positions 3 and 5 at height 1 and merge 3
                    ' lists position 3 on its left, merge 3's left leg now runs from x = 4, y = 1.
                    zerovariable(i, 1) = (zerovariable(ii, 1) + zerovariable(ii, 2)) / 2
                    zxcv(i) = x(ii)
                End If
                If zerovariable(i, 2) = pare Then
                    zerovariable(i, 2) = (zerovariable(ii, 1) + zerovariable(ii, 2)) / 2
                    xa(i) = x(ii)
                End If
            Next
        Next
        TitledChart.PeAnnotation.Graph.Show = True
        TitledChart.PeAnnotation.InFront = True
        TitledChart.PeGrid.LineControl = Enums.GridLineControl.None

        ' no data shadow
        TitledChart.PePlot.DataShadows = Enums.DataShadows.None

        Text = AppUtilities.Messages(350)
        TitledChart.PeAnnotation.Graph.Show = True
        TitledChart.PeAnnotation.InFront = True
        TitledChart.PeColor.Text = Color.FromArgb(255, 0, 0, 255)
        ' The font size depends on the merge count: 20 or fewer merges get the medium size, more
        ' get the small one.
        If h <= 20 Then
            TitledChart.PeFont.FontSize = Enums.FontSize.Medium
        Else
            TitledChart.PeFont.FontSize = Enums.FontSize.Small
        End If
        TitledChart.PeFont.Label.Bold = False
        TitledChart.PeFont.Label.Italic = False
        TitledChart.PeFont.Label.Font = EnvironmentProbe.dgh(-354030512)
        TitledChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 255)
        TitledChart.PeGrid.Option.ShowYAxis = Enums.ShowAxis.MinimumMaximumOnly
        TitledChart.PeString.MainTitle = String.Empty
        TitledChart.PeUserInterface.Dialog.PlotCustomization = False
        TitledChart.PeUserInterface.Menu.DataShadow = Enums.MenuControl.Hide
        TitledChart.PeUserInterface.Menu.DataPrecision = Enums.MenuControl.Hide
        TitledChart.PeUserInterface.Menu.MarkDataPoints = Enums.MenuControl.Hide
        TitledChart.PeUserInterface.Menu.ShowLegend = Enums.MenuControl.Hide
        TitledChart.PeUserInterface.Menu.GraphPlusTable = Enums.MenuControl.Hide
        TitledChart.PeUserInterface.Menu.GridLine = Enums.MenuControl.Hide
        TitledChart.PeUserInterface.Menu.QuickStyle = Enums.MenuControl.Hide
        TitledChart.PeUserInterface.Allow.Zooming = Enums.AllowZooming.None
        TitledChart.PeUserInterface.Allow.Customization = False
        TitledChart.PeUserInterface.Menu.ViewingStyle = Enums.MenuControl.Hide
        TitledChart.PeConfigure.BorderTypes = Enums.TABorder.NoBorder

        SecondButton.Visible = False
        FirstButton.Visible = False
        StatusLabel.Visible = False

        ' StateCounts(1) ends at 6 when TopMargin is below 8 or exactly 10, and at 0 otherwise.
        ' This overwrites shared AppUtilities data after the chart has already used it.
        AppUtilities.StateCounts(1) = 6
        If AppUtilities.TopMargin < 8 Or AppUtilities.TopMargin = 10 Then
            AppUtilities.StateCounts(1) = 6
        Else
            AppUtilities.StateCounts(1) = 0
        End If

        BackColor = ColorTranslator.FromOle(RGB(255, 255, 255))
        TitledChart.PeColor.Desk = Color.FromArgb(255, 255, 255, 255)
        TitledChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 255)
        ResizeControls(Me, New System.EventArgs)
        FirstButton.Visible = False
        SecondButton.Visible = False
        ExportButton.Visible = False
        TitledChart.Visible = True
        ' The image is rebuilt only after all properties are set, and then the control repaints.
        TitledChart.PeFunction.ReinitializeResetImage()
        TitledChart.Refresh()
    End Sub

#End Region

End Class
