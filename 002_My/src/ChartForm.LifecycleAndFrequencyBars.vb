' Picks a chart-building routine from a mode string in AppUtilities.Labels(12) when the form
' loads, then sizes the form from the screen and stacks the three chart controls under the
' toolstrip. LoadChartData, one of those routines, chooses a query from which tables exist and
' from shared AppUtilities settings. It then turns per-row counts into percentages, or reads
' ready-made values, and plots them as one stacked-bar subset in TitledChart. State flows through
' AppUtilities: Load sets IsEnabled and FormClosed clears it along with Labels(7).
Imports Gigasoft.ProEssentials.Enums

Partial Public NotInheritable Class ChartForm
    Inherits Form

    ''' <summary>
    ''' Gives all three charts the same bounds: full form width, top at the toolstrip height, and
    ''' height reduced by twice the toolstrip height. For example, a 700-high form with a 25-high
    ''' toolstrip gets charts 650 high starting at 25. RefreshView also calls this directly once the
    ''' form size is final.
    ''' </summary>
    Private Sub ResizeControls(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' With animation on, each chart's desk and background are forced to white and repainted
        ' before the layout is applied. Only CustomMenuChart also loses its border.
        If AppUtilities.IsAnimated = True Then
            TitledChart.PeColor.Desk = Color.White
            TitledChart.PeColor.GraphBackground = Color.White

            PepcoChart.PeColor.Desk = Color.White
            PepcoChart.PeColor.GraphBackground = Color.White

            CustomMenuChart.PeColor.Desk = Color.White
            CustomMenuChart.PeColor.GraphBackground = Color.White
            CustomMenuChart.PeConfigure.BorderTypes = TABorder.NoBorder

            CustomMenuChart.Refresh()
            PepcoChart.Refresh()
            TitledChart.Refresh()

        End If

        PepcoChart.Width = Me.Width
        TitledChart.Width = Me.Width
        CustomMenuChart.Width = Me.Width

        PepcoChart.Top = MainToolStrip.Height
        TitledChart.Top = MainToolStrip.Height
        CustomMenuChart.Top = MainToolStrip.Height

        PepcoChart.Height = Me.Height - (MainToolStrip.Height * 2)
        TitledChart.Height = Me.Height - (MainToolStrip.Height * 2)
        CustomMenuChart.Height = Me.Height - (MainToolStrip.Height * 2)

    End Sub
    ''' <summary>
    ''' Undoes shared state that other code relies on, including the IsEnabled flag that RefreshView
    ''' sets on load, before disposing the form.
    ''' </summary>
    Private Sub HandleFormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        AppUtilities.Labels(7) = String.Empty
        AppUtilities.IsEnabled = False

        MyBase.Dispose()

    End Sub

    Private Sub LoadChartData()

        ' The arrays below use indices 1 to FileIndex, with slot 0 unused, so FileIndex must not
        ' exceed 50.
        ExportButton.Visible = False

        Dim da(50) As Double
        Dim na(50) As String
        Dim ed As DataTable
        Dim b, c, counter As Int32

        Dim Reading7Results As Boolean = False

        counter = 0
        ' The first existing table wins. The second one sets Reading7Results, meaning its rows
        ' already carry a label in column 0 and a value in column 3.
        If AppUtilities.TableExists(EnvironmentProbe.dgh(-354010405)) = True Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354287341)
        ElseIf AppUtilities.TableExists(EnvironmentProbe.dgh(-354061042)) = True Then
            Reading7Results = True
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354156103)
        Else

            ' Both RedValue = 1 lines pick the same query, so SortColumn makes no difference
            ' there. When no TopMargin test matches, for example TopMargin 3 with SortColumn 1,
            ' CommandText keeps whatever it already held.
            If AppUtilities.RedValue = 1 And AppUtilities.SortColumn = 1 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354287406)
            If AppUtilities.RedValue = 1 And AppUtilities.SortColumn <> 1 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354287406)
            If AppUtilities.RedValue <> 1 And AppUtilities.SortColumn = 1 Then
                If AppUtilities.TopMargin = 1 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354287525)
                If AppUtilities.TopMargin = 2 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354286686)
                If AppUtilities.TopMargin = 4 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354286856)
            End If
            If AppUtilities.RedValue <> 1 And AppUtilities.SortColumn <> 1 Then
                If AppUtilities.TopMargin = 1 Or AppUtilities.TopMargin = 3 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354286132)
                If AppUtilities.TopMargin = 2 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354286319)
                If AppUtilities.TopMargin = 4 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354286475)
            End If
        End If

        ed = AppUtilities.FillDataTable(AppUtilities.CommandText)

        If Reading7Results = False Then
            '************ start default *****************
            counter = 0
            ' Totals column 1 over the first FileIndex rows, so the result must have at least that
            ' many rows.
            For c = 1 To AppUtilities.FileIndex
                counter = counter + Val(ed.Rows(c - 1).Item(1))
            Next
            Dim divider As Int32 = 0
            For b = 1 To AppUtilities.FileIndex
                divider = Val(ed.Rows(b - 1).Item(1))
                ' Column 0 gives the slot in da, and the value is that row's share of the total as
                ' a percentage. For example, counts 1 and 3 give a total of 4, then 25 and 75. The
                ' formatted string is converted back to Double on assignment.
                da(Val(ed.Rows(b - 1).Item(0))) = Format(((divider / counter) * 100), EnvironmentProbe.dgh(-354028890))
            Next
            '************ end default *****************
        End If

        Dim da7(50) As Single

        ' When this loop ends, c is one past FileIndex, so the later counter = c - 1 equals
        ' FileIndex, the number of points plotted.
        For c = 1 To AppUtilities.FileIndex

            If Reading7Results = False Then
                ' Str puts a leading space before positive numbers, so default labels read as the
                ' prefix, a space and the index.
                na(c) = EnvironmentProbe.dgh(-354285753) & Str(c)
                da7(c) = da(c)
            Else
                ' In precomputed mode the label and value come straight from the row, with no
                ' percentage step.
                na(c) = CStr(ed.Rows(c - 1).Item(0))
                da7(c) = CSng(ed.Rows(c - 1).Item(3))
            End If
        Next

        '***** setup graph and copy values 
        counter = c - 1

        TitledChart.Visible = False
        ' Clears the chart's earlier data and settings so nothing from a previous mode is left
        ' behind.
        TitledChart.PeFunction.Reinitialize()
        TitledChart.PeFunction.ReinitializeResetImage()
        TitledChart.PeFunction.Reset()

        PepcoChart.Visible = False
        TitledChart.Visible = False

        TitledChart.PeData.Subsets = 1
        TitledChart.PeData.Points = counter
        b = 0
        ' The source arrays are 1-based and the chart's point arrays are 0-based, so b runs one
        ' behind c.
        For c = 1 To counter
            TitledChart.PeString.PointLabels(b) = na(c)
            TitledChart.PeData.Y(0, b) = da7(c)
            b = b + 1
        Next
        ' Shared style and defaults go first, so the explicit settings after them take priority.
        AppUtilities.ApplyStyleSetting(TitledChart)

        ChartHelpers.ApplyChartDefaults(TitledChart)

        ' Reinitialize after loading data and defaults, and ReinitializeResetImage after the
        ' property changes, rebuild the chart with the new settings.
        TitledChart.PeFunction.Reinitialize()
        TitledChart.PePlot.Method = GraphPlottingMethod.BarStacked
        TitledChart.PeLegend.Style = LegendStyle.OneLineTopOfAxis
        TitledChart.PeLegend.Location = LegendLocation.Top
        TitledChart.PeConfigure.ImageAdjustBottom = 50
        TitledChart.PeColor.QuickStyle = QuickStyle.MediumInset
        TitledChart.PeGrid.LineControl = GridLineControl.None
        TitledChart.PeGrid.InFront = False
        TitledChart.PeFunction.ReinitializeResetImage()
        TitledChart.PeUserInterface.HotSpot.Point = True
        TitledChart.PeString.MainTitle = EnvironmentProbe.dgh(-354285739)
        TitledChart.PeFont.MainTitle.Font = EnvironmentProbe.dgh(-354030512)
        ' The subtitle wraps a message-table text between two fixed strings.
        TitledChart.PeString.SubTitle = EnvironmentProbe.dgh(-354067317) & _
              AppUtilities.Messages(1396) & EnvironmentProbe.dgh(-354033111)
        TitledChart.PeFont.SubTitle.Font = EnvironmentProbe.dgh(-354030512)
        TitledChart.PePlot.Option.GradientBars = 15
        TitledChart.PePlot.DataShadows = DataShadows.ThreeDimensional
        TitledChart.PeFont.MainTitle.Font = EnvironmentProbe.dgh(-354030512)
        TitledChart.PeFont.SubTitle.Font = EnvironmentProbe.dgh(-354030512)
        TitledChart.PeFont.SizeTitleCntl = 0.8
        TitledChart.PeFont.MainTitle.Bold = True
        TitledChart.PeUserInterface.Dialog.PlotCustomization = True
        ' Hides these context-menu entries while leaving the plot customization dialog available.
        TitledChart.PeUserInterface.Menu.DataPrecision = MenuControl.Hide
        TitledChart.PeUserInterface.Menu.MarkDataPoints = MenuControl.Hide
        TitledChart.PeUserInterface.Menu.ShowLegend = MenuControl.Hide
        TitledChart.PeUserInterface.Menu.GraphPlusTable = MenuControl.Hide
        TitledChart.PeString.SubsetLabels(0) = String.Empty
        TitledChart.PeString.XAxisLabel = String.Empty
        TitledChart.PeString.YAxisLabel = String.Empty

        TitledChart.Visible = True

        Windows.Forms.Cursor.Current = Cursors.Default

        TitledChart.Visible = True
        TitledChart.PeFunction.ReinitializeResetImage()

        Me.Text = EnvironmentProbe.dgh(-353998232)
        Me.BackColor = ColorTranslator.FromOle(RGB(255, 255, 255))

        ' White colors are applied after the last image reset, alongside the white form
        ' background.
        TitledChart.PeColor.Desk = Color.FromArgb(255, 255, 255, 255)
        TitledChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 255)

    End Sub

    ''' <summary>
    ''' Runs on Load, so every chart routine below runs before the form is sized and laid out.
    ''' </summary>
    Private Sub RefreshView(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Export is enabled only for LevelIndex 4 with BlueValue 0.
        If AppUtilities.LevelIndex = 4 And AppUtilities.BlueValue = 0 Then
            ExportButton.Enabled = True
        Else
            ExportButton.Enabled = False
        End If

        Me.Icon = My.Forms.MainWindow.Icon

        ' Hides controls for two modes before any captions or charts are set.
        If AppUtilities.Labels(12) = EnvironmentProbe.dgh(-354292150) Then
            SecondButton.Visible = False
            StatusLabel.Visible = False
            Text = EnvironmentProbe.dgh(-353999008)
        End If

        If AppUtilities.Labels(12) = EnvironmentProbe.dgh(-354108090) Then
            FirstButton.Visible = False
            SecondButton.Visible = False
            StatusLabel.Visible = False
        End If

        ' Default captions come from the message table. Some cases below overwrite them.
        FirstButton.Text = AppUtilities.Messages(595)
        SecondButton.Text = AppUtilities.Messages(1443)
        ThirdButton.Text = AppUtilities.Messages(1478)
        StatusLabel.Text = AppUtilities.Messages(1478)
        CaptionLabel.Text = AppUtilities.Messages(907)
        ' Cleared again in HandleFormClosed.
        AppUtilities.IsEnabled = True

        ' Each mode string selects one chart routine. A mode that matches no case builds no chart,
        ' but the sizing below still runs.
        Select Case AppUtilities.Labels(12)
            Case EnvironmentProbe.dgh(-354052807)
                Me.Text = AppUtilities.Messages(1056)
                LoadAndPlotData()

            Case EnvironmentProbe.dgh(-354108090)

                ' In this mode the export button's text and visibility also depend on
                ' TimestampBuffer(16).
                If AppUtilities.TimestampBuffer(16) = 2 Then
                    ExportButton.Text = EnvironmentProbe.dgh(-354344625)
                    ExportButton.Visible = True
                End If

                Me.Text = UCase(Trim(AppUtilities.Messages(36)))
                BuildChart()

            Case EnvironmentProbe.dgh(-353957923)
                Me.Text = UCase(Trim(AppUtilities.Messages(23)))
                ShowSignificanceChart()

            Case EnvironmentProbe.dgh(-354058697)
                Me.Text = AppUtilities.Messages(1410) & EnvironmentProbe.dgh(-354287196)
                PlotTableData()

            Case EnvironmentProbe.dgh(-354346553)
                FirstButton.Text = UCase(AppUtilities.Messages(785))
                SecondButton.Text = AppUtilities.Messages(1298)
                Me.Text = UCase(AppUtilities.Messages(241))
                LoadChartData2()

            Case EnvironmentProbe.dgh(-354384952)
                InitializeChart()

            Case EnvironmentProbe.dgh(-354061025)
                LoadDataChart()

            Case EnvironmentProbe.dgh(-353927841)
                InitializeChart2()

            Case EnvironmentProbe.dgh(-353940222)
                If AppUtilities.Labels(62) = EnvironmentProbe.dgh(-353999143) Then
                    LoadChartData()
                Else
                    LoadChart()
                End If

            Case EnvironmentProbe.dgh(-354040694)
                BuildSimpleChart()

            Case EnvironmentProbe.dgh(-354086820)
                Me.Text = UCase(Trim(AppUtilities.Messages(34)))
                BuildPieChart()

            Case EnvironmentProbe.dgh(-354034566)
                Me.Text = EnvironmentProbe.dgh(-354287172)
                ' LastErrorCode acts as a one-shot selector. It is reset to 0 so the next load
                ' takes the normal path, and Exit Sub skips the sizing, ResizeControls and
                ' recoloring below.
                If AppUtilities.LastErrorCode = 8979 Then
                    BuildComparisonChart()
                    AppUtilities.LastErrorCode = 0
                    Exit Sub
                End If
                If AppUtilities.LastErrorCode = 8976 Then
                    OnSecondButtonClick(Me, New EventArgs)
                    AppUtilities.LastErrorCode = 0
                    Exit Sub
                End If
                PlotComparisonData()

            ' Only the title is set here. No chart routine runs for this mode.
            Case EnvironmentProbe.dgh(-354280444)
                Me.Text = EnvironmentProbe.dgh(-354287172)

            Case EnvironmentProbe.dgh(-354280439)
                Me.Text = EnvironmentProbe.dgh(-354287275)
                InitializeChart3()

            Case EnvironmentProbe.dgh(-354287210)
                If AppUtilities.IsLocked = False Then
                    Me.Text = EnvironmentProbe.dgh(-354287243) & UCase(AppUtilities.Labels(4)) & EnvironmentProbe.dgh(-354041183)
                Else
                    Me.Text = EnvironmentProbe.dgh(-354287275)
                End If
                BuildChart3()

            Case EnvironmentProbe.dgh(-354134924)
                OpenChart()

            Case EnvironmentProbe.dgh(-354292150)
                LoadAndPlotRecords()

        End Select


        ' Re-evaluates visibility after dispatch, so only the mode checked earlier with
        ' TimestampBuffer(16) = 2 keeps the export button shown, whatever the routines set.
        If AppUtilities.Labels(12) = EnvironmentProbe.dgh(-354108090) And AppUtilities.TimestampBuffer(16) = 2 Then
            ExportButton.Visible = True
        Else
            ExportButton.Visible = False
        End If

        Dim iHeight = My.Computer.Screen.Bounds.Height
        Dim iWidth = My.Computer.Screen.Bounds.Width

        ' Default size is 47% by 59% of the full screen. For example, 1920x1080 gives 902x637
        ' after Int truncation.
        Me.Width = Int(iWidth * 47 / 100)
        Me.Height = Int(iHeight * 59 / 100)


        ' Selected modes take three quarters of the working area instead, for example 1440x780 on
        ' a 1920x1040 working area, and keep FirstButton visible. The Else branch repeats the
        ' default size.
        If AppUtilities.Labels(13) = EnvironmentProbe.dgh(-354288368) Or AppUtilities.Labels(12) = EnvironmentProbe.dgh(-354292150) Then
            Dim wadif = My.Computer.Screen.WorkingArea.Size.Width
            Dim wadif2 = My.Computer.Screen.WorkingArea.Size.Height

            Me.Width = wadif * 3 / 4
            Me.Height = wadif2 * 3 / 4
            FirstButton.Visible = True
        Else
            Me.Width = Int(iWidth * 47 / 100)
            Me.Height = Int(iHeight * 59 / 100)

        End If

        ' Lays out the charts against the final form size.
        ResizeControls(Me, New System.EventArgs)

        ' Only a visible PepcoChart with SecondButton enabled gets the blue background and white
        ' foreground.
        If PepcoChart.Visible = True And SecondButton.Enabled = True Then

            PepcoChart.PeColor.Desk = Color.FromArgb(255, 102, 153, 255)
            PepcoChart.PeColor.GraphBackground = Color.FromArgb(255, 102, 153, 255)
            PepcoChart.PeColor.GraphForeground = Color.FromArgb(255, 255, 255, 255)
            PepcoChart.Refresh()
        End If


    End Sub
End Class
