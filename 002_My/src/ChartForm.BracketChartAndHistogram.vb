' Draws two charts on TitledChart from query results: a bracket chart with labels and a median
' line in InitializeChart2, and a single-series chart in BuildSimpleChart. Each method first hides
' the other controls and resets the chart. It then sets AppUtilities.CommandText to text from
' EnvironmentProbe.dgh and reads rows through AppUtilities.FillDataTable. Both methods end by
' styling the chart and locking its menus. InitializeChart2 reads and then overwrites the shared
' AppUtilities.TabIndex and StateCounts, and it draws its whole figure as annotation points over
' an invisible one-subset series.
Imports Gigasoft.ProEssentials
Imports Gigasoft.ProEssentials.Enums

Partial Public NotInheritable Class ChartForm
    Inherits Form

#Region "HISTOGRAMS"

    ''' <summary>
    ''' Builds the bracket chart in order: axis scale from one query, bracket heights from another,
    ''' bracket end positions from a third, and a median line from a fourth; later steps index
    ''' arrays sized by the earlier row counts.
    ''' </summary>
    Private Sub InitializeChart2()

        FirstButton.Visible = False
        SecondButton.Visible = False
        ExportButton.Visible = False
        StatusLabel.Visible = False
        Dim val(25) As String
        PepcoChart.Visible = False

        ' Runs before any read of AppUtilities.StateCounts in this method.
        ChartHelpers.BuildSequenceTables()

        TitledChart.PeFunction.Reinitialize()
        TitledChart.PeFunction.ReinitializeResetImage()
        TitledChart.PeFunction.Reset()
        TitledChart.Visible = False
        TitledChart.PeData.Subsets = 1

        ' TabIndex fixes the chart at 20 points and bounds every loop over StateCounts, mys and
        ' ys, so StateCounts must hold indices 1 to 20.
        AppUtilities.TabIndex = 20
        TitledChart.PeData.Points = AppUtilities.TabIndex

        Dim sum As Object
        ' mys(R) is the height where bracket R's left leg starts; it stays 0 unless an earlier
        ' bracket rewrites it in the update step below.
        Dim mys(AppUtilities.TabIndex) As Double
        For R As Integer = 1 To AppUtilities.TabIndex
            mys(R) = 0
        Next

        TitledChart.PeString.SubsetLabels(0) = String.Empty

        '****************** Get SUM ******************

        AppUtilities.CommandText = EnvironmentProbe.dgh(-354279556)
        Dim objDT As DataTable

        ' Row 0 must exist, or Rows(0) throws; sum is the late-bound total of its first two
        ' columns, e.g. 0.6 + 0.4 gives 1.0.
        objDT = AppUtilities.FillDataTable(AppUtilities.CommandText)
        sum = ((objDT.Rows(0).Item(0)) + (objDT.Rows(0).Item(1)))
        objDT.Dispose()

        '****************** GET POINT VALUES ******************

        Dim primo As Integer

        AppUtilities.CommandText = EnvironmentProbe.dgh(-354279726)
        Dim objDTnext As DataTable
        objDTnext = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' One bracket per row: Fq is 1-based, so with 3 rows Fq(1) to Fq(3) hold rows 0 to 2 and
        ' Fq(0) stays 0.
        primo = objDTnext.Rows.Count
        Dim Fq(primo) As Double

        For R As Integer = 1 To primo
            Fq(R) = objDTnext.Rows(R - 1).Item(0)
        Next
        ' Every point gets the same height, sum; the subset color is later made fully transparent,
        ' so these bars only fix the X slots 1 to 20 and the Y scale the annotations are drawn on.
        For R As Integer = 1 To AppUtilities.TabIndex
            val(R) = (EnvironmentProbe.dgh(-353933069) & Trim(Str(AppUtilities.StateCounts(R))))
            TitledChart.PeString.PointLabels(R - 1) = (EnvironmentProbe.dgh(-353933069) & Trim(Str(AppUtilities.StateCounts(R))))
            TitledChart.PeData.Y(0, R - 1) = sum
        Next R

        AppUtilities.ApplyStyleSetting(TitledChart)
        ChartHelpers.ApplyChartDefaults(TitledChart)  ' keep here !!!

        TitledChart.Visible = True

        '****************** HERE THE NEW  ******************

        TitledChart.PeFunction.Reinitialize()

        TitledChart.PePlot.Method = CType(18, GraphPlottingMethod)
        TitledChart.PeLegend.Style = CType(1, LegendStyle)
        TitledChart.PeLegend.Location = LegendLocation.Top
        TitledChart.PeConfigure.ImageAdjustBottom = 50

        TitledChart.PeString.XAxisLabel = EnvironmentProbe.dgh(-354032587)
        TitledChart.PeString.YAxisLabel = EnvironmentProbe.dgh(-354032587)

        TitledChart.PeColor.QuickStyle = CType(4, QuickStyle)
        TitledChart.PeConfigure.BorderTypes = CType(4, TABorder)

        TitledChart.PeColor.SubsetColors(0) = Color.FromArgb(0, 0, 0, 0)
        ' Pins the Y axis top to sum so the transparent bars and the bracket heights share one
        ' scale.
        TitledChart.PeGrid.Configure.ManualMaxY = sum
        Cursor.Current = Cursors.Default

        '*************** select the columns and rows *************

        Dim finestra(primo, 2) As Integer
        ' Rows are copied last-to-first, so finestra(1) holds the final row; more rows than primo
        ' would overrun finestra.
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354279782)

        Dim objDTl As DataTable
        objDTl = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim ultimorec As Integer
        ultimorec = objDTl.Rows.Count
        Dim NR As Integer
        NR = ultimorec - 1
        For R As Integer = 1 To ultimorec
            finestra(R, 1) = objDTl.Rows(NR).Item(0)
            finestra(R, 2) = objDTl.Rows(NR).Item(1)
            NR = NR - 1
        Next R
        ' The last pair is forced to the values 1 and 2 whatever the query returned.
        finestra(primo, 1) = 1
        finestra(primo, 2) = 2

        '****** find right position and exact value  ******
        Dim finestra2(primo, 2) As Double
        ' finestra2 turns each value into an X slot: the K whose StateCounts(K) equals it; if
        ' several K match the largest wins, if none it stays 0. Example: StateCounts(7) = 12 and
        ' finestra(3,2) = 12 give finestra2(3,2) = 7.
        Dim K As Integer = 0
        Dim J As Integer = 0
        Dim MN As Integer = 0

        For K = 1 To AppUtilities.TabIndex
            For J = 1 To primo
                MN = 1
                Do
                    If AppUtilities.StateCounts(K) = finestra(J, MN) Then
                        finestra2(J, MN) = K
                    End If
                    MN = MN + 1
                Loop Until MN > 2
            Next J
        Next K

        ' ys(R) is the height where bracket R's right leg ends, rewritten like mys.
        Dim ys(AppUtilities.TabIndex) As Double
        For R As Integer = 1 To AppUtilities.TabIndex
            ys(R) = 0

        Next R
        '********************************************************

        Dim cont As Integer = 0
        ' Each row adds four annotation points at indices 4(R-1) to 4R-1: (x1, mys) up to (x1,
        ' Fq), across to (x2, Fq), down to (x2, ys), tracing one bracket.
        For R As Integer = 1 To primo

            'barra verticale
            TitledChart.PeAnnotation.Graph.X(cont) = finestra2(R, 1)
            TitledChart.PeAnnotation.Graph.Y(cont) = mys(R)
            TitledChart.PeAnnotation.Graph.Type(cont) = 43
            TitledChart.PeAnnotation.Graph.Color(cont) = Color.FromArgb(255, 0, 0, 255)
            cont = cont + 1

            'barra orizontale
            TitledChart.PeAnnotation.Graph.Show = True
            TitledChart.PeAnnotation.Graph.X(cont) = finestra2(R, 1)
            TitledChart.PeAnnotation.Graph.Y(cont) = Fq(R)
            TitledChart.PeAnnotation.Graph.Type(cont) = 45
            TitledChart.PeAnnotation.Graph.Color(cont) = Color.FromArgb(255, 0, 0, 255)
            TitledChart.PeAnnotation.Graph.Show = True
            cont = cont + 1

            'barra verticale destra
            TitledChart.PeAnnotation.Graph.Show = True
            TitledChart.PeAnnotation.Graph.X(cont) = finestra2(R, 2)
            TitledChart.PeAnnotation.Graph.Y(cont) = Fq(R)
            TitledChart.PeAnnotation.Graph.Type(cont) = 45
            TitledChart.PeAnnotation.Graph.Color(cont) = Color.FromArgb(255, 0, 0, 255)
            TitledChart.PeAnnotation.Graph.Show = True
            cont = cont + 1

            'barra verticale
            TitledChart.PeAnnotation.Graph.Show = True
            TitledChart.PeAnnotation.Graph.X(cont) = finestra2(R, 2)
            TitledChart.PeAnnotation.Graph.Y(cont) = ys(R)
            TitledChart.PeAnnotation.Graph.Type(cont) = 45
            TitledChart.PeAnnotation.Graph.Color(cont) = Color.FromArgb(255, 0, 0, 255)
            TitledChart.PeAnnotation.Graph.Show = True
            cont = cont + 1

            TitledChart.PeAnnotation.Graph.Show = True
            TitledChart.PeAnnotation.InFront = True

            ' aggiornamento successivi punti
            Dim xN As Single = finestra2(R, 1)
            For i As Integer = R + 1 To primo
                If finestra2(i, 1) = xN Then
                    finestra2(i, 1) = (finestra2(R, 1) + finestra2(R, 2)) / 2
                    mys(i) = Fq(R)
                End If
                If finestra2(i, 2) = xN Then
                    finestra2(i, 2) = (finestra2(R, 1) + finestra2(R, 2)) / 2
                    ys(i) = Fq(R)
                End If
            Next

        Next R

        ' cont is advanced before use, so labels start two indices past the last bracket point.
        For R As Integer = 1 To primo
            cont = cont + 1
            TitledChart.PeAnnotation.Graph.Show = True

            ' Each label sits at its bracket's midpoint at height Fq(R); the last row uses its
            ' left X instead.
            If R <> primo Then
                TitledChart.PeAnnotation.Graph.X(cont) = (finestra2(R, 1) + finestra2(R, 2)) / 2
            Else
                TitledChart.PeAnnotation.Graph.X(cont) = finestra2(R, 1)
            End If

            TitledChart.PeAnnotation.Graph.Y(cont) = Fq(R)
            TitledChart.PeAnnotation.Graph.Type(cont) = 4
            TitledChart.PeAnnotation.Graph.Color(cont) = Color.FromArgb(255, 255, 0, 0)
            ' Numbers count down from 20 regardless of TabIndex: R = 1 gives " 20" and R = 5 gives
            ' " 16", with Str adding the leading space.
            TitledChart.PeAnnotation.Graph.Text(cont) = (EnvironmentProbe.dgh(-354096895)) & Str(((20 - R) + 1))
            TitledChart.PeAnnotation.Graph.InFront(cont) = CType(2, AnnotationInFront)
            TitledChart.PeAnnotation.Graph.FontSize(cont) = 1.4F
            TitledChart.PeAnnotation.Graph.Font(cont) = EnvironmentProbe.dgh(-354030512)
            TitledChart.PeAnnotation.Graph.Show = True

        Next R
        TitledChart.PeAnnotation.Graph.Show = True
        TitledChart.PeAnnotation.InFront = True


        TitledChart.PeGrid.LineControl = GridLineControl.None
        TitledChart.PePlot.DataShadows = DataShadows.None
        TitledChart.PeString.MainTitle = String.Empty
        Me.Text = AppUtilities.Messages(350)
        '============================ LINEA MEDIANA ==========================

        AppUtilities.CommandText = EnvironmentProbe.dgh(-354279860)
        Dim dataSet As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        Dim segment As Object = 0
        Dim primodistanza As Object = 0

        Dim median As Double
        Try
            ' A row whose third column matches the marker stores its first two columns; a later
            ' row whose second column equals that segment plus 1 sets median to the mean of the
            ' two first columns, e.g. 2.0 and 3.0 give 2.5. The last match wins, and since segment
            ' starts at 0, a segment-1 row before any marker averages with 0.
            For R As Integer = 0 To dataSet.Rows.Count - 1
                If dataSet.Rows(R).Item(2) = EnvironmentProbe.dgh(-354007934) Then
                    primodistanza = (dataSet.Rows(R).Item(0))
                    segment = (dataSet.Rows(R).Item(1))
                End If
                If dataSet.Rows(R).Item(1) = (segment) + 1 Then
                    median = (primodistanza + dataSet.Rows(R).Item(0)) / 2

                End If
            Next R
        Catch ex As Exception
            ' On failure the exception text is shown and drawing goes on with median's current
            ' value, 0 if never set.
            MessageBox.Show(ex.ToString)
        End Try

        ' The median line runs from X 0 to TabIndex + 0.5 (20.5), spanning all 20 slots.
        cont = cont + 1
        TitledChart.PeAnnotation.Graph.X(cont) = 0
        TitledChart.PeAnnotation.Graph.Y(cont) = median
        TitledChart.PeAnnotation.Graph.Type(cont) = 110
        TitledChart.PeAnnotation.Graph.Color(cont) = Color.FromArgb(255, 255, 0, 0)
        cont = cont + 1
        TitledChart.PeAnnotation.Graph.X(cont) = AppUtilities.TabIndex + 0.5
        TitledChart.PeAnnotation.Graph.Y(cont) = median
        TitledChart.PeAnnotation.Graph.Type(cont) = 45
        TitledChart.PeAnnotation.Graph.Color(cont) = Color.FromArgb(255, 255, 0, 0)
        TitledChart.PeAnnotation.Graph.Text(cont) = String.Empty
        TitledChart.PeAnnotation.Graph.Show = True
        TitledChart.PeAnnotation.InFront = True

        '=====================================================================
        TitledChart.PeColor.Text = Color.FromArgb(255, 0, 0, 255)
        TitledChart.PeFont.FontSize = FontSize.Medium
        TitledChart.PeFont.Label.Bold = False
        TitledChart.PeFont.Label.Italic = False
        TitledChart.PeFont.Label.Font = EnvironmentProbe.dgh(-354030512)
        TitledChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 255)
        TitledChart.PeUserInterface.Dialog.PlotCustomization = False
        TitledChart.PeUserInterface.Menu.DataShadow = MenuControl.Hide
        TitledChart.PeUserInterface.Menu.DataPrecision = MenuControl.Hide

        TitledChart.PeUserInterface.Menu.MarkDataPoints = MenuControl.Hide

        TitledChart.PeUserInterface.Menu.ShowLegend = MenuControl.Hide
        TitledChart.PeUserInterface.Menu.GraphPlusTable = MenuControl.Hide

        TitledChart.PeUserInterface.Menu.GridLine = MenuControl.Hide
        TitledChart.PeUserInterface.Menu.QuickStyle = MenuControl.Hide

        TitledChart.PeUserInterface.Allow.Zooming = AllowZooming.None
        TitledChart.PeUserInterface.Allow.Customization = False

        TitledChart.PeUserInterface.Menu.ViewingStyle = MenuControl.Hide

        SecondButton.Visible = False
        FirstButton.Visible = False

        StatusLabel.Visible = False

        ' Written after this method's reads of StateCounts, so it only affects later readers: 6
        ' when TopMargin is below 8 or equal to 10, else 0.
        AppUtilities.StateCounts(1) = 6
        If AppUtilities.TopMargin < 8 Or AppUtilities.TopMargin = 10 Then
        Else
            AppUtilities.StateCounts(1) = 0
        End If


        Me.BackColor = ColorTranslator.FromOle(RGB(255, 255, 255))
        TitledChart.PeColor.Desk = Color.FromArgb(255, 255, 255, 255)
        TitledChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 255)

    End Sub

    ''' <summary>
    ''' Fills one subset with column 1 of a single query, one labelled point per row, then styles
    ''' the chart and applies it with ReinitializeResetImage.
    ''' </summary>
    Private Sub BuildSimpleChart()

        FirstButton.Visible = False
        SecondButton.Visible = False
        StatusLabel.Visible = False

        Dim R As Integer
        Dim objDT As DataTable
        Dim nPunti As Integer

        ' The window title comes from Messages(21) in upper case unless AppUtilities.IsCollapsed
        ' is set.
        If Not AppUtilities.IsCollapsed Then
            Me.Text = UCase(Trim(AppUtilities.Messages(21)))
        Else
            Me.Text = EnvironmentProbe.dgh(-354279897)
        End If

        TitledChart.PeFunction.Reinitialize()
        TitledChart.PeFunction.ReinitializeResetImage()
        PepcoChart.Visible = False
        CustomMenuChart.Visible = False
        ExportButton.Visible = False
        TitledChart.PeFunction.Reset()

        '****************** GET POINT VALUES ******************

        AppUtilities.CommandText = EnvironmentProbe.dgh(-354287160)
        objDT = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' Arrays are sized Rows.Count + 1 to fill from index 1; column 1 is converted to Single,
        ' and row 0 gets the label prefix plus " 1".
        Dim etichette(objDT.Rows.Count) As String
        Dim valori(objDT.Rows.Count) As Single
        For R = 0 To objDT.Rows.Count - 1
            valori(R + 1) = objDT.Rows(R).Item(1)
            etichette(R + 1) = EnvironmentProbe.dgh(-354287230) & Str(R + 1)
        Next R

        TitledChart.PeFunction.Reinitialize()
        ' A finished VB For loop leaves R one past its end, so R equals Rows.Count: 5 rows give
        ' nPunti = 5, and 0 rows give 0.
        nPunti = R
        TitledChart.PeData.Points = nPunti
        For R = 1 To nPunti
            TitledChart.PeData.Y(0, R - 1) = valori(R)
            TitledChart.PeString.PointLabels(R - 1) = etichette(R)
        Next R

        AppUtilities.ApplyStyleSetting(TitledChart)
        ChartHelpers.ApplyChartDefaults(TitledChart)
        ' Set after ApplyStyleSetting and ApplyChartDefaults so their settings do not replace it;
        ' it is set again below.
        TitledChart.PePlot.Method = CType(21, GraphPlottingMethod)

        Me.BackColor = ColorTranslator.FromOle(RGB(255, 255, 255))
        TitledChart.PeColor.Desk = Color.FromArgb(255, 255, 255, 255)
        TitledChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 255)
        TitledChart.PeColor.QuickStyle = CType(4, QuickStyle)
        TitledChart.PeColor.SubsetColors(0) = Color.FromArgb(255, 255, 0, 0)
        TitledChart.PeConfigure.ImageAdjustBottom = 50
        TitledChart.PeFont.MainTitle.Bold = True
        TitledChart.PeFont.MainTitle.Font = EnvironmentProbe.dgh(-354030512)
        TitledChart.PeFont.SizeTitleCntl = 0.8F
        TitledChart.PeFont.SubTitle.Font = EnvironmentProbe.dgh(-354030512)
        TitledChart.PeFunction.Reinitialize()
        TitledChart.PeGrid.InFront = False
        TitledChart.PeGrid.LineControl = GridLineControl.None
        TitledChart.PeLegend.Location = LegendLocation.Top
        TitledChart.PeLegend.Style = CType(1, LegendStyle)
        TitledChart.PePlot.DataShadows = DataShadows.ThreeDimensional
        TitledChart.PePlot.Method = CType(21, GraphPlottingMethod)
        TitledChart.PePlot.Option.GradientBars = 15
        TitledChart.PeString.MainTitle = AppUtilities.Messages(486)
        ' The subtitle wraps the upper-cased Messages(1396) between two fixed strings, and the
        ' same message, as given, becomes the legend label.
        TitledChart.PeString.SubTitle = EnvironmentProbe.dgh(-354067317) & UCase(AppUtilities.Messages(1396)) & EnvironmentProbe.dgh(-354033111)
        TitledChart.PeString.SubsetLabels(0) = AppUtilities.Messages(1396)
        TitledChart.PeString.XAxisLabel = EnvironmentProbe.dgh(-354032587)
        TitledChart.PeString.YAxisLabel = EnvironmentProbe.dgh(-354032587)
        TitledChart.PeUserInterface.Dialog.PlotCustomization = True
        TitledChart.PeUserInterface.Menu.DataPrecision = MenuControl.Hide
        TitledChart.PeUserInterface.Menu.GraphPlusTable = MenuControl.Hide
        TitledChart.PeUserInterface.Menu.MarkDataPoints = MenuControl.Hide
        TitledChart.PeUserInterface.Menu.ShowLegend = MenuControl.Hide

        TitledChart.Visible = True
        Cursor.Current = Cursors.Default
        TitledChart.Visible = True
        ' Rebuilds the image so every setting above takes effect, including those made after the
        ' mid-sequence Reinitialize.
        TitledChart.PeFunction.ReinitializeResetImage()

    End Sub


#End Region

End Class
