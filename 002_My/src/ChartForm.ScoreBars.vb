' Fills the ProEssentials chart TitledChart with a single-subset bar chart from one of three
' sources. LoadChartData2 reads one database row and turns its columns into points, PlotTableData
' turns each row of a table into one point, and PlotComparisonData reads values already held in
' AppUtilities arrays. All three hide PepcoChart, load labels, values and sometimes point colours
' first, then run the same styling sequence and finish with a white background. AppUtilities acts
' as shared state: CommandText and FileSizeBytes carry query text into helper calls and results
' back out, and LastErrorCode picks the branch, colouring and subtitle in LoadChartData2.
Imports System.Data.SqlClient
Imports Gigasoft.ProEssentials
Imports Gigasoft.ProEssentials.Enums
Partial Public NotInheritable Class ChartForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Plots the first row of dt_al as bars, one per column from column 1 to column N-2, where N is
    ''' the column count minus one. For example, a 10-column result gives N = 9, so Points = 7 and
    ''' columns 1 to 7 are read.
    ''' </summary>
    Private Sub LoadChartData2()

        PepcoChart.Visible = False
        TitledChart.Visible = True


        Dim i, t, N, r_row, c_row As Integer
        Dim TableName, NA As String
        Dim dt_sing_word, dt_col_A_dist, dt_al As DataTable
        Dim Sing_W, row_count As Single
        Dim WordsA() As String
        Dim dt_row As DataTable
        Dim SortInput As Short


        ' The count helpers return their result through FileSizeBytes, so it is zeroed before each
        ' call and read back afterwards. This branch also shows FirstButton and SecondButton. N is
        ' reset afterwards, so these counts do not set the number of points.
        If Not My.Forms.OptionsForm.Visible Then

            If AppUtilities.StateNames(5) = "" Then
                AppUtilities.CommandText = "SELECT PAR1 FROM PRA WHERE v2 = '12000' "
                AppUtilities.FileSizeBytes = 0
                Call AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                N = CInt(AppUtilities.FileSizeBytes)
                AppUtilities.CommandText = ""
                AppUtilities.FileSizeBytes = 0
                Call AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                t = CInt(AppUtilities.FileSizeBytes)
            Else
                AppUtilities.CommandText = ""
                AppUtilities.FileSizeBytes = 0
                Call AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                N = CInt(AppUtilities.FileSizeBytes)
                AppUtilities.CommandText = ""
                AppUtilities.FileSizeBytes = 0
                Call AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                t = CInt(AppUtilities.FileSizeBytes)
            End If

            FirstButton.Visible = True
            SecondButton.Visible = True
            N = 0
        End If

        TableName = AppUtilities.Labels(7)
        N = 0

        ' Both branches run the same ord_table query to get the column count. They differ in how
        ' they get row_count: without 333 it is the row count of the filled table, and with 333 it
        ' comes from CountRows on a par1 query.
        If AppUtilities.LastErrorCode <> 333 Then

            ' Replace doubles any single quote so that the table name stays inside the SQL string
            ' literal.
            AppUtilities.CommandText = "SELECT ord_table FROM prp2 WHERE v1 = '" & Replace(TableName, "'", "''") & "'"

            Dim SA As New SqlDataAdapter(AppUtilities.CommandText, AppUtilities.Connection)
            dt_sing_word = New DataTable()
            SA.Fill(dt_sing_word)
            N = dt_sing_word.Columns.Count - 1
            row_count = dt_sing_word.Rows.Count
        Else
            AppUtilities.CommandText = "SELECT ord_table FROM prp2 WHERE v1 = '" & Replace(TableName, "'", "''") & "'"

            Dim SA_R As New SqlDataAdapter(AppUtilities.CommandText, AppUtilities.Connection)
            dt_row = New DataTable()

            SA_R.Fill(dt_row)
            N = dt_row.Columns.Count - 1

            AppUtilities.CommandText = "SELECT par1 FROM PRP2 WHERE v1 = '" & Replace(TableName, "'", "''") & "'"
            AppUtilities.FileSizeBytes = 0
            Call AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            row_count = AppUtilities.FileSizeBytes
            ' CommandText is set back to the ord_table query because the FillDataTable call below
            ' reuses whatever CommandText holds at that point.
            AppUtilities.CommandText = "SELECT ord_table FROM prp2 WHERE v1 = '" & Replace(TableName, "'", "''") & "'"
        End If

        ' dt_al is the table the loop reads from, always at row 0.
        dt_al = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' When row_count is under 1, the method shows a message and returns before any points are
        ' set. By then the chart swap above has already happened.
        If row_count < 1 Then
            MsgBox("No data to display")
            Exit Sub
        End If



        TitledChart.PeData.Subsets = 1


        ' CheckTrialState sets SortInput. When the value is 1, a word list is loaded so that point
        ' labels can come from it instead of from numbers.
        Call AppUtilities.CheckTrialState(SortInput)

        If SortInput = 1 Then
            Dim SAtitle As String
            If AppUtilities.StateNames(5) <> "" Then
                SAtitle = ""
            Else
                SAtitle = ""
            End If


            dt_col_A_dist = AppUtilities.FillDataTable(SAtitle)

            ' The array gets one slot per row of dt_col_A_dist, and each slot holds that row's
            ' column 1.
            ReDim WordsA(dt_col_A_dist.Rows.Count - 1)

            For i = 0 To dt_col_A_dist.Rows.Count - 1
                WordsA(i) = dt_col_A_dist.Rows(i)(1)
            Next
        End If


        ' The point count must be set before PointLabels, Y and PointColors are indexed up to N-3.
        TitledChart.PeData.Points = N - 2

        c_row = 0
        r_row = 0
        ' c_row is the 1-based column index into dt_al and r_row is the 0-based point index, so
        ' r_row always equals c_row - 1 inside the loop.
        Do While c_row < N - 2
            c_row = c_row + 1


            ' The default label is the column number formatted by Str. For example, c_row 3
            ' becomes " 3", with Str's leading space for positive numbers.
            NA = "" + Str(CDbl(Trim(c_row)))

            ' WordsA is indexed at c_row - 1 to line up the 1-based column number with the 0-based
            ' array.
            If SortInput = 1 And Strings.Left(NA, 4) = "" Then
                NA = WordsA(c_row - 1)

            End If

            TitledChart.PeString.PointLabels(r_row) = NA

            ' A DBNull cell is plotted as 0, so a missing value shows as a bar of zero height.
            If IsDBNull(dt_al.Rows(0)(c_row)) Then
                Sing_W = 0
            Else
                Sing_W = dt_al.Rows(0)(c_row)
            End If

            Dim cum_W As Single
            cum_W = Sing_W

            TitledChart.PeData.Y(0, r_row) = cum_W
            ' When LastErrorCode is 333, bars are coloured by value: 3.84 or more is green, -3.84
            ' or less is red, and anything between is grey. For example, 2.0 is grey and -4.5 is
            ' red. In any other case every bar is green.
            If AppUtilities.LastErrorCode = 333 Then
                If cum_W >= 3.84F Then
                    TitledChart.PeColor.PointColors(0, r_row) = System.Drawing.Color.FromArgb(255, 124, 252, 34)
                ElseIf cum_W <= -3.84F Then
                    TitledChart.PeColor.PointColors(0, r_row) = System.Drawing.Color.FromArgb(255, 255, 0, 0)
                Else

                    TitledChart.PeColor.PointColors(0, r_row) = System.Drawing.Color.FromArgb(255, 192, 192, 192)
                End If
            Else
                TitledChart.PeColor.PointColors(0, r_row) = System.Drawing.Color.FromArgb(255, 124, 252, 34)

            End If


            r_row = r_row + 1

        Loop
        TitledChart.Visible = True


        ' The style helpers and Reinitialize run only after all points are loaded. The settings
        ' that follow then override whatever those helpers applied.
        Call AppUtilities.ApplyStyleSetting(TitledChart)
        Call ChartHelpers.ApplyChartDefaults(TitledChart)
        TitledChart.PeFunction.Reinitialize()


        TitledChart.PePlot.Method = GraphPlottingMethod.BarStacked
        TitledChart.PeLegend.Style = LegendStyle.OneLine
        TitledChart.PeLegend.Location = LegendLocation.Top

        TitledChart.PeConfigure.ImageAdjustBottom = 50
        TitledChart.PeColor.QuickStyle = QuickStyle.MediumInset


        TitledChart.PeGrid.LineControl = GridLineControl.None
        TitledChart.PeGrid.InFront = False
        TitledChart.PeFunction.ReinitializeResetImage()
        TitledChart.PeUserInterface.HotSpot.Point = True

        TitledChart.PeString.MainTitle = UCase(AppUtilities.Labels(7))
        TitledChart.PeFont.MainTitle.Font = "Times New Roman"

        ' The subtitle follows the same LastErrorCode test as the colouring, so the caption
        ' matches the colour scheme in use.
        If AppUtilities.LastErrorCode <> 333 Then
            TitledChart.PeString.SubTitle = "  [" & UCase(AppUtilities.Messages(785)) & "]"
        Else
            TitledChart.PeString.SubTitle = "  [" & UCase(AppUtilities.Messages(1298)) & "]"
        End If

        TitledChart.PeFont.SubTitle.Font = "Times New Roman"

        TitledChart.PePlot.Option.GradientBars = 15
        TitledChart.PePlot.DataShadows = DataShadows.ThreeDimensional

        TitledChart.PeFont.MainTitle.Font = "Times New Roman"

        TitledChart.PeFont.SubTitle.Font = "Times New Roman"

        TitledChart.PeFont.SizeTitleCntl = 0.8
        TitledChart.PeFont.MainTitle.Bold = True

        TitledChart.PeUserInterface.Dialog.PlotCustomization = True

        TitledChart.PeUserInterface.Menu.DataPrecision = MenuControl.Hide
        TitledChart.PeUserInterface.Menu.MarkDataPoints = MenuControl.Hide
        TitledChart.PeUserInterface.Menu.ShowLegend = MenuControl.Hide
        TitledChart.PeUserInterface.Menu.GraphPlusTable = MenuControl.Hide

        TitledChart.PeString.SubsetLabels(0) = String.Empty

        TitledChart.PeString.XAxisLabel = String.Empty
        TitledChart.PeString.YAxisLabel = String.Empty


        TitledChart.Refresh()
        TitledChart.Visible = True
        ExportButton.Visible = False
        Cursor.Current = Cursors.Default


        TitledChart.Visible = True
        TitledChart.PeFunction.ReinitializeResetImage()


        Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))
        TitledChart.PeColor.Desk = System.Drawing.Color.FromArgb(255, 255, 255, 255)
        TitledChart.PeColor.GraphBackground = System.Drawing.Color.FromArgb(255, 255, 255, 255)

        ' LastErrorCode is cleared so that the next call takes the non-333 branches, unless
        ' something sets the code to 333 again.
        AppUtilities.LastErrorCode = 0

    End Sub

    ''' <summary>
    ''' Plots one bar per row of a table named by Labels(7), taking the label from column 1 and the
    ''' value from column 2. No point colours are set, and the buttons and StatusLabel are hidden.
    ''' </summary>
    Private Sub PlotTableData()

        ExportButton.Visible = False
        PepcoChart.Visible = False
        TitledChart.Visible = True
        FirstButton.Visible = False
        SecondButton.Visible = False

        Dim i As Integer
        Dim dt_tab As DataTable
        Dim r_row, N As Integer
        Dim Sing_W As Single
        Dim TableName As String = AppUtilities.Labels(7)

        AppUtilities.CommandText = "" & TableName & ""
        dt_tab = AppUtilities.FillDataTable(AppUtilities.CommandText)
        N = 0
        N = dt_tab.Rows.Count

        TitledChart.PeData.Subsets = 1
        ' The point count equals the row count, so an empty table gives zero points and the loop
        ' body never runs.
        TitledChart.PeData.Points = N

        i = 0
        r_row = 0
        Dim NA As String
        Dim cum_W As Single
        For i = 0 To dt_tab.Rows.Count - 1
            NA = dt_tab.Rows(i)(1)
            TitledChart.PeString.PointLabels(r_row) = NA

            ' A DBNull value is plotted as 0.
            If IsDBNull(dt_tab.Rows(i)(2)) Then
                Sing_W = 0
            Else
                Sing_W = dt_tab.Rows(i)(2)
            End If

            cum_W = Sing_W
            TitledChart.PeData.Y(0, r_row) = cum_W
            r_row = r_row + 1
        Next

        ' The styling sequence below repeats the one in LoadChartData2, apart from the fixed
        ' subtitle message used here.
        TitledChart.Visible = True


        Call AppUtilities.ApplyStyleSetting(TitledChart)
        Call ChartHelpers.ApplyChartDefaults(TitledChart)
        TitledChart.PeFunction.Reinitialize()


        TitledChart.PePlot.Method = GraphPlottingMethod.BarStacked
        TitledChart.PeLegend.Style = LegendStyle.OneLine
        TitledChart.PeLegend.Location = LegendLocation.Top

        TitledChart.PeConfigure.ImageAdjustBottom = 50
        TitledChart.PeColor.QuickStyle = QuickStyle.MediumInset


        TitledChart.PeGrid.LineControl = GridLineControl.None
        TitledChart.PeGrid.InFront = False
        TitledChart.PeFunction.ReinitializeResetImage()
        TitledChart.PeUserInterface.HotSpot.Point = True

        TitledChart.PeString.MainTitle = UCase(AppUtilities.Labels(7))
        TitledChart.PeFont.MainTitle.Font = "Times New Roman"

        TitledChart.PeString.SubTitle = "  [" & UCase(AppUtilities.Messages(1396)) & "]"

        TitledChart.PeFont.SubTitle.Font = "Times New Roman"

        TitledChart.PePlot.Option.GradientBars = 15
        TitledChart.PePlot.DataShadows = DataShadows.ThreeDimensional

        TitledChart.PeFont.MainTitle.Font = "Times New Roman"

        TitledChart.PeFont.SubTitle.Font = "Times New Roman"

        TitledChart.PeFont.SizeTitleCntl = 0.8
        TitledChart.PeFont.MainTitle.Bold = True

        TitledChart.PeUserInterface.Dialog.PlotCustomization = True

        TitledChart.PeUserInterface.Menu.DataPrecision = MenuControl.Hide
        TitledChart.PeUserInterface.Menu.MarkDataPoints = MenuControl.Hide
        TitledChart.PeUserInterface.Menu.ShowLegend = MenuControl.Hide
        TitledChart.PeUserInterface.Menu.GraphPlusTable = MenuControl.Hide

        TitledChart.PeString.SubsetLabels(0) = String.Empty

        TitledChart.PeString.XAxisLabel = String.Empty
        TitledChart.PeString.YAxisLabel = String.Empty


        TitledChart.Visible = True
        Cursor.Current = Cursors.Default


        TitledChart.Visible = True
        TitledChart.PeFunction.ReinitializeResetImage()

        SecondButton.Visible = False
        FirstButton.Visible = False
        StatusLabel.Visible = False

        Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))
        TitledChart.PeColor.Desk = System.Drawing.Color.FromArgb(255, 255, 255, 255)
        TitledChart.PeColor.GraphBackground = System.Drawing.Color.FromArgb(255, 255, 255, 255)

    End Sub

    ''' <summary>
    ''' Plots N points taken from AppUtilities.ColumnNames and SearchTerms at indexes 1 to N, with N
    ''' read from ConnectFailureCode. No database is queried.
    ''' </summary>
    Private Sub PlotComparisonData()

        ExportButton.Visible = False
        StatusLabel.Left = 280
        PepcoChart.Visible = False
        TitledChart.Visible = True

        Dim TableName As String = AppUtilities.Labels(7)
        Dim r_row, i As Integer
        Dim N As Integer = AppUtilities.ConnectFailureCode

        TitledChart.PeData.Subsets = 1
        ' The same count also sets TargetPointsToTable, so the grid configuration matches the
        ' number of points.
        TitledChart.PeGrid.Configure.TargetPointsToTable = AppUtilities.ConnectFailureCode
        TitledChart.PeData.Points = N

        r_row = 0
        Dim z_val As Single
        For i = 1 To N
            TitledChart.PeString.PointLabels(r_row) = AppUtilities.ColumnNames(i)
            ' Val reads the leading numeric part of the text and returns 0 when none is found. For
            ' example, "2.5x" gives 2.5.
            TitledChart.PeData.Y(0, r_row) = Val(AppUtilities.SearchTerms(i))

            ' Point colours are set only when ExportFormat is 2. In any other case this method
            ' leaves PointColors as they are.
            If AppUtilities.ExportFormat = 2 Then
                z_val = Val(AppUtilities.SearchTerms(i))

                ' The threshold depends on whether the upper-cased StateNames(2) equals
                ' Messages(1298): a match uses ±3.84, anything else uses ±1.96. For example, 2.5
                ' is green under 1.96 but grey under 3.84.
                If UCase(AppUtilities.StateNames(2)) = AppUtilities.Messages(1298) Then
                    If z_val >= 3.84F Then
                        TitledChart.PeColor.PointColors(0, r_row) = System.Drawing.Color.FromArgb(255, 124, 252, 34)
                    ElseIf z_val <= -3.84F Then
                        TitledChart.PeColor.PointColors(0, r_row) = System.Drawing.Color.FromArgb(255, 255, 0, 0)
                    Else
                        TitledChart.PeColor.PointColors(0, r_row) = System.Drawing.Color.FromArgb(255, 192, 192, 192)
                    End If
                Else
                    If z_val >= 1.96F Then
                        TitledChart.PeColor.PointColors(0, r_row) = System.Drawing.Color.FromArgb(255, 124, 252, 34)
                    ElseIf z_val <= -1.96F Then
                        TitledChart.PeColor.PointColors(0, r_row) = System.Drawing.Color.FromArgb(255, 255, 0, 0)
                    Else
                        TitledChart.PeColor.PointColors(0, r_row) = System.Drawing.Color.FromArgb(255, 192, 192, 192)
                    End If
                End If
            End If

            r_row = r_row + 1
        Next

        ' Reinitialize runs here after loading the data, and again after the style helpers below,
        ' so the chart is rebuilt both before and after the shared styling.
        TitledChart.PeFunction.Reinitialize()
        TitledChart.PeFunction.ReinitializeResetImage()
        TitledChart.Visible = True


        Call AppUtilities.ApplyStyleSetting(TitledChart)
        Call ChartHelpers.ApplyChartDefaults(TitledChart)
        TitledChart.PeFunction.Reinitialize()


        TitledChart.PePlot.Method = GraphPlottingMethod.BarStacked
        TitledChart.PeLegend.Style = LegendStyle.OneLine
        TitledChart.PeLegend.Location = LegendLocation.Top

        TitledChart.PeConfigure.ImageAdjustBottom = 50
        TitledChart.PeColor.QuickStyle = QuickStyle.MediumInset


        TitledChart.PeGrid.LineControl = GridLineControl.None
        TitledChart.PeGrid.InFront = False
        TitledChart.PeFunction.ReinitializeResetImage()
        TitledChart.PeUserInterface.HotSpot.Point = True

        TitledChart.PeString.MainTitle = UCase(AppUtilities.Labels(7))
        TitledChart.PeFont.MainTitle.Font = "Times New Roman"

        TitledChart.PeString.SubTitle = ""

        TitledChart.PeFont.SubTitle.Font = "Times New Roman"

        TitledChart.PePlot.Option.GradientBars = 15
        TitledChart.PePlot.DataShadows = DataShadows.ThreeDimensional

        TitledChart.PeFont.MainTitle.Font = "Times New Roman"

        TitledChart.PeFont.SubTitle.Font = "Times New Roman"

        TitledChart.PeFont.SizeTitleCntl = 0.8
        TitledChart.PeFont.MainTitle.Bold = True

        TitledChart.PeUserInterface.Dialog.PlotCustomization = True

        TitledChart.PeUserInterface.Menu.DataPrecision = MenuControl.Hide
        TitledChart.PeUserInterface.Menu.MarkDataPoints = MenuControl.Hide
        TitledChart.PeUserInterface.Menu.ShowLegend = MenuControl.Hide
        TitledChart.PeUserInterface.Menu.GraphPlusTable = MenuControl.Hide

        TitledChart.PeString.SubsetLabels(0) = String.Empty

        TitledChart.PeString.XAxisLabel = String.Empty
        TitledChart.PeString.YAxisLabel = String.Empty


        TitledChart.Visible = True
        TitledChart.PeFunction.ReinitializeResetImage()
        Cursor.Current = Cursors.Default


        TitledChart.Visible = True

        ' The form, the chart desk and the graph background are all set to white, the same ending
        ' used by the other two methods.
        Me.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))
        TitledChart.PeColor.Desk = System.Drawing.Color.FromArgb(255, 255, 255, 255)
        TitledChart.PeColor.GraphBackground = System.Drawing.Color.FromArgb(255, 255, 255, 255)

    End Sub
End Class
