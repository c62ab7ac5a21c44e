Imports Nevron.Chart
Imports Nevron.GraphicsCore
Imports Nevron.Chart.WinForm
Imports Nevron

''' <summary>
''' Shows two side-by-side horizontal bar charts that compare, term by term, the base-3 log of
''' co-term counts under the two selections held in AppUtilities.Labels(30) and Labels(31). The load
''' routine queries the term list, fills the parallel arrays terms, XABS and XREC, builds a tree of
''' dock panels with a title and two rotated captions, and then calls the two chart initializers,
''' which read those arrays. AppUtilities.LastErrorCode carries state between loading, the Shown
''' handler and closing. Two buttons export either the chart image or the charted values as a
''' spreadsheet.
''' </summary>
Public NotInheritable Class BarChartForm
    Private nChart1 As NChart
    Private nChart2 As NChart
    Private bSeries1 As NBarSeries
    Private bSeries As NBarSeries
    ''' <summary>
    ''' terms, XABS and XREC are parallel arrays of length numOfRows + 1. Index 0 holds the "TERMS"
    ''' header and a value of 1, so the real terms sit at 1..numOfRows, lined up with the chart's
    ''' axis labels and bar values.
    ''' </summary>
    Private terms() As String = Nothing
    Private XABS() As Single
    Private XREC() As Single
    ''' <summary>
    ''' Filled from the "PREPARE" scalar command. It sizes the three arrays and bounds the series
    ''' loops and the export loop.
    ''' </summary>
    Private numOfRows As Integer

    'Add panels to NChartControl -----------------------------------------------
    Private Sub Form307_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Builds the whole form when called from the Shown handler: it queries the data, fills the
        ' arrays, checks the term count, lays out the panels and charts, and shows the form.
        Dim i As Integer
        Dim nTerms As Integer

        ' The chart license is set and locked before any Nevron chart object is created further
        ' down.
        Dim nL As New NLicense("YOUR-NEVRON-LICENSE-KEY")
        NLicenseManager.Instance.SetLicense(nL)
        NLicenseManager.Instance.LockLicense = True

        Me.Hide()

        'create Table with values--------
        numOfRows = 0
        Dim sStr As String = "COMPARISONS"
        ' The same update is run again at the end, after LastErrorCode has been set to 55.
        AppUtilities.RunConditionalUpdate(sStr)

        ' Single quotes in both labels are doubled so the text can sit inside the SQL string
        ' literals. The grouped query, INITIALIZE and PREPARE run in this order. numOfRows is
        ' zeroed just before the scalar call.
        AppUtilities.CommandText = "SELECT term1 , term2 FROM xTabCoTerms WHERE Abstract = '" & Replace(AppUtilities.Labels(30), "'", "''") & "' and count = '" & Replace(AppUtilities.Labels(31), "'", "''") & "' group by term1 "
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = "INITIALIZE"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = "PREPARE"
        numOfRows = 0
        AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, numOfRows)

        'create the array of words only in the Table to be displayed-------
        ReDim terms(numOfRows), XABS(numOfRows), XREC(numOfRows)
        ' Slot 0 is a header label, so the loop below stores the query rows from index 1 upward.
        terms(0) = "TERMS"
        AppUtilities.CommandText = "select * from xTableRows"
        Dim table As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        i = 0
        ' The first column of xTableRows fills terms(1) onward. The row count is expected to be no
        ' more than numOfRows, because terms has only numOfRows + 1 slots.
        For i = 0 To table.Rows.Count - 1
            terms(i + 1) = CStr(table.Rows(i)(0))
        Next

        ' nTerms is min(20, numOfRows) and is used only for the threshold test. With numOfRows =
        ' 35 it is 20 and the form proceeds; with numOfRows = 2 it is 2 and the form closes.
        nTerms = 20
        If numOfRows <= 20 Then
            nTerms = numOfRows
        End If
        If nTerms < 3 Then
            ' Too few terms: the message is shown, both selection labels and RetryCount are
            ' cleared, the cursor is restored, and the form closes without being shown.
            MsgBox("Too few terms to compare.", MsgBoxStyle.Exclamation, "Comparisons")
            AppUtilities.Labels(30) = String.Empty
            AppUtilities.Labels(31) = String.Empty
            AppUtilities.RetryCount = 0
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Me.Close()
        Else
            i = 0
            'create the Tables to be used for the two charts-----------------
            AppUtilities.CommandText = "select Term1 , count(*) from xTabCoTerms where Abstract = '" & Replace(AppUtilities.Labels(30), "'", "''") & "' group by term1 "
            ' Per-term counts for the Labels(30) selection feed XABS. Those values are drawn by
            ' nChart2.
            Dim table9 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            XABS(0) = 1
            For i = 0 To table9.Rows.Count - 1
                ' Array.IndexOf returns -1 for a term not in the list. Requiring idx9 > 0 skips
                ' that case and also the "TERMS" header slot. Terms that get no row keep the
                ' default 0.
                Dim idx9 As Integer = Array.IndexOf(terms, CStr(table9.Rows(i)(0)))
                ' The stored value is log base 3 of the count: a count of 9 gives 2, 27 gives 3,
                ' and 1 gives 0.
                If idx9 > 0 Then XABS(idx9) = Math.Log(CDbl(table9.Rows(i)(1)), 3)
            Next
            AppUtilities.CommandText = "select Term1 , count(*) from xTabCoTerms where Abstract = '" & Replace(AppUtilities.Labels(31), "'", "''") & "' group by term1 "
            Dim table8 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            i = 0
            ' XREC is built the same way from the Labels(31) counts and is drawn by nChart1.
            XREC(0) = 1
            For i = 0 To table8.Rows.Count - 1
                Dim idx8 As Integer = Array.IndexOf(terms, CStr(table8.Rows(i)(0)))
                If idx8 > 0 Then XREC(idx8) = Math.Log(CDbl(table8.Rows(i)(1)), 3)
            Next
            i = 0
            'create the panels for each chart ------------
            Dim dp1 As New NDockPanel
            ' Panel tree: dp1 is a bottom strip holding the title. df5 (left 47%) holds df7 (15%
            ' caption strip) and df2 (fill, nChart2). df6 (right 47%) holds df4 (15% caption
            ' strip) and df3 (fill, nChart1).
            dp1.DockMode = PanelDockMode.Bottom
            dp1.Size = New NSizeL(New NLength(0), New NLength(8, NRelativeUnit.ParentPercentage))

            Dim df1 As New NDockPanel
            df1.DockMode = PanelDockMode.None
            df1.Size = New NSizeL(New NLength(0), New NLength(8, NRelativeUnit.ParentPercentage))

            Dim df5 As New NDockPanel
            df5.DockMode = PanelDockMode.Left
            df5.Size = New NSizeL(New NLength(47, NRelativeUnit.ParentPercentage), New NLength(0))

            Dim df6 As New NDockPanel
            df6.DockMode = PanelDockMode.Right
            df6.Size = New NSizeL(New NLength(47, NRelativeUnit.ParentPercentage), New NLength(0))

            Dim df7 As New NDockPanel
            df7.DockMode = PanelDockMode.Left
            df7.Size = New NSizeL(New NLength(15, NRelativeUnit.ParentPercentage), New NLength(0))

            Dim df2 As New NDockPanel
            df2.DockMode = PanelDockMode.Fill

            Dim df4 As New NDockPanel
            df4.DockMode = PanelDockMode.Right
            df4.Size = New NSizeL(New NLength(15, NRelativeUnit.ParentPercentage), New NLength(0))

            Dim df3 As New NDockPanel
            df3.DockMode = PanelDockMode.Fill

            ' The title joins both selection names. It is centred at 50%,50% of its panel and
            ' sized at 70% by 80%, with automatic sizing turned off.
            Dim nLabel10 As NLabel = New NLabel("Vertical comparisons " & AppUtilities.Labels(30) & " - " & AppUtilities.Labels(31))
            nLabel10.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
            ' set the font name
            nLabel10.TextStyle.FontStyle.Name = "Verdana"
            ' set bold style
            nLabel10.TextStyle.FontStyle.Style = System.Drawing.FontStyle.Bold
            nLabel10.BoundsMode = BoundsMode.Stretch
            ' don't let the label dock panel use automatic size
            nLabel10.UseAutomaticSize = False

            nLabel10.Size = New NSizeL(New NLength(70, NRelativeUnit.ParentPercentage), New NLength(80, NRelativeUnit.ParentPercentage))
            nLabel10.Location = New NPointL(New NLength(50, NRelativeUnit.ParentPercentage), New NLength(50, NRelativeUnit.ParentPercentage))

            Dim nLabel7 As NLabel = New NLabel(AppUtilities.Labels(30))
            nLabel7.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
            ' set the font name
            nLabel7.TextStyle.FontStyle.Name = "Verdana"
            ' set bold style
            nLabel7.TextStyle.FontStyle.Style = System.Drawing.FontStyle.Bold
            nLabel7.TextStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.Red)
            nLabel7.TextStyle.BackplaneStyle.Visible = False
            ' The caption is rotated 90 degrees and coloured red, matching the red bars of
            ' nChart2, which plot the Labels(30) values.
            nLabel7.TextStyle.Orientation = 90.0F
            nLabel7.BoundsMode = BoundsMode.Stretch
            ' don't let the label dock panel use automatic size
            nLabel7.UseAutomaticSize = False

            nLabel7.Location = New NPointL(New NLength(50, NRelativeUnit.ParentPercentage), New NLength(50, NRelativeUnit.ParentPercentage))
            nLabel7.Size = New NSizeL(New NLength(70, NRelativeUnit.ParentPercentage), New NLength(70, NRelativeUnit.ParentPercentage))

            Dim nLabel8 As NLabel = New NLabel(AppUtilities.Labels(31))
            nLabel8.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
            ' set the font name
            nLabel8.TextStyle.FontStyle.Name = "Verdana"
            ' set bold style
            nLabel8.TextStyle.FontStyle.Style = System.Drawing.FontStyle.Bold
            nLabel8.TextStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.Blue)
            nLabel8.TextStyle.BackplaneStyle.Visible = False
            ' The caption is rotated 270 degrees and coloured blue, matching the blue bars of
            ' nChart1, which plot the Labels(31) values.
            nLabel8.TextStyle.Orientation = 270.0F
            nLabel8.BoundsMode = BoundsMode.Stretch
            ' don't let the label dock panel use automatic size
            nLabel8.UseAutomaticSize = False

            nLabel8.Location = New NPointL(New NLength(50, NRelativeUnit.ParentPercentage), New NLength(50, NRelativeUnit.ParentPercentage))
            nLabel8.Size = New NSizeL(New NLength(70, NRelativeUnit.ParentPercentage), New NLength(70, NRelativeUnit.ParentPercentage))

            'declare the charts-------
            nChart2 = New NCartesianChart

            nChart2.BoundsMode = BoundsMode.Fit
            nChart2.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
            nChart2.DockMode = PanelDockMode.Fill

            ' Both initializers read terms and the value arrays, so they must run only after those
            ' arrays are filled above.
            initializeChart2()

            nChart1 = New NCartesianChart
            ' specifies how the content of the chart will be scaled
            nChart1.BoundsMode = BoundsMode.Fit
            ' specifies how the content is aligned inside the client area
            nChart1.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
            nChart1.DockMode = PanelDockMode.Fill
            initializeChart1()

            '----------------------
            NChartControl1.Panels.Add(dp1)
            ' The top-level panels are added to the control first. The child panels, labels and
            ' charts are then nested inside them.
            NChartControl1.Panels.Add(df1)
            NChartControl1.Panels.Add(df5)
            NChartControl1.Panels.Add(df6)

            DirectCast(df5.ChildPanels, NChartElementCollection).Add(df7)
            DirectCast(df5.ChildPanels, NChartElementCollection).Add(df2)

            DirectCast(df6.ChildPanels, NChartElementCollection).Add(df4)
            DirectCast(df6.ChildPanels, NChartElementCollection).Add(df3)

            DirectCast(dp1.ChildPanels, NChartElementCollection).Add(nLabel10)
            DirectCast(df7.ChildPanels, NChartElementCollection).Add(nLabel7)
            DirectCast(df4.ChildPanels, NChartElementCollection).Add(nLabel8)

            DirectCast(df2.ChildPanels, NChartElementCollection).Add(nChart2)
            DirectCast(df3.ChildPanels, NChartElementCollection).Add(nChart1)
            '-------------------
            AppUtilities.LastErrorCode = 55
            sStr = "COMPARISONS"
            AppUtilities.RunConditionalUpdate(sStr)

            MyBase.Show()
        End If
    End Sub

    ''' <summary>
    ''' Sets up the right-hand chart: horizontal-left style, an inverted ordinal category axis
    ''' labelled from terms, and one blue bar series holding XREC.
    ''' </summary>
    Private Sub initializeChart1()

        nChart1.SetPredefinedChartStyle(PredefinedChartStyle.HorizontalLeft)
        nChart1.Projection.SetPredefinedProjection(PredefinedProjection.OrthogonalHorizontalLeft)
        Dim i As Integer
        'Display the Y and X-axis--------
        Dim xAxis As NAxis = nChart1.Axis(StandardAxis.PrimaryY)
        xAxis.ScaleConfigurator.InnerMajorTickStyle.Visible = False

        ' The value axis is docked to the front-left zone across 0 to 100 percent of its length.
        xAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, False, 0.0F, 100.0F)

        Dim xAxis11 As NAxis = nChart1.Axis(StandardAxis.PrimaryX)
        Dim xScaleConfigurator11 As NOrdinalScaleConfigurator = TryCast(xAxis11.ScaleConfigurator, NOrdinalScaleConfigurator)
        ' The category order is inverted on this chart only. nChart2 keeps the default order.
        xScaleConfigurator11.Invert = True
        xScaleConfigurator11.InnerMajorTickStyle.Visible = False
        xScaleConfigurator11.MajorTickMode = MajorTickMode.ManualAll
        xScaleConfigurator11.LabelFitModes = New LabelFitMode() {LabelFitMode.ShowAll}
        xScaleConfigurator11.AutoLabels = False
        ' All numOfRows + 1 labels are added, including "TERMS" at position 0. That position pairs
        ' with the leading value of 1 added below.
        xScaleConfigurator11.Labels.AddRange(terms)

        'add bars of data-------------
        bSeries1 = DirectCast(nChart1.Series.Add(SeriesType.Bar), NBarSeries)

        '  series fill
        bSeries1.FillStyle = New NGradientFillStyle(System.Drawing.Color.Blue, System.Drawing.Color.White)
        ' set the border color
        bSeries1.BorderStyle.Color = System.Drawing.Color.Orange
        ' With format "0", data labels are rounded to whole numbers, so a log value of 1.58 is
        ' shown as "2".
        bSeries1.DataLabelStyle.Format = "0"
        bSeries1.DataLabelStyle.VertAlign = VertAlign.Top ' immediately on the top of the bar
        ' make the labels bigger
        bSeries1.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Verdana", 7.0F)
        ' The constant 1 fills category 0, the "TERMS" header, so each later value lines up with
        ' its term label.
        bSeries1.Values.Add(1)


        For i = 1 To numOfRows
            bSeries1.Values.Add(XREC(i))
        Next i
    End Sub

    ''' <summary>
    ''' Sets up the left-hand chart in the same way as nChart1, but with the horizontal-right style,
    ''' no axis inversion or anchor, and red bars from XABS.
    ''' </summary>
    Private Sub initializeChart2()

        nChart2.SetPredefinedChartStyle(PredefinedChartStyle.HorizontalRight)
        nChart2.Projection.SetPredefinedProjection(PredefinedProjection.OrthogonalHorizontalRight)
        Dim i As Integer

        'Display the Y and X-axis--------
        Dim xAxis As NAxis = nChart2.Axis(StandardAxis.PrimaryY)
        xAxis.ScaleConfigurator.InnerMajorTickStyle.Visible = False

        Dim xAxis11 As NAxis = nChart2.Axis(StandardAxis.PrimaryX)
        Dim xScaleConfigurator11 As NOrdinalScaleConfigurator = TryCast(xAxis11.ScaleConfigurator, NOrdinalScaleConfigurator)
        xScaleConfigurator11.InnerMajorTickStyle.Visible = False
        xScaleConfigurator11.MajorTickMode = MajorTickMode.ManualAll
        xScaleConfigurator11.LabelFitModes = New LabelFitMode() {LabelFitMode.ShowAll}
        xScaleConfigurator11.AutoLabels = False
        xScaleConfigurator11.Labels.AddRange(terms)

        '-------------------------------------------
        bSeries = DirectCast(nChart2.Series.Add(SeriesType.Bar), NBarSeries)

        bSeries.FillStyle = New NGradientFillStyle(System.Drawing.Color.Red, System.Drawing.Color.White)

        bSeries.BorderStyle.Color = System.Drawing.Color.Blue

        bSeries.DataLabelStyle.Format = "0"
        bSeries.DataLabelStyle.VertAlign = VertAlign.Top ' immediately on the top of the bar
        ' make the labels bigger
        bSeries.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Verdana", 7.0F)
        bSeries.Values.Add(1)

        ' Bars 1..numOfRows take XABS, one per term, after the header bar.
        For i = 1 To numOfRows
            bSeries.Values.Add(XABS(i))
        Next i

    End Sub


    Private Sub Form307_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Clearing LastErrorCode means a later opening of this form does not find the 55 marker
        ' left from this run.
        AppUtilities.LastErrorCode = 0
    End Sub

    Private Sub Form307_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize

        ' The buttons are placed around the horizontal centre. With Width 800 and button width
        ' 100, NButton1.Left is 400 - 150 = 250, and NButton2.Left is 400 + 45.45, assigned as
        ' 445.
        NButton1.Left = (Me.Width / 2) - (NButton1.Width * 1.5)
        NButton2.Left = (Me.Width / 2) + (NButton2.Width / 2.2)

    End Sub

    Private Sub Form307_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Any value other than 55 means the charts are not built yet, so the form is hidden and
        ' the load routine is run. When the value is 55, it is cleared and the existing chart is
        ' redrawn and made visible.
        If AppUtilities.LastErrorCode <> 55 Then
            Me.Hide()
            Me.Form307_Load(Me, New System.EventArgs)

        Else
            AppUtilities.LastErrorCode = 0
            NChartControl1.Refresh()
            Me.Visible = True
        End If

    End Sub

    Private Sub NButton1_Click(sender As Object, e As EventArgs) Handles NButton1.Click
        ' Opens the chart control's own image export dialog for the current charts.
        NChartControl1.ImageExporter.ShowDialog()
    End Sub

    Private Sub NButton2_Click(sender As Object, e As EventArgs) Handles NButton2.Click
        ' Builds a table with one row per term, with the Labels(30) name, term and XABS value on
        ' the left, a blank separator column, and the Labels(31) name, term and XREC value on the
        ' right.
        Dim dt As DataTable = New DataTable
        dt.Columns.Add("Abstract")
        dt.Columns.Add("Term")
        dt.Columns.Add("LogFreq")
        dt.Columns.Add(" ")
        dt.Columns.Add("Abstract2")
        dt.Columns.Add("Term2")
        dt.Columns.Add("LogFreq2")
        Dim dr As DataRow
        Dim x As Integer
        ' Starting at 1 skips the "TERMS" header slot, so only the real terms are exported.
        For x = 1 To XABS.Length - 1
            dr = dt.NewRow()
            dr("Abstract") = AppUtilities.Labels(30)
            dr("Term") = terms(x)
            dr("LogFreq") = XABS(x)
            dr(" ") = " "
            dr("Abstract2") = AppUtilities.Labels(31)
            dr("Term2") = terms(x)
            dr("LogFreq2") = XREC(x)
            dt.Rows.Add(dr)
        Next

        ' The grid is bound only for the export and is unbound and emptied afterwards. The file
        ' name joins both selection names with "_comparison".
        DataGridView1.DataSource = Nothing
        DataGridView1.Rows.Clear()
        DataGridView1.DataSource = dt
        AppUtilities.ExportGridToExcel(DataGridView1, AppUtilities.Labels(30) & " - " & AppUtilities.Labels(31) & "_comparison")
        DataGridView1.DataSource = Nothing
        DataGridView1.Rows.Clear()

    End Sub
End Class
