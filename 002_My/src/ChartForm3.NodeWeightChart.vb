' Sets up a node-weight chart form on load. HandleFormLoad fills captions, tooltips and both combo
' boxes from the AppUtilities message tables. It then calls BindSummaryGrid, which loads a node
' summary into ResultsGrid and takes the current row's first cell as _selectedName. LoadChartData
' must run after that, because it builds its query from _selectedName, reads up to 20 rows and
' draws them on SecondaryChart. The two routines also share _rowIndex and _pointLabels, and the
' chart reads its labels from _pointLabels.
Imports Gigasoft.ProEssentials.Enums

Partial Friend NotInheritable Class ChartForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The level 5 setup, run once by the Load handler (OnFormLoad).
    ''' </summary>
    Private Sub HandleFormLoad()

        HeaderMenu.Items(1).Enabled = False

        StatusLabel.Visible = False
        TitleLabel.Visible = False
        NextButton2.Visible = False
        PreviousButton.Visible = False
        LogoPicture2.Visible = False

        AppUtilities.Fields(1) = String.Empty

        Me.Text = String.Empty
        Me.Text = AppUtilities.Messages(1410)
        ' When paused, the message caption is replaced outright by Labels(40) rather than added
        ' to.
        If AppUtilities.IsPaused = True Then Me.Text = AppUtilities.Labels(40)
        HintToolTip.SetToolTip(HelpButton, AppUtilities.Messages(1112))
        HintToolTip.SetToolTip(LastPageButton, AppUtilities.Messages(185))
        EditButton.Text = AppUtilities.Messages(1419)

        ButtonGroup.Text = UCase(AppUtilities.Messages(1432)) & ": " & AppUtilities.Messages(1427)
        HintToolTip.SetToolTip(ResetButton, "(DOUBLE CLICK: OPTIONS)" & vbCrLf & AppUtilities.Messages(1478))


        DeleteButton.Text = AppUtilities.Messages(1433)
        OptionsGroup2.Text = AppUtilities.Messages(485)
        MeasureComboBox.Items.Clear()
        ' The four measure entries are added in a fixed order, and the default text matches the
        ' first entry exactly.
        MeasureComboBox.Items.Add(AppUtilities.Messages(595) & ": Norm")
        MeasureComboBox.Items.Add(AppUtilities.Messages(595) & ": Raw")
        MeasureComboBox.Items.Add(AppUtilities.Messages(1309))
        MeasureComboBox.Items.Add(Trim(UCase(AppUtilities.Messages(21))))
        MeasureComboBox.Text = AppUtilities.Messages(595) & ": Norm"
        SearchBox.Text = UCase(AppUtilities.StatusText)

        AppUtilities.ConnectFailureCode = 0

        ' FileTypeCode chooses ActionCaption and _selectedValue. Any value other than 1 to 4
        ' leaves both as they were before this call.
        Select Case AppUtilities.FileTypeCode
            Case 1
                HintToolTip.SetToolTip(RefreshButton2, "SINGLE HIERARCHICAL CLUSTER")
                ActionCaption = "MEASURE  >>  REMOVE"
                _selectedValue = "MEASURE  >>  REMOVE >> REPLACE"
            Case 2
                HintToolTip.SetToolTip(RefreshButton2, "SINGLE HIERARCHICAL CLUSTER")
                ActionCaption = "MOVING FROM: BEFORE >>  TO: AFTER"
                _selectedValue = "MOVING FROM: BEFORE >> REPLACE  >>  TO: AFTER"
            Case 3
                HintToolTip.SetToolTip(RefreshButton2, "SINGLE HIERARCHICAL CLUSTER")
                ActionCaption = "KEEP AFTER"
                _selectedValue = "RECOVER"
            Case 4
                HintToolTip.SetToolTip(RefreshButton2, "SINGLE HIERARCHICAL CLUSTER")
                ActionCaption = "FROM: BEFORE >> TO: AFTER"
                _selectedValue = "FROM: BEFORE >> TO: AFTER"
        End Select

        AppUtilities.Labels(2) = String.Empty
        InsertButton.Text = AppUtilities.Messages(1418)

        FontBox.Items.Clear()
        FontBox.Items.Add(AppUtilities.Messages(1009) & " <- ORIGINAL -")
        FontBox.Items.Add(AppUtilities.Messages(315))
        FontBox.Items.Add(ResetButton2.Text)
        FontBox.Items.Add("<- KEY_COMPLEX -")
        ' ActionCaption appears in the list only when the SS_KeyComp_TAG table exists, so the item
        ' positions after it shift by one depending on that check.
        If AppUtilities.TableExists("SS_KeyComp_TAG") Then FontBox.Items.Add(ActionCaption)
        FontBox.Items.Add(AppUtilities.Messages(672) & " <- KEYWORD -" & vbCrLf & AppUtilities.Messages(1427))
        FontBox.Items.Add(FirstOption)
        FontBox.Items.Add(AppUtilities.Messages(1654))

        ' ResetButton2.Text is the third item added, so this selects that entry by its text.
        FontBox.Text = ResetButton2.Text

        SecondaryChart.Visible = False
        PrimaryChart.Visible = False

        ' The title is reset here so that the domain suffix added below is added only once.
        Me.Text = String.Empty
        Me.Text = AppUtilities.Messages(1410)
        If AppUtilities.IsPaused = True Then Me.Text = AppUtilities.Labels(40)
        HintToolTip.SetToolTip(HelpButton, AppUtilities.Messages(1112))
        HintToolTip.SetToolTip(LastPageButton, AppUtilities.Messages(185))
        EditButton.Text = AppUtilities.Messages(1419)

        ButtonGroup.Text = UCase(AppUtilities.Messages(1432)) & ": " & AppUtilities.Messages(1427)
        HintToolTip.SetToolTip(ResetButton, "(DOUBLE CLICK: OPTIONS)" & vbCrLf & AppUtilities.Messages(1478))


        DeleteButton.Text = AppUtilities.Messages(1433)
        SearchBox.Text = UCase(AppUtilities.StatusText)

        KeywordsLabel.Text = UCase(AppUtilities.Messages(1524))

        AppUtilities.ConnectFailureCode = 0

        SecondaryChart.Visible = False
        PrimaryChart.Visible = False

        ' The list is cleared and rebuilt here, so the items the user finally sees come from this
        ' second build.
        FontBox.Items.Clear()
        FontBox.Items.Add(AppUtilities.Messages(1009) & " <- OIGINAL -")
        FontBox.Items.Add(AppUtilities.Messages(315))
        FontBox.Items.Add(ResetButton2.Text)
        FontBox.Items.Add("<- KEY_COMPLEX -")
        If AppUtilities.TableExists("SS_KeyComp_TAG") Then FontBox.Items.Add(ActionCaption)
        FontBox.Items.Add(AppUtilities.Messages(672) & " <- KEYWORD -" & vbCrLf & AppUtilities.Messages(1427))
        FontBox.Items.Add(FirstOption)
        FontBox.Items.Add(AppUtilities.Messages(1654))
        FontBox.Text = ResetButton2.Text

        ' Both branches add message 324 and the upper-cased domain name. Only when Labels(1) is
        ' "ABSOLUTE POSITIVE" are message 979 and Labels(3) added as well, each padded with six
        ' spaces.
        If AppUtilities.Labels(1) <> "ABSOLUTE POSITIVE" Then
            Dim OK1 As String : OK1 = UCase(AppUtilities.DomainName)
            Me.Text = Me.Text & "      " & UCase(AppUtilities.Messages(324)) & "      " & UCase(OK1) & "      "
        Else
            Dim OK1 As String : OK1 = UCase(AppUtilities.DomainName)
            Me.Text = Me.Text & "      " & UCase(AppUtilities.Messages(324)) & "      " & UCase(OK1) & "      " & UCase(AppUtilities.Messages(979)) & "      " & AppUtilities.Labels(3) & "      "
        End If

        AppUtilities.Labels(6) = ""
        ' IsTrialMode is True only while BindSummaryGrid runs. The grid must be bound first
        ' because LoadChartData queries the table named by the grid's current row.
        AppUtilities.IsTrialMode = True
        BindSummaryGrid()
        AppUtilities.IsTrialMode = False
        LoadChartData()

        ' The main form is minimized and this form is maximized before it is shown.
        My.Forms.MainForm.WindowState = FormWindowState.Minimized
        Me.WindowState = FormWindowState.Maximized
        Me.Visible = True

        AppUtilities.IsTrialMode = True
        AppUtilities.IsHighlighted = True
        ' With OwnerDrawFixed, each combo box raises DrawItem for every item at a fixed height, so
        ' the items are painted by the form's own drawing code.
        FontBox.DrawMode = DrawMode.OwnerDrawFixed
        MeasureComboBox.DrawMode = DrawMode.OwnerDrawFixed

        ' Opens the search strip (the open half of the SaveToolButton toggle) once the form is
        ' visible and maximized.
        Call OnFormLoad2(Me, New System.EventArgs())

    End Sub

    Private Sub LoadChartData()

        AppUtilities.EndIndex = 5

        Cursor.Current = Cursors.Default
        ' The wait cursor stays on while the query and chart build run, and is set back to default
        ' at the end.
        Cursor.Current = Cursors.WaitCursor

        ' The query reads from the table named by _selectedName, which BindSummaryGrid took from
        ' the grid.
        AppUtilities.CommandText = "SELECT * FROM " & _selectedName & " where SOURCES >= '1' and WEIGHT >= '0.1' "

        Dim RowsNumber As Data.DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        Dim defaultValue As Integer = 20

        ' The number of points is capped at 20. For example, 35 rows give 20 points, 7 rows give
        ' 7, and an empty table gives 0, so no bars are drawn.
        If RowsNumber.Rows.Count <= 20 Then defaultValue = RowsNumber.Rows.Count

        SecondaryChart.Visible = False
        PrimaryChart.Visible = False
        SecondaryChart.Visible = False
        ' Clears the previous run's data and image, since other commands call it again.
        SecondaryChart.PeFunction.Reinitialize()
        SecondaryChart.PeFunction.ReinitializeResetImage()
        SecondaryChart.PeFunction.Reset()

        Dim app1(), app2(), app3() As Single
        ' ReDim 50 gives indices 0 to 50. The loop fills indices from 1, and index 0 is never
        ' written.
        ReDim app1(50)
        ReDim app2(50)
        ReDim app3(50)

        _rowIndex = 0
        ' _rowIndex counts from 1, while DataTable rows count from 0, hence the -1. Column 1 is
        ' the label, column 2 is the sources value and column 3 is the weight.
        Do Until _rowIndex = defaultValue
            _rowIndex = _rowIndex + 1
            ' A row with an empty label leaves zeros in all three arrays at that index and keeps
            ' whatever _pointLabels already held there.
            If RowsNumber.Rows(_rowIndex - 1).Item(1) <> String.Empty Then
                _pointLabels(_rowIndex) = UCase(Trim(RowsNumber.Rows(_rowIndex - 1).Item(1)))

                Dim num As Single : num = RowsNumber.Rows(_rowIndex - 1).Item(3)   ' PESO!!!!!!!!!
                ' For example, a weight of 0.8 gives app1 = 80 and app2 = 20, and a sources value
                ' of 3 gives app3 = 300.
                app1(_rowIndex) = num * 100

                num = 1 - RowsNumber.Rows(_rowIndex - 1).Item(3)   ' 1 MENOS PESO////////////
                app2(_rowIndex) = num * 100

                app3(_rowIndex) = RowsNumber.Rows(_rowIndex - 1).Item(2) * 100   ' SOURCES!!!!!!!!!

            End If
        Loop

        ' Three subsets are declared and labelled, but Y values are filled only for subset 0, from
        ' app3.
        SecondaryChart.PeData.Subsets = 3
        SecondaryChart.PeData.Points = defaultValue
        SecondaryChart.PeString.SubsetLabels(0) = "POSITIVO/postivo"
        SecondaryChart.PeString.SubsetLabels(1) = "NEGATIVO/negative"
        SecondaryChart.PeString.SubsetLabels(2) = "NEUTRAL"

        For _rowIndex = 1 To defaultValue

            ' Chart points are 0-based, so point _rowIndex - 1 receives the label and value of row
            ' _rowIndex.
            SecondaryChart.PeString.PointLabels(_rowIndex - 1) = _pointLabels(_rowIndex)

            SecondaryChart.PeData.Y(0, _rowIndex - 1) = app3(_rowIndex)

        Next _rowIndex

        ' The shared style and defaults are applied first, so every property set after this
        ' overrides them.
        Call AppUtilities.ApplyStyleSetting(SecondaryChart)

        Call ChartHelpers.ApplyChartDefaults(SecondaryChart)

        SecondaryChart.PeFunction.Reinitialize()

        SecondaryChart.PePlot.Method = CType(18, GraphPlottingMethod)

        SecondaryChart.PeLegend.Style = CType(1, LegendStyle)
        SecondaryChart.PeLegend.Location = CType(0, LegendLocation)

        SecondaryChart.PeConfigure.ImageAdjustBottom = 50 ' Dimensione CAPTIONS


        SecondaryChart.PeString.XAxisLabel = " "
        SecondaryChart.PeString.YAxisLabel = " "
        SecondaryChart.PeColor.QuickStyle = CType(4, QuickStyle)
        SecondaryChart.PeGrid.LineControl = CType(1, GridLineControl)

        ' The custom menu text chains every point label. For labels A and B it becomes the two
        ' messages followed by " < A < B".
        Dim Titolo1 As String = AppUtilities.Messages(429) & " " & LCase(AppUtilities.Messages(601))

        For _rowIndex = 1 To defaultValue

            Titolo1 = Titolo1 & " < " & _pointLabels(_rowIndex)

        Next _rowIndex

        SecondaryChart.PeUserInterface.Menu.CustomMenuText(0) = Titolo1

        PrimaryChart.PeUserInterface.Cursor.PromptTracking = False
        SecondaryChart.PeGrid.InFront = False

        ' The image is rebuilt before the graph rectangle is read, so the rectangle reflects the
        ' current layout.
        SecondaryChart.PeFunction.ReinitializeResetImage()

        Dim top2, left2, right2, bottom2 As Short
        With SecondaryChart.PeFunction.GetRectGraph
            top2 = .Top
            left2 = .Left
            right2 = .Right
            bottom2 = .Bottom
        End With

        With SecondaryChart.PeAnnotation.Table
            ' The annotation table is placed 150 units left of the graph's right edge and 25 below
            ' its top.
            .X = right2 - 150
            .Y = top2 + 25
        End With

        SecondaryChart.PeUserInterface.HotSpot.Point = True

        With SecondaryChart.PeColor
            ' Subset 0 is drawn partly transparent (alpha 200), while the other two colors are
            ' opaque.
            .SubsetColors(0) = Color.FromArgb(200, 255, 0, 0)
            .SubsetColors(1) = Color.FromArgb(255, 65, 105, 225)
            .SubsetColors(2) = Color.FromArgb(255, 192, 192, 192)

        End With

        SecondaryChart.PeString.MainTitle = "NODES > " & _selectedName & " <"

        SecondaryChart.PePlot.Option.GradientBars = 8

        SecondaryChart.PePlot.DataShadows = CType(2, DataShadows)

        ' Only the Y maximum is fixed by hand, at 0.99, and the Y minimum stays automatic.
        SecondaryChart.PeGrid.Configure.ManualScaleControlY = ManualScaleControl.Max
        SecondaryChart.PeGrid.Configure.ManualMaxY = 0.99

        SecondaryChart.PeFont.MainTitle.Font = "ARIAL"
        SecondaryChart.PeFont.SizeTitleCntl = 0.8
        SecondaryChart.PeFont.MainTitle.Bold = True

        SecondaryChart.Visible = True

        Dim cc As Integer = 0

        Try

            ' cc runs alongside _rowIndex - 1, so annotation cc and point color cc belong to point
            ' _rowIndex - 1.
            For _rowIndex = 1 To defaultValue

                SecondaryChart.PeAnnotation.Graph.X(cc) = _rowIndex
                SecondaryChart.PeAnnotation.Graph.Y(cc) = 1 / 10

                ' The bar color depends on (1 - weight) * 100. A weight of 1 gives 0 and the first
                ' color, a weight of 0.9 gives 10 and the second, and a weight of 0.5 gives 50 and
                ' the third.
                If app2(_rowIndex) = 0 Then
                    SecondaryChart.PeColor.PointColors(0, cc) = Color.FromArgb(200, 255, 0, 0)
                ElseIf app2(_rowIndex) <= 25 Then
                    SecondaryChart.PeColor.PointColors(0, cc) = Color.FromArgb(255, 65, 105, 225)
                Else
                    SecondaryChart.PeColor.PointColors(0, cc) = Color.FromArgb(255, 192, 192, 192)
                End If

                SecondaryChart.PeAnnotation.Graph.Bold(cc) = False
                SecondaryChart.PeAnnotation.Graph.InFront(cc) = CType(1, AnnotationInFront)

                SecondaryChart.PeFont.GraphAnnotationTextSize = 1

                cc = cc + 1

                SecondaryChart.PeAnnotation.InFront = True

                SecondaryChart.PeAnnotation.Graph.Show = True

            Next _rowIndex

        Catch ex As Exception
            ' An error in this loop only shows a message, and the chart setup after the Try block
            ' still runs.
            MessageBox.Show(ex.ToString)
        End Try

        SecondaryChart.PeAnnotation.Graph.Show = True

        SecondaryChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 255)
        SecondaryChart.PeColor.Desk = Color.FromArgb(255, 255, 255, 255)


        ' PlotCustomization is set to False again further down, and that later value is the one in
        ' effect at Refresh.
        SecondaryChart.PeUserInterface.Dialog.PlotCustomization = True

        SecondaryChart.PeUserInterface.Menu.DataPrecision = MenuControl.Hide
        SecondaryChart.PeUserInterface.Menu.MarkDataPoints = MenuControl.Hide


        SecondaryChart.PeUserInterface.Menu.ShowLegend = MenuControl.Hide
        SecondaryChart.PeUserInterface.Menu.GraphPlusTable = MenuControl.Hide


        SecondaryChart.PeUserInterface.Dialog.PlotCustomization = False


        SecondaryChart.Refresh()

        SecondaryChart.Visible = True

        ' Export is enabled only once a chart has been built.
        ExportButton.Enabled = True

        Cursor.Current = Cursors.Default

        SecondaryChart.Visible = True
        ' This routine ends with SecondaryChart visible and PrimaryChart hidden.
        PrimaryChart.Visible = False

    End Sub

    Private Sub BindSummaryGrid()

        Dim RowsNumber As Data.DataTable
        Dim TOPIC_SUBTOPICS As Boolean = False

        ' Because And does not short-circuit, TableExists is called even when IsPaused is False.
        ' Both must be true to read the alternate table and switch the second column to POSITION.
        If AppUtilities.TableExists("SS_Topics_Subtopics_TAG_1") And AppUtilities.IsPaused Then
            TOPIC_SUBTOPICS = True
            AppUtilities.CommandText = "SELECT * FROM NOMETABELLA_GOD_1"
        Else
            AppUtilities.CommandText = "SELECT * FROM NOMETABELLA_1"

        End If

        RowsNumber = AppUtilities.FillDataTable(AppUtilities.CommandText)

        ' FileIndex keeps the row count and is used in the header. With 12 rows the header reads
        ' "NODES (# 12)", since Str puts a leading space before positive numbers.
        AppUtilities.FileIndex = (RowsNumber.Rows.Count)


        ' DataSource is cleared first because Rows.Clear throws on a data-bound DataGridView.
        ResultsGrid.DataSource = Nothing
        ResultsGrid.Rows.Clear()
        ResultsGrid.DataSource = RowsNumber

        ' The code expects at least two columns. The column widths are 75% and 20% of the grid
        ' width, so a 400-pixel grid gives 300 and 80.
        ResultsGrid.Columns(0).Width = (ResultsGrid.Width * 75) / 100
        ResultsGrid.Columns(1).Width = (ResultsGrid.Width * 20) / 100


        ' The "0" format shows the RESONANCE values as whole numbers, and the POSITION values are
        ' left unformatted.
        If TOPIC_SUBTOPICS = False Then ResultsGrid.Columns(1).DefaultCellStyle.Format = "0"
        ResultsGrid.Columns(0).ReadOnly = True
        ResultsGrid.Columns(1).ReadOnly = True
        ResultsGrid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ResultsGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ResultsGrid.Columns(0).HeaderCell.Value = "NODES (#" & Str(AppUtilities.FileIndex) & ")"
        If TOPIC_SUBTOPICS = False Then
            ResultsGrid.Columns(1).HeaderCell.Value = "RESONANCE"
        Else
            ResultsGrid.Columns(1).HeaderCell.Value = "POSITION"
        End If

        ResultsGrid.Cursor = Cursors.Hand

        ' With an empty table CurrentRow is Nothing and no table is named.
        _selectedName = If(ResultsGrid.CurrentRow Is Nothing, String.Empty, ResultsGrid.CurrentRow.Cells(0).Value.ToString)


    End Sub

End Class
