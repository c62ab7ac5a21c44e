' Draws a two-dimensional map of data rows on one Pesgo chart when Button34 is clicked, using the
' two dimension numbers typed in ComboBox26 and ComboBox28. The handler runs in three stages. It
' checks both numbers against AppUtilities.PageCount, then computes each group's percentage share
' from one query and reads coordinates and labels from a second query, then configures and shows
' the chart. Both queries go through AppUtilities.FillDataTable via the shared
' AppUtilities.CommandText, whose text depends on which tables exist and on AppUtilities flags.
' Form fields such as RowTotal, PointIndex and the menu texts are left holding this plot's values.
Imports Gigasoft.ProEssentials.Enums

Partial Friend NotInheritable Class MainForm6
    Inherits System.Windows.Forms.Form

    Public Sub PlotDimensionMap() Handles Button34.Click
        ' MaxRange bounds both dimension numbers below and is refreshed on every click, so the
        ' checks follow the current AppUtilities.PageCount.
        MaxRange = AppUtilities.PageCount

        ' dimensions: they must be > than df rows number

        Const MaxPoints As Short = 300
        ' The point arrays run from 0 to 300 and are filled from index 1, so at most 300 rows of
        ' the second query fit. The percentages array runs from 0 to 50 and is indexed by the key
        ' in column 0 of the first query, so that key must lie in this range.
        Const MaxGroups As Short = 50
        Dim xFinal() As Double, yFinal() As Double, pointLabels() As String, offsets() As Double
        Dim percentages() As Double

        '''' CHECKS  ''''''''' 

        Dim firstOutOfRange As Boolean, secondOutOfRange As Boolean, tableName As String
        ' Val reads the leading number and gives 0 for text that does not start with one, so empty
        ' or non-numeric input fails the lower bound. For example, "3 axis" reads as 3 and passes
        ' when MaxRange is at least 3.
        firstOutOfRange = Val(Trim(ComboBox26.Text)) < 1 Or Val(Trim(ComboBox26.Text)) > MaxRange
        ' Each rejection shows its message, moves focus to the box at fault, closes file number 2
        ' and leaves before any query runs.
        If firstOutOfRange Then
            MsgBox(AppUtilities.Messages(835), MsgBoxStyle.OkOnly)
            ComboBox26.Focus()
            FileClose(2)
            Exit Sub
        End If
        secondOutOfRange = Val(Trim(ComboBox28.Text)) < 1 Or Val(Trim(ComboBox28.Text)) > MaxRange
        If secondOutOfRange Then
            MsgBox(AppUtilities.Messages(919), MsgBoxStyle.OkOnly)
            ComboBox28.Focus()
            FileClose(2)
            Exit Sub
        End If
        ReDim xFinal(MaxPoints), yFinal(MaxPoints), pointLabels(MaxPoints), offsets(MaxPoints)
        ReDim percentages(MaxGroups)
        Dim selectedText As String, tableFlag As Short, seriesIndex As Short, pointNumber As Byte
        Dim table As DataTable
        selectedText = ComboBox09.Text

        ''''''''  COMPUTE ''''''''' 

        Statistics.Initialize()

        ' The first query depends on whether this table exists, and tableFlag records the result
        ' as 1 or 0.
        tableName = EnvironmentProbe.GetText(-354041154)
        tableFlag = 0
        If AppUtilities.TableExists(tableName) Then tableFlag = 1

        If tableFlag <> 1 Then
            If AppUtilities.RedValue = 1 And AppUtilities.SortColumn = 1 Then AppUtilities.CommandText = EnvironmentProbe.GetText(-353937855)
            If AppUtilities.RedValue = 1 And AppUtilities.SortColumn <> 1 Then AppUtilities.CommandText = EnvironmentProbe.GetText(-353937855)
            If AppUtilities.RedValue <> 1 And AppUtilities.SortColumn = 1 Then AppUtilities.CommandText = EnvironmentProbe.GetText(-353937855)
            If AppUtilities.RedValue <> 1 And AppUtilities.SortColumn <> 1 Then AppUtilities.CommandText = EnvironmentProbe.GetText(-353937855)
        Else
            ' When the table exists, the two cases with RedValue other than 1 are further split on
            ' TopMargin. A TopMargin outside 1 to 4 matches no branch there and leaves CommandText
            ' as it was.
            If AppUtilities.RedValue = 1 And AppUtilities.SortColumn = 1 Then AppUtilities.CommandText = EnvironmentProbe.GetText(-353936919)
            If AppUtilities.RedValue = 1 And AppUtilities.SortColumn <> 1 Then AppUtilities.CommandText = EnvironmentProbe.GetText(-353936919)
            If AppUtilities.RedValue <> 1 And AppUtilities.SortColumn = 1 Then
                If AppUtilities.TopMargin = 1 Then AppUtilities.CommandText = EnvironmentProbe.GetText(-353937101)
                If AppUtilities.TopMargin = 2 Then AppUtilities.CommandText = EnvironmentProbe.GetText(-353937101)
                If AppUtilities.TopMargin = 3 Then AppUtilities.CommandText = EnvironmentProbe.GetText(-353937101)
                If AppUtilities.TopMargin = 4 Then AppUtilities.CommandText = EnvironmentProbe.GetText(-353937101)
            End If
            If AppUtilities.RedValue <> 1 And AppUtilities.SortColumn <> 1 Then
                If AppUtilities.TopMargin = 1 Or AppUtilities.TopMargin = 3 Then AppUtilities.CommandText = EnvironmentProbe.GetText(-353937295)
                If AppUtilities.TopMargin = 2 Then AppUtilities.CommandText = EnvironmentProbe.GetText(-353937295)
                If AppUtilities.TopMargin = 4 Then AppUtilities.CommandText = EnvironmentProbe.GetText(-353937295)
            End If
        End If

        ' Column 1 of this result holds each group's value, and the loop sums them so each can be
        ' turned into a share of the whole.
        table = AppUtilities.FillDataTable(AppUtilities.CommandText)
        TotalValue = 0
        For _rowIndex = 0 To table.Rows.Count - 1
            TotalValue = TotalValue + Val(table.Rows(_rowIndex).Item(1))
        Next
        CurrentValue = 0
        For i As Integer = 0 To table.Rows.Count - 1
            CurrentValue = Val(table.Rows(i).Item(1))
            ' Each share is a percentage, formatted and then stored as a number, and keyed by the
            ' group number in column 0. For example, values 30 and 70 give a total of 100 and
            ' shares of 30 and 70.
            percentages(Val(table.Rows(i).Item(0))) = Format$(CurrentValue / TotalValue * 100, EnvironmentProbe.GetText(-354028890)) 'Percentuale
        Next
        For i As Integer = 0 To table.Rows.Count - 1
            ' Copies the shares into offsets at 1-based positions in row order, so offsets(1)
            ' holds the first row's share.
            offsets(i + 1) = percentages(Val(table.Rows(i).Item(0)))
        Next

        ' Picks the coordinate query. IsLocked and the Labels(7) test choose between two tables,
        ' and the query for each depends on whether that table exists.
        If AppUtilities.IsLocked Then
            If AppUtilities.Labels(7) = EnvironmentProbe.GetText(-353933835) Then 'sc/sr
                Dim found As Short = 0
                tableName = EnvironmentProbe.GetText(-354041244)
                If AppUtilities.TableExists(tableName) Then found = 1
                If found = 0 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353936453)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353936687)
                End If
            Else ' col/row clustering
                Dim found As Short = 0
                tableName = EnvironmentProbe.GetText(-354041272)
                If AppUtilities.TableExists(tableName) Then found = 1
                If found = 0 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353936827)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353936840)
                End If
            End If
        Else ' not clustering
            If AppUtilities.Labels(7) = EnvironmentProbe.GetText(-353933835) Then 'sc/sr
                Dim found As Short = 0
                tableName = EnvironmentProbe.GetText(-354041244)
                If AppUtilities.TableExists(tableName) Then found = 1
                If found = 0 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353935956)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353936077)
                End If
            Else ' col/row clustering
                Dim found As Short = 0
                tableName = EnvironmentProbe.GetText(-354041272)
                If AppUtilities.TableExists(tableName) Then found = 1
                If found = 0 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353936216)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353936334)
                End If
            End If
        End If

        ' In this result, column 0 is the point label and the following columns hold one
        ' coordinate per dimension.
        table = AppUtilities.FillDataTable(AppUtilities.CommandText)
        pointNumber = 1
        For _rowIndex = 0 To table.Rows.Count - 1
            ' Dimension n is read from column n + 1 because column 0 is the label, so dimension 2
            ' reads column 3.
            Dim firstColumn As Short = 1 + Val(Trim(ComboBox26.Text))
            Dim secondColumn As Short = 1 + Val(Trim(ComboBox28.Text))
            xFinal(_rowIndex + 1) = table.Rows(_rowIndex).Item(firstColumn)
            yFinal(_rowIndex + 1) = table.Rows(_rowIndex).Item(secondColumn)
            pointLabels(_rowIndex + 1) = table.Rows(_rowIndex).Item(0)
            ' Labels whose first six characters match the prefix get a bubble size, and other rows
            ' get 0. The pointNumber counter hands out the earlier stored offsets in order: the
            ' first matching row takes offsets(1), the next offsets(2). As a Byte, pointNumber
            ' counts to 255.
            If Strings.Left(pointLabels(_rowIndex + 1), 6) <> EnvironmentProbe.GetText(-353933069) Then
                offsets(_rowIndex + 1) = 0
            Else
                offsets(_rowIndex + 1) = offsets(pointNumber)
                pointNumber = pointNumber + 1
            End If
            ' An exact zero becomes 0.001, so the point falls on the positive side and matches one
            ' of the strict quadrant tests used for colouring below.
            If xFinal(_rowIndex + 1) = 0 Then xFinal(_rowIndex + 1) = 0.001
            If yFinal(_rowIndex + 1) = 0 Then yFinal(_rowIndex + 1) = 0.001
        Next

        ' After the loop, _rowIndex equals the row count; 12 rows leave it at 12, which is the
        ' last 1-based index filled. RowTotal carries that count to the plotting helper and to the
        ' colouring loop.
        RowTotal = _rowIndex

        '''''''''''''''''''  DRAW '''''''''''''

        ChartPesgo15.PeFunction.Reinitialize()
        ' Clears the earlier data and image so a previous plot does not carry over into this one.
        ChartPesgo15.PeFunction.ReinitializeResetImage()
        ChartPesgo15.PeFunction.Reset()
        seriesIndex = 1
        PlotLabel = EnvironmentProbe.GetText(-353935441)
        ChartPesgo15.PeAnnotation.Show = False
        AppUtilities.ApplyStyleSetting(ChartPesgo15)
        ' The helper receives the 1-based arrays together with RowTotal and series index 1.
        ChartHelpers.PlotMapPoints(ChartPesgo15, pointLabels, xFinal, yFinal, offsets, RowTotal, seriesIndex, PlotLabel)

        ' keep constant scale
        ChartPesgo15.PeGrid.Configure.ManualScaleControlX = ManualScaleControl.MinMax
        ChartPesgo15.PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax
        ChartPesgo15.PeGrid.Configure.ManualScaleControlZ = ManualScaleControl.MinMax

        ' When collapsed, the axis limits come from columns 2 and 3 of a further query. The
        ' extremes start at 0, so the range always includes the origin: x values from 0.4 to 0.8
        ' give limits of -0.025 and 0.825.
        If AppUtilities.IsCollapsed Then
            Dim xMaxCoord As Single, yMaxCoord As Single, xMinCoord As Single, yMinCoord As Single
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354045776)
            table = AppUtilities.FillDataTable(AppUtilities.CommandText)
            For _rowIndex = 0 To table.Rows.Count - 1
                If table.Rows(_rowIndex).Item(2) > xMaxCoord Then xMaxCoord = table.Rows(_rowIndex).Item(2)
                If table.Rows(_rowIndex).Item(2) < xMinCoord Then xMinCoord = table.Rows(_rowIndex).Item(2)
                If table.Rows(_rowIndex).Item(3) > yMaxCoord Then yMaxCoord = table.Rows(_rowIndex).Item(3)
                If table.Rows(_rowIndex).Item(3) < yMinCoord Then yMinCoord = table.Rows(_rowIndex).Item(3)
            Next
            table.Dispose()
            ' A margin of 0.025 on every side keeps the outermost points off the frame.
            ChartPesgo15.PeGrid.Configure.ManualMaxX = xMaxCoord + 0.025
            ChartPesgo15.PeGrid.Configure.ManualMinX = xMinCoord - 0.025
            ChartPesgo15.PeGrid.Configure.ManualMaxY = yMaxCoord + 0.025
            ChartPesgo15.PeGrid.Configure.ManualMinY = yMinCoord - 0.025
        End If

        ' Chart points and annotations are 0-based while the arrays are 1-based, so PointIndex
        ' runs one behind _rowIndex.
        PointIndex = 0
        For _rowIndex = 1 To RowTotal

            ' POINTS COLORS BY QUADRANT 
            If xFinal(_rowIndex) > 0 And yFinal(_rowIndex) > 0 Then ChartPesgo15.PeColor.PointColors(0, PointIndex) = Color.FromArgb(200, 0, 0, 200)
            If xFinal(_rowIndex) < 0 And yFinal(_rowIndex) < 0 Then ChartPesgo15.PeColor.PointColors(0, PointIndex) = Color.FromArgb(200, 200, 0, 200)
            If xFinal(_rowIndex) < 0 And yFinal(_rowIndex) > 0 Then ChartPesgo15.PeColor.PointColors(0, PointIndex) = Color.FromArgb(200, 200, 0, 0)
            If xFinal(_rowIndex) > 0 And yFinal(_rowIndex) < 0 Then ChartPesgo15.PeColor.PointColors(0, PointIndex) = Color.FromArgb(200, 0, 200, 200)

            ' Each point also gets a graph annotation at its own coordinates carrying its label.
            ' Show is set only inside this loop, so with zero rows the annotations stay hidden.
            ChartPesgo15.PeAnnotation.Graph.X(PointIndex) = xFinal(_rowIndex)
            ChartPesgo15.PeAnnotation.Graph.Y(PointIndex) = yFinal(_rowIndex)
            ChartPesgo15.PeAnnotation.Graph.Type(PointIndex) = 37
            ChartPesgo15.PeAnnotation.Graph.Text(PointIndex) = pointLabels(_rowIndex)
            ChartPesgo15.PeAnnotation.Graph.InFront(PointIndex) = CType(2, AnnotationInFront)
            ChartPesgo15.PeFont.GraphAnnotationTextSize = 80
            ChartPesgo15.PeAnnotation.Graph.Bold(PointIndex) = True
            ChartPesgo15.PeAnnotation.Show = True
            PointIndex = PointIndex + 1
        Next

        ChartPesgo15.PePlot.Option.GraphDataLabels = False
        ' Data labels are off and annotations are moveable, so the annotation text is the only
        ' label and can be dragged.
        ChartPesgo15.PeAnnotation.Graph.Moveable = True

        ' Hot spots respond to annotations rather than to data points.
        ChartPesgo15.PeUserInterface.HotSpot.Data = False
        ChartPesgo15.PeUserInterface.HotSpot.GraphAnnotation = True
        ChartPesgo15.PeFont.FontSize = CType(1, FontSize)
        ChartPesgo15.PeAnnotation.Graph.BackColor = Color.FromArgb(200, 255, 255, 255)

        Dim titleKey As String

        '''''''''''''''''''''''''''''''''''''''''''''''''   GRAPH TITLES '''''''''''''''''''''''''''''''''''''''''''''''''''

        titleKey = Trim(ComboBox26.Text) & EnvironmentProbe.GetText(-354044428) & Trim(ComboBox28.Text)
        ' The main title comes from ComboBox24. The subtitle names both dimensions and adds their
        ' search terms unless recording is on.
        ChartPesgo15.PeString.MainTitle = ComboBox24.Text
        If Not AppUtilities.IsRecording Then
            ChartPesgo15.PeString.SubTitle = EnvironmentProbe.GetText(-354039756) & Str(Val(Trim(ComboBox26.Text))) &
                                    EnvironmentProbe.GetText(-354044420) & String.Format(EnvironmentProbe.GetText(-354044539), AppUtilities.SearchTerms(Val(Trim(ComboBox26.Text)))) &
                                    EnvironmentProbe.GetText(-354044524) & Str(Val(Trim(ComboBox28.Text))) &
                                    EnvironmentProbe.GetText(-354044420) & String.Format(EnvironmentProbe.GetText(-354044539), AppUtilities.SearchTerms(Val(Trim(ComboBox28.Text)))) &
                                    EnvironmentProbe.GetText(-354044511)
        Else
            ChartPesgo15.PeString.SubTitle = EnvironmentProbe.GetText(-354039756) & Str(Val(Trim(ComboBox26.Text))) &
                                    EnvironmentProbe.GetText(-354038844) & Str(Val(Trim(ComboBox28.Text)))
        End If

        ChartPesgo15.PeFont.SubTitle.Font = EnvironmentProbe.GetText(-354030512)
        ChartPesgo15.PeFont.SubTitle.Bold = False
        ChartPesgo15.PeFont.MainTitle.Font = EnvironmentProbe.GetText(-354030512)
        ChartPesgo15.PeFont.MainTitle.Bold = False
        ChartPesgo15.PeUserInterface.Cursor.PromptTracking = False
        ChartPesgo15.PeUserInterface.Menu.DataShadow = MenuControl.Hide
        ChartPesgo15.PeUserInterface.Menu.DataPrecision = MenuControl.Hide
        ChartPesgo15.PeUserInterface.Menu.IncludeDataLabels = MenuControl.Hide
        ChartPesgo15.PeUserInterface.Menu.MarkDataPoints = MenuControl.Hide
        ChartPesgo15.PeUserInterface.Menu.ShowLegend = MenuControl.Hide
        ChartPesgo15.PeUserInterface.Menu.PlotMethod = MenuControl.Hide
        ChartPesgo15.PePlot.Allow.Bubble = True

        ' Custom menu entries 0 to 2 are built by joining messages with a separator string.
        PrimaryMenuText = AppUtilities.Messages(1445) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(205) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(174)
        ChartPesgo15.PeUserInterface.Menu.CustomMenuText(0) = PrimaryMenuText
        PrimaryMenuText = EnvironmentProbe.GetText(-354049027) & AppUtilities.Messages(953) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(744)
        ChartPesgo15.PeUserInterface.Menu.CustomMenuText(1) = PrimaryMenuText
        ' Val tolerates trailing text, so the dimension texts are read with Val here as in the
        ' range checks.
        If Val(Trim(ComboBox26.Text)) >= Val(Trim(ComboBox28.Text)) Or Val(Trim(ComboBox28.Text)) = AppUtilities.ZoomLevel Or RowTotal >= 50 Then
            ChartPesgo15.PeUserInterface.Menu.CustomMenu(1, 1) = CType(1, CustomMenu)
            ChartPesgo15.PeUserInterface.Menu.CustomMenu(1, 2) = CType(1, CustomMenu)
        End If

        SecondaryMenuText = AppUtilities.Messages(1444) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(953) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(744)
        ChartPesgo15.PeUserInterface.Menu.CustomMenuText(2) = SecondaryMenuText

        ' The plotting method is 1 when LastErrorCode is 2, and 7 otherwise.
        If AppUtilities.LastErrorCode = 2 Then ChartPesgo15.PePlot.Method = CType(1, SGraphPlottingMethod) Else ChartPesgo15.PePlot.Method = CType(7, SGraphPlottingMethod)
        If AppUtilities.LastErrorCode = 2 Then ChartPesgo15.PePlot.Method = CType(1, SGraphPlottingMethod)
        ChartPesgo15.PeColor.Desk = Color.FromArgb(255, 255, 255, 255)
        ' IsAnimated turns the desk and graph background white and changes the border type.
        If AppUtilities.IsAnimated Then ChartPesgo15.PeColor.Desk = Color.White : ChartPesgo15.PeColor.GraphBackground = Color.White : ChartPesgo15.PeConfigure.BorderTypes = CType(2, TABorder)
        ' The other charts sharing this area are hidden, and the image is rebuilt and refreshed
        ' before this chart is shown.
        ChartPe3do14.Visible = False
        ChartPepco30.Visible = False
        ChartPego13.Visible = False
        ChartPesgo15.PeFunction.ReinitializeResetImage()
        ChartPesgo15.Refresh()
        ChartPesgo15.Visible = True
        ' Once a map is shown, Button12 is enabled and Button39 is disabled.
        Button12.Enabled = True
        Button39.Enabled = False

    End Sub

End Class
