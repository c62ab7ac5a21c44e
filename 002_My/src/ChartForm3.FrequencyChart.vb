' Builds a two-subset frequency bar chart on SecondaryChart from the rows of VIEW_GRAPHS_1, then
' styles it and shows it. BuildChart first checks that a table exists. Depending on _viewMode, it
' either reads VIEW_GRAPHS_1 as it stands or refills it before reading. It loads up to 20 rows
' into _pointLabels and local arrays, plots each value beside its complement to 1, and writes menu
' and footer text that lists the labels. AppUtilities.CommandText is shared throughout, so each
' count or fill reads whatever statement was set just before it. ResetAndBuildChart stores
' "FREQUENCIES" in Labels(6) and then calls BuildChart.
Partial Friend NotInheritable Class ChartForm3
    Inherits System.Windows.Forms.Form

    Private Sub BuildChart()

        Dim lngList As Short
        Dim word As String
        Dim adp As SqlClient.SqlDataAdapter
        Dim tb2 As DataTable
        Dim ar(50), arx(50), ary(50) As Single
        Dim xyz As Boolean

        ' An empty sort box falls back to upper-cased message 328, and that value is what gets
        ' copied into Labels(5).
        If SortBox.Text = String.Empty Then SortBox.Text = UCase(AppUtilities.Messages(328))

        AppUtilities.Labels(5) = SortBox.Text
        AppUtilities.Labels(7) = FormatBox.Text

        Cursor.Current = Cursors.Default
        ' Both charts stay hidden while the data is rebuilt; only SecondaryChart is made visible
        ' again, at the end of the method.
        PrimaryChart.Visible = False
        SecondaryChart.Visible = False
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        AppUtilities.StartIndex = 2
        AppUtilities.EndIndex = 5

        ' lngList becomes 1 only when TableExists reports the table named in word; otherwise the
        ' method restores the cursor and returns with both charts still hidden.
        lngList = 0
        word = "<|lst_1|>"
        xyz = AppUtilities.TableExists(word)
        If xyz = True Then lngList = 1         ' list exists

        If lngList < 1 Then
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Return
        End If

        ' Clears the chart's earlier data and image before it is refilled.
        With SecondaryChart
            .PeFunction.Reinitialize()
            .PeFunction.ReinitializeResetImage()
            .PeFunction.Reset()
        End With

        Try
            ' Mode 2 reads the stored rows sorted by V1 from highest to lowest. Other modes first
            ' pass the insert prefix to RunConditionalUpdate and run four stored statements, then
            ' read all rows ordered by ITEMS.
            If _viewMode = 2 Then
                AppUtilities.CommandText = "SELECT ITEMS, V1, V2, V3 FROM VIEW_GRAPHS_1 ORDER BY V1 desc"
            Else
                word = "INSERT INTO VIEW_GRAPHS_1 (ITEMS, V1, V2, V3) "
                Call AppUtilities.RunConditionalUpdate(word)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354066710)
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354066851)
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354066909)
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354074122)
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = "SELECT * FROM VIEW_GRAPHS_1 ORDER BY ITEMS "
            End If
        Catch ex As Exception
            ' After an error the method stops here and leaves both charts hidden.
            MessageBox.Show(ex.Message)
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Return
        End Try

        ' The row count for CommandText comes back through FileSizeBytes, which is cleared first.
        AppUtilities.FileSizeBytes = 0
        Call AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes) ' number of records
        _pointCount2 = CInt(AppUtilities.FileSizeBytes)

        ' Above 20 rows the count drops to 20 minus FileIndex; for example, 35 rows with FileIndex
        ' 3 gives 17 points, while 12 rows gives 12.
        If _pointCount2 > 20 Then _pointCount2 = 20 - AppUtilities.FileIndex ' limited to 20 elements
        ' Indexes 1 to 50 are cleared; index 0 of these arrays is never used.
        For _rowIndex = 1 To 50
            ar(_rowIndex) = 0
            arx(_rowIndex) = 0
            ary(_rowIndex) = 0
            _pointLabels(_rowIndex) = String.Empty
        Next

        adp = New SqlClient.SqlDataAdapter(AppUtilities.CommandText, AppUtilities.Connection)
        tb2 = New DataTable()
        adp.Fill(tb2)

        ' The table rows are zero-based and the arrays are one-based, hence _rowIndex - 1. The
        ' fill uses the same CommandText as the count, so _pointCount2 never exceeds the rows
        ' returned.
        For _rowIndex = 1 To _pointCount2
            _pointLabels(_rowIndex) = UCase(tb2.Rows(_rowIndex - 1).Item(0))
            ar(_rowIndex) = CSng(tb2.Rows(_rowIndex - 1).Item(1))
            arx(_rowIndex) = ar(_rowIndex)
            ary(_rowIndex) = ar(_rowIndex)

        Next
        ' Two subsets, one point per loaded row.
        SecondaryChart.PeData.Subsets = 2
        SecondaryChart.PeData.Points = _pointCount2

        ' Mode 3 builds both subset labels from messages and Labels(4). Otherwise the sort box
        ' text is used, replaced by message 328 when ColumnCount is 2.
        If _viewMode = 3 Then

            SecondaryChart.PeString.SubsetLabels(0) = EnvironmentProbe.dgh(-354074426) & UCase(AppUtilities.Messages(322)) & "FREQUENCIES" & UCase(AppUtilities.Messages(276)) & EnvironmentProbe.dgh(-354041185) & UCase(AppUtilities.Labels(4)) & EnvironmentProbe.dgh(-354041183)
            SecondaryChart.PeString.SubsetLabels(1) = EnvironmentProbe.dgh(-354074412) & UCase(AppUtilities.Messages(276)) & UCase(AppUtilities.Messages(1401))
        Else
            SecondaryChart.PeString.SubsetLabels(0) = SortBox.Text
            SecondaryChart.PeString.SubsetLabels(1) = EnvironmentProbe.dgh(-354074405) & SortBox.Text

            If AppUtilities.ColumnCount = 2 Then
                SecondaryChart.PeString.SubsetLabels(0) = UCase(AppUtilities.Messages(328))
                SecondaryChart.PeString.SubsetLabels(1) = EnvironmentProbe.dgh(-354074405) & UCase(AppUtilities.Messages(328)) & EnvironmentProbe.dgh(-354044420) & UCase(AppUtilities.Messages(1538)) & EnvironmentProbe.dgh(-354074392) & SortBox.Text & EnvironmentProbe.dgh(-354033111)
            End If

        End If


        ' Subset 1 holds 1 minus the value, so the two bars of a point add up to 1; for example,
        ' 0.3 gives bars of 0.3 and 0.7.
        For _rowIndex = 1 To _pointCount2
            SecondaryChart.PeString.PointLabels(_rowIndex - 1) = _pointLabels(_rowIndex)

            If _viewMode = 3 Then
                SecondaryChart.PeData.Y(0, _rowIndex - 1) = ar(_rowIndex)
                SecondaryChart.PeData.Y(1, _rowIndex - 1) = arx(_rowIndex)
                SecondaryChart.PeData.Y(1, _rowIndex - 1) = 1 - ary(_rowIndex)
            Else
                SecondaryChart.PeData.Y(0, _rowIndex - 1) = ary(_rowIndex)
                SecondaryChart.PeData.Y(1, _rowIndex - 1) = 1 - ary(_rowIndex)
            End If

        Next
        ' The final count is kept in _pointCount, and Mode records this chart as "FREQUENCIES".
        _pointCount = _pointCount2
        Mode = "FREQUENCIES"

        ' Style settings and defaults are applied first; the Reinitialize that follows makes the
        ' chart pick up the new data and settings.
        Call AppUtilities.ApplyStyleSetting(SecondaryChart)

        Call ChartHelpers.ApplyChartDefaults(SecondaryChart)

        SecondaryChart.PeFunction.Reinitialize()
        SecondaryChart.PeFunction.ReinitializeResetImage()

        SecondaryChart.PePlot.Method = CType(18, Gigasoft.ProEssentials.Enums.GraphPlottingMethod)

        SecondaryChart.PeLegend.Style = Gigasoft.ProEssentials.Enums.LegendStyle.OneLine
        SecondaryChart.PeLegend.Location = Gigasoft.ProEssentials.Enums.LegendLocation.Top

        SecondaryChart.PeConfigure.ImageAdjustBottom = 50

        SecondaryChart.PeString.YAxisLabel = "FREQUENCIES"
        SecondaryChart.PeString.YAxisLabel = "FREQUENCIES"

        SecondaryChart.PeColor.QuickStyle = Gigasoft.ProEssentials.Enums.QuickStyle.MediumInset
        SecondaryChart.PeGrid.LineControl = Gigasoft.ProEssentials.Enums.GridLineControl.None

        ' The menu text starts with message 429 and "FREQUENCIES", then appends each point label
        ' after a separator.
        _chartMenuText = AppUtilities.Messages(429) & "FREQUENCIES" & LCase(AppUtilities.Messages(601))
        For _rowIndex = 1 To _pointCount2
            _chartMenuText = _chartMenuText & EnvironmentProbe.dgh(-354044570) & _pointLabels(_rowIndex)


        Next


        SecondaryChart.PeUserInterface.Menu.CustomMenuText(0) = _chartMenuText

        ' Two counts are taken: a scalar result through TotalBytes becomes _recordCountA, and a
        ' row count through FileSizeBytes becomes both _recordCountB and _displayCount.
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354067309)
        AppUtilities.TotalBytes = 0
        Call AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
        _recordCountA = CInt(AppUtilities.TotalBytes)

        AppUtilities.CommandText = EnvironmentProbe.dgh(-354074486)
        AppUtilities.FileSizeBytes = 0
        Call AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        _recordCountB = CInt(AppUtilities.FileSizeBytes)

        _displayCount = CInt(AppUtilities.FileSizeBytes)
        Try
            ' Only when A exceeds B is a footer built, listing labels from a further query. These
            ' are stored in _pointLabels after the first _displayCount slots, and the loop stops
            ' once _displayCount plus the row index passes 50. Only SQL errors are caught here,
            ' and they are shown and then skipped.
            If _recordCountA > _recordCountB Then
                _footerText = AppUtilities.Messages(1456) & "FREQUENCIES" & LCase(AppUtilities.Messages(601))

                AppUtilities.CommandText = EnvironmentProbe.dgh(-354074505)
                Dim sda2 As New SqlClient.SqlDataAdapter(AppUtilities.CommandText, AppUtilities.Connection)
                Dim dbDataSet2 As New DataTable()
                sda2.Fill(dbDataSet2)
                For _rowIndex = 0 To dbDataSet2.Rows.Count - 1
                    If _displayCount + _rowIndex > 50 Then Exit For
                    _pointLabels(_displayCount + _rowIndex + 1) = UCase(dbDataSet2.Rows(_rowIndex)(0))
                    _footerText = _footerText & EnvironmentProbe.dgh(-354044570) & _pointLabels(_displayCount + _rowIndex + 1)
                Next
            End If
        Catch ex As SqlClient.SqlException
            MessageBox.Show(ex.Message)
        End Try

        ' PrimaryChart receives the same menu text, while the second menu item is set only when a
        ' footer was built.
        PrimaryChart.PeUserInterface.Menu.CustomMenuText(0) = _chartMenuText
        If _recordCountA > _recordCountB Then
            SecondaryChart.PeUserInterface.Menu.CustomMenuText(1) = _footerText
        End If

        SecondaryChart.PeUserInterface.Cursor.PromptTracking = False

        SecondaryChart.PeGrid.InFront = False

        Dim r As Rectangle
        Dim tp, lft, rgt, btm As Short


        With SecondaryChart.PeFunction

            ' The graph rectangle places the annotation table 150 units in from the right edge and
            ' 25 below the top.
            r = .GetRectGraph                   ' ****   AREA IN GRAPH COORDINATES 
            tp = CShort(r.Top)
            lft = CShort(r.Left)
            rgt = CShort(r.Right)
            btm = CShort(r.Bottom)


        End With
        SecondaryChart.PeAnnotation.Table.X = rgt - 150
        SecondaryChart.PeAnnotation.Table.Y = tp + 25
        SecondaryChart.PeUserInterface.HotSpot.Point = True

        ' Mode 2 uses red and translucent green bars, and its title adds message 218 when
        ' ColumnCount is 1 or message 1539 otherwise. Other modes use pink and blue bars, titled
        ' by Labels(4) alone.
        If _viewMode = 2 Then

            SecondaryChart.PeColor.SubsetColors(0) = Color.FromArgb(200, 255, 0, 0)
            SecondaryChart.PeColor.SubsetColors(1) = Color.FromArgb(100, 173, 255, 47)


            If AppUtilities.ColumnCount = 1 Then
                SecondaryChart.PeString.MainTitle = UCase(AppUtilities.Labels(4)) & EnvironmentProbe.dgh(-354044420) & UCase(AppUtilities.Messages(218)) & EnvironmentProbe.dgh(-354033111)
            Else
                SecondaryChart.PeString.MainTitle = UCase(AppUtilities.Labels(4)) & EnvironmentProbe.dgh(-354044420) & UCase(AppUtilities.Messages(1539)) & EnvironmentProbe.dgh(-354033111)
            End If


        Else

            SecondaryChart.PeColor.SubsetColors(0) = Color.FromArgb(255, 255, 0, 100)
            SecondaryChart.PeColor.SubsetColors(1) = Color.FromArgb(100, 0, 100, 255)

            SecondaryChart.PeString.MainTitle = UCase(AppUtilities.Labels(4))

        End If

        SecondaryChart.PePlot.Option.GradientBars = 8
        SecondaryChart.PePlot.DataShadows = Gigasoft.ProEssentials.Enums.DataShadows.ThreeDimensional

        ' The Y axis is fixed at 0 to 0.999 only when the sort box is not item 5 and the format
        ' box is not message 322; otherwise scaling is left to the chart.
        If SortBox.Text <> SortBox.Items(5).ToString And FormatBox.Text <> UCase(AppUtilities.Messages(322)) Then
            SecondaryChart.PeGrid.Configure.ManualScaleControlY = Gigasoft.ProEssentials.Enums.ManualScaleControl.Max
            SecondaryChart.PeGrid.Configure.ManualScaleControlY = Gigasoft.ProEssentials.Enums.ManualScaleControl.MinMax
            SecondaryChart.PeGrid.Configure.ManualMinY = 0
            SecondaryChart.PeGrid.Configure.ManualMaxY = 0.999
        End If

        SecondaryChart.PeFont.MainTitle.Font = "Garamond"
        SecondaryChart.PeFont.MainTitle.Bold = True
        SecondaryChart.PeUserInterface.Allow.Customization = True

        SecondaryChart.PeUserInterface.Menu.DataPrecision = Gigasoft.ProEssentials.Enums.MenuControl.Hide

        SecondaryChart.PeUserInterface.Menu.MarkDataPoints = Gigasoft.ProEssentials.Enums.MenuControl.Hide

        SecondaryChart.PeUserInterface.Menu.ShowLegend = Gigasoft.ProEssentials.Enums.MenuControl.Hide

        SecondaryChart.PeUserInterface.Menu.GraphPlusTable = Gigasoft.ProEssentials.Enums.MenuControl.Hide

        SecondaryChart.PeColor.Desk = Color.FromArgb(255, 255, 255, 204)
        SecondaryChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 204)
        SecondaryChart.PeFont.SizeTitleCntl = 0.9

        ' Reinitialize and Refresh draw the chart with everything set above; the white colors for
        ' animated mode are set only after this redraw.
        SecondaryChart.PeFunction.Reinitialize()
        Me.SecondaryChart.Refresh()

        If AppUtilities.IsAnimated = True Then
            SecondaryChart.PeColor.Desk = Color.White
            SecondaryChart.PeColor.GraphBackground = Color.White

        End If

        ' After the chart is shown, the insert prefix is passed to RunConditionalUpdate again, as
        ' in the non-mode-2 path.
        SecondaryChart.Visible = True
        Cursor.Current = System.Windows.Forms.Cursors.Default
        word = "INSERT INTO VIEW_GRAPHS_1 (ITEMS, V1, V2, V3) "
        Call AppUtilities.RunConditionalUpdate(word)

    End Sub

    ''' <summary>
    ''' Labels(6) is set before BuildChart runs, so it is already in place while the chart is built.
    ''' </summary>
    Private Sub ResetAndBuildChart()

        AppUtilities.Labels(6) = "FREQUENCIES"
        BuildChart()

    End Sub

End Class
