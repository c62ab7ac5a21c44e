' Builds an association scatter chart: it reads a frequency table from the database, turns each
' row into an X/Y point with a relative frequency, and hands the arrays to
' ChartHelpers.SetupScatterPlot on CustomMenuChart. Each point then gets a colour and a text
' annotation from the quadrant it lies in, and both axes are widened by a tenth of their maximum.
' OpenChart runs ReportExporter2.RunScalingAnalysis before BuildChart2. State passes to and from
' AppUtilities through shared fields such as CommandText, LevelIndex, TabIndex and Threshold.
Imports Gigasoft.ProEssentials.Enums

Partial Public NotInheritable Class ChartForm
    Inherits System.Windows.Forms.Form


    ' assi scatter plot graph di associazione tra variabili
    Private Sub BuildChart2()

        Me.Text = "Association among variables "
        AppUtilities.LastErrorCode = 0

        Dim i As Integer
        ' Data rows fill indices 1 to Rows_Count and index 0 stays unused; these arrays are
        ' enlarged below when more than 300 rows are read.
        Dim ValX(300) As Double
        Dim ValY(300) As Double
        Dim Labels(300) As String
        Dim Freq() As Double
        Dim Quadrante1, Quadrante2 As Single
        Dim ColorR, ColorG, ColorB As Short

        ReDim Freq(300)
        Dim Word(50) As String
        For i = 1 To 50
            Word(i) = String.Empty
        Next
        ' Total is the value ReadFirstLong leaves in FileSizeBytes for the if_g1_44 query.
        ' FileSizeBytes is zeroed first, so a read that stores nothing gives 0. Total always comes
        ' from if_g1_44, even when LevelIndex 5 plots c_g1_42 below.
        AppUtilities.CommandText = "SELECT * FROM [FreqTable if_g1_44] ORDER BY RowId"
        AppUtilities.FileSizeBytes = 0
        AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        Dim Total As Integer = CInt(AppUtilities.FileSizeBytes)
        Dim dt As Data.DataTable
        ' LevelIndex 5 switches the plotted rows to the c_g1_42 table, and every other level uses
        ' if_g1_44.
        If AppUtilities.LevelIndex = 5 Then
            AppUtilities.CommandText = "SELECT * FROM [FreqTable c_g1_42] ORDER BY RowId"
        Else
            AppUtilities.CommandText = "SELECT * FROM [FreqTable if_g1_44] ORDER BY RowId"
        End If

        dt = AppUtilities.FillDataTable(AppUtilities.CommandText)

        ' creo i dati
        Dim Rows_Count As Integer = dt.Rows.Count
        ' CShort throws an OverflowException when there are more than 32767 rows.
        AppUtilities.TabIndex = CShort(Rows_Count)
        TitledChart.Visible = False

        ' ReDim without Preserve clears the empty strings set above, but the loop below fills
        ' every entry from 1 to Rows_Count.
        If Rows_Count > 50 Then
            ReDim Word(Rows_Count)
        End If
        If Rows_Count > 300 Then
            ReDim Preserve ValX(Rows_Count)
            ReDim Preserve ValY(Rows_Count)
            ReDim Preserve Labels(Rows_Count)
            ReDim Preserve Freq(Rows_Count)
        End If
        ' Column 1 is the label, 2 and 3 are X and Y, and 4 is a count. X and Y pass through CSng,
        ' so they keep only Single precision.
        For i = 1 To Rows_Count
            Word(i) = CStr(dt.Rows(i - 1).Item(1))

            ValX(i) = CSng(dt.Rows(i - 1).Item(2))
            ValY(i) = CSng(dt.Rows(i - 1).Item(3))
            ' This is the row count divided by Total, computed with floating-point division. A
            ' count of 25 with Total 500 gives 0.05. A Total of 0 gives Infinity, or NaN for a
            ' zero count, instead of an exception.
            Freq(i) = CInt(dt.Rows(i - 1).Item(4)) / Total

            ' Moving exact zeros to 0.001 keeps each point off the 0 thresholds, so one of the
            ' quadrant tests below matches it.
            If ValX(i) = 0 Then
                ValX(i) = 1 / 1000
            End If
            If ValY(i) = 0 Then
                ValY(i) = 1 / 1000
            End If
        Next

        AppUtilities.RunConditionalUpdate("if_g1_42")
        Dim VXX As Short
        Dim VYY As Integer
        Dim frm As String
        VXX = 1
        VYY = Rows_Count
        frm = ""

        ' The control is reset before ApplyStyleSetting and SetupScatterPlot, so earlier settings
        ' do not carry over into this chart.
        CustomMenuChart.PeFunction.Reinitialize()
        CustomMenuChart.PeFunction.ReinitializeResetImage()
        CustomMenuChart.PeFunction.Reset()
        CustomMenuChart.PeUserInterface.Dialog.Modal = False
        AppUtilities.ApplyStyleSetting(CustomMenuChart)

        ' crea i quadranti
        ChartHelpers.SetupScatterPlot(CustomMenuChart, Labels, ValX, ValY, Freq, VYY, VXX, frm)

        With CustomMenuChart

            .PeColor.QuickStyle = QuickStyle.LightNoBorder
            For i = 1 To Rows_Count
                ' Annotation slots are zero-based, so row i goes into slot i - 1.
                .PeAnnotation.Graph.X(i - 1) = ValX(i)
                .PeAnnotation.Graph.Y(i - 1) = ValY(i)
                .PeAnnotation.Graph.Type(i - 1) = 37
                ' Quadrante1 and Quadrante2 keep their default value of 0, so the four tests split
                ' points by the signs of X and Y.
                If ValX(i) > Quadrante1 And ValY(i) > Quadrante2 Then
                    .PeColor.PointColors(0, i - 1) = System.Drawing.Color.FromArgb(200, 255, 0, 0)
                    .PeAnnotation.Graph.Text(i - 1) = "" & Word(i)
                End If
                If ValX(i) > Quadrante1 And ValY(i) < Quadrante2 Then
                    .PeColor.PointColors(0, i - 1) = System.Drawing.Color.FromArgb(200, 65, 105, 225)
                    .PeAnnotation.Graph.Text(i - 1) = "" & Word(i)
                End If
                If ValX(i) < Quadrante1 And ValY(i) > Quadrante2 Then
                    .PeColor.PointColors(0, i - 1) = System.Drawing.Color.FromArgb(200, 124, 252, 0)
                    .PeAnnotation.Graph.Text(i - 1) = "" & Word(i)
                End If
                If ValX(i) < Quadrante1 And ValY(i) < Quadrante2 Then
                    .PeColor.PointColors(0, i - 1) = System.Drawing.Color.FromArgb(200, 255, 165, 0)
                    .PeAnnotation.Graph.Text(i - 1) = "" & Word(i)
                End If

                ' ColorR, ColorG and ColorB keep their default value of 0, so annotation text is
                ' opaque black.
                .PeAnnotation.Graph.Color(i - 1) = Color.FromArgb(255, ColorR, ColorG, ColorB)
                .PeAnnotation.Graph.InFront(i - 1) = CType(2, AnnotationInFront)
                .PeFont.GraphAnnotationTextSize = 1
                .PeAnnotation.Graph.Bold(i - 1) = True
            Next

            .PeColor.GraphForeground = Color.FromArgb(255, 0, 0, 255)
            .PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 255)
            .PeColor.Desk = Color.FromArgb(255, 255, 255, 255)
            .PePlot.Option.GraphDataLabels = False

            .PeAnnotation.Show = True
            ' This value replaces the size of 1 that the loop set for each point.
            .PeFont.GraphAnnotationTextSize = 90
            .PeAnnotation.InFront = True
            .PeUserInterface.Menu.AnnotationControl = True


            .PePlot.Option.GraphDataLabels = False

            .PeAnnotation.Graph.Moveable = True
            .PeAnnotation.Graph.BackColor = System.Drawing.Color.FromArgb(200, 255, 255, 255)
            .PeUserInterface.HotSpot.Data = False
            .PeFont.Label.Bold = True
            .PeColor.GraphForeground = Color.FromArgb(255, 0, 0, 0)

            .PeUserInterface.HotSpot.GraphAnnotation = True

            ' IsEnabled chooses whether bubbles are allowed, and it picks plotting method 7 or 1.
            If AppUtilities.IsEnabled = True Then
                .PePlot.Allow.Bubble = True
                .PePlot.Method = CType(7, SGraphPlottingMethod)
            Else
                .PePlot.Allow.Bubble = False
                .PePlot.Method = CType(1, SGraphPlottingMethod)
            End If

            Dim zz As String
            zz = AppUtilities.Messages(1444) + " , " + AppUtilities.Messages(953) + " , " + AppUtilities.Messages(744)
            .PeUserInterface.Menu.CustomMenuText(0) = zz
            .PeUserInterface.HotSpot.Data = True

            ' Threshold is formatted with digit grouping and any commas become dots. Under a
            ' comma-grouping culture, 12345 appears as 12.345.
            .PeString.MainTitle = AppUtilities.Messages(701) & Replace(Format(AppUtilities.Threshold, "#,##0"), ",", ".")
            .PeFont.MainTitle.Bold = False
            .PeFont.MainTitle.Font = "Arial"
            .PeFont.SizeTitleCntl = 0.8

            .PeFont.MainTitle.Bold = True
            .PeUserInterface.Menu.ShowLegend = MenuControl.Hide
            .PeUserInterface.Menu.DataPrecision = MenuControl.Hide
            .PeUserInterface.Dialog.PlotCustomization = False
            .PeUserInterface.Menu.IncludeDataLabels = MenuControl.Hide

            .PeUserInterface.Menu.DataShadow = MenuControl.Hide

            .PeUserInterface.Cursor.PromptTracking = False
            .PeUserInterface.Allow.Maximization = True
            .Visible = True
            .PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax
            ' MinY is lowered using the already enlarged MaxY. For example, max 10 and min 2
            ' become 11 and 0.9. X is adjusted the same way.
            .PeGrid.Configure.ManualMaxY = .PeGrid.Configure.ManualMaxY + (.PeGrid.Configure.ManualMaxY / 10)
            .PeGrid.Configure.ManualMinY = .PeGrid.Configure.ManualMinY - (.PeGrid.Configure.ManualMaxY / 10)
            .PeGrid.Configure.ManualScaleControlX = ManualScaleControl.MinMax
            .PeGrid.Configure.ManualMaxX = .PeGrid.Configure.ManualMaxX + (.PeGrid.Configure.ManualMaxX / 10)
            .PeGrid.Configure.ManualMinX = .PeGrid.Configure.ManualMinX - (.PeGrid.Configure.ManualMaxX / 10)

        End With

        ' Only CustomMenuChart stays visible. The buttons and the other two chart controls are
        ' hidden.
        FirstButton.Visible = False
        SecondButton.Visible = False
        ExportButton.Visible = False
        CustomMenuChart.Left = 1
        TitledChart.Visible = False
        PepcoChart.Visible = False
        CustomMenuChart.Visible = True

        ' For level 5, RunConditionalUpdate is called with an empty argument, then the empty
        ' CommandText is executed, after the chart is already shown.
        If AppUtilities.LevelIndex = 5 Then
            AppUtilities.RunConditionalUpdate("")
            AppUtilities.CommandText = ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If

    End Sub


    ''' <summary>
    ''' RunScalingAnalysis finishes before BuildChart2 reads the tables.
    ''' </summary>
    Private Sub OpenChart()
        ReportExporter2.RunScalingAnalysis("")
        BuildChart2()
    End Sub


End Class
