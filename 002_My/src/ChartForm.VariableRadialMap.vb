' Builds a radial scatter chart in CustomMenuChart from the rows of the CaseVar table. BuildChart
' first resolves a source name and checks a numeric result for that source. It then reads up to 20
' rows and turns each row's second-column value into a radius relative to the first row. The rows
' are spaced 18 degrees apart, their coordinates are normalized to the unit range, and each row is
' drawn as a group of annotations labelled with its first column. It reads and writes shared
' AppUtilities state (Labels, CommandText, OutputPath, LastErrorCode, StartIndex, EndIndex), so
' callers see those values changed afterwards.
Imports Gigasoft.ProEssentials.Enums
Imports Gigasoft.ProEssentials

Partial Public NotInheritable Class ChartForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When the check value is zero only the first few statements run: TitledChart stays hidden and
    ''' the wait cursor is not reset, because the drawing, buttons and cursor reset all sit in the
    ''' Else branch.
    ''' </summary>
    Private Sub BuildChart()

        ' The width and height are captured up front; their ratio later scales the vertical
        ' coordinates of every point.
        Dim wd As Double = CustomMenuChart.Width
        Dim wh As Double = CustomMenuChart.Height
        ' in_label is used 1-based: slots 1 to rowsX receive row labels and slot 0 is never
        ' filled.
        Dim in_label(300) As String
        TitledChart.Visible = False
        Cursor.Current = Cursors.WaitCursor

        Dim sourcename As String = AppUtilities.Labels(4)
        Dim checkResult As Object
        Dim checkValue As Double
        ' Error code 622 switches the source to Labels(10) and clears the code, so the switch
        ' applies to this call only.
        If AppUtilities.LastErrorCode = 622 Then
            sourcename = AppUtilities.Labels(10)
            AppUtilities.LastErrorCode = 0
        End If

        AppUtilities.CommandText = "" & sourcename & ""
        checkValue = 0
        ' checkValue is preset to 0, so a read that leaves it untouched sends control down the
        ' empty branch and nothing is drawn.
        AppUtilities.ReadFirstDoubleFromQuery(AppUtilities.CommandText, checkValue)
        checkResult = checkValue
        If checkResult = 0 Then
        Else
            AppUtilities.Labels(4) = ""
            AppUtilities.CommandText = ""
            Dim dti As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            Dim i As Integer
            Dim dri As DataRow
            For i = 0 To dti.Rows.Count - 1
                dri = dti.Rows(i)
                ' This is a prefix test on the first column: a source name "Var" would match both
                ' "Var1" and "Variance", and only the first in table order is taken.
                If Strings.Left(CStr(dri(0)), Len(sourcename)) = sourcename And AppUtilities.Labels(4) = "" Then
                    sourcename = dti.Rows(i)("Label")
                    AppUtilities.Labels(4) = sourcename
                End If
            Next

            If AppUtilities.Labels(4) = "" Then AppUtilities.Labels(4) = sourcename

            'UPLOADS THE CHOSEN DATA MATRIX

            Dim bhc As Integer
            AppUtilities.CommandText = "SELECT Label, " & sourcename & "" & sourcename & "" & sourcename & "" & sourcename & " FROM CaseVar order by label"
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            bhc = CInt(AppUtilities.FileSizeBytes)
            Dim xka(50) As Double
            Dim yka(50) As Double


            ' xpos is never written, so SetupScatterChart receives all zeros for it.
            Dim xpos(300) As Double
            For id As Integer = 1 To 300
                in_label(id) = ""
            Next


            AppUtilities.CommandText = "SELECT Label, " & sourcename & "" & sourcename & "" & sourcename & "" & sourcename & "" & sourcename & " FROM CaseVar order by label"
            Dim dt2 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            Dim rowsX As Integer = dt2.Rows.Count

            ' The cap gives 20 steps of 18 degrees, which is exactly one full turn, and it keeps
            ' every index within the bounds of xka and yka (0 to 50).
            If rowsX > 20 Then rowsX = 20   'MO-DIFICARE - MAXIM 20 VARIABILE!

            ' The first row's second-column value becomes the reference r0 for every radius.
            ' Rows(0) requires the query to return at least one row.
            AppUtilities.OutputPath = dt2.Rows(0)(1)

            Dim column As Integer
            Dim dr As DataRow
            For column = 0 To rowsX - 1

                dr = dt2.Rows(column)
                in_label(column + 1) = CStr(dr(0))

                ' The radius is r0 squared over the row's value. With r0 = 4, a value of 2 gives 8
                ' and a value of 8 gives 2, so smaller values lie farther out. The first row
                ' always gives r0.
                yka(column + 1) = AppUtilities.OutputPath * (AppUtilities.OutputPath / dt2.Rows(column)(1))
                ' The second row (column 1) is forced to radius r0 whatever its own value is.
                If column = 1 Then yka(column + 1) = AppUtilities.OutputPath

            Next

            Dim inv As Single
            Dim ymax, xmax As Single
            Dim i1, n As Integer
            ymax = -999999
            xmax = -999999
            n = 1

            For i = 1 To rowsX
                inv = yka(n)
                ' Math.Cos and Math.Sin take radians, so step i uses the angle i*18 degrees converted
                ' to radians; for example, i = 5 gives cos ≈ 0 and sin = 1.
                yka(n) = yka(n) * Math.Cos(i * 18 * Math.PI / 180)
                ' inv holds the radius from before yka was overwritten, so the sine term still
                ' uses the unrotated radius.
                xka(n) = inv * Math.Sin(i * 18 * Math.PI / 180)
                If yka(n) <> 0 Then
                    If Math.Abs(yka(n)) > ymax Then
                        ymax = Math.Abs(yka(n))
                    End If
                End If
                If Math.Abs(xka(n)) <> 0 Then
                    If Math.Abs(xka(n)) > xmax Then
                        xmax = Math.Abs(xka(n))
                    End If
                End If
                ' Zero components become 0.03 only after the maximum check, so they never set the
                ' maximum but still pass the nonzero tests in the normalization loop.
                If yka(n) = 0 Then
                    yka(n) = 0.03
                End If
                If xka(n) = 0 Then
                    xka(n) = 0.03
                End If
                ' With wd = 600 and wh = 300, y is halved here. Because ymax was taken before this
                ' step, normalized y then stays within ±0.5 instead of ±1.
                yka(n) = yka(n) * (wh / wd)
                n = n + 1
            Next

            ' Each component is divided by the largest magnitude on its axis, so the extreme point
            ' reaches ±1 and the sign is kept. For example, -6 with a maximum of 8 becomes -0.75.
            For i1 = 1 To rowsX


                If yka(i1) <> 0 Then
                    If yka(i1) > 0 Then yka(i1) = yka(i1) / ymax
                    If yka(i1) < 0 Then
                        yka(i1) = (Math.Abs(yka(i1)) / Math.Abs(ymax)) * -1
                    End If
                End If


                If xka(i1) <> 0 Then
                    If xka(i1) > 0 Then xka(i1) = xka(i1) / xmax
                    If xka(i1) < 0 Then
                        xka(i1) = (Math.Abs(xka(i1)) / Math.Abs(xmax)) * -1

                    End If
                End If

            Next         'CREATES THE FIGURE AND SHOWS SCORES

            ' The chart is cleared before the style and scatter setup so that no series or
            ' annotations from an earlier build remain.
            CustomMenuChart.PeFunction.Reinitialize()
            CustomMenuChart.PeFunction.ReinitializeResetImage()
            CustomMenuChart.PeFunction.Reset()

            Dim xka1 As Short = 1
            Dim xka2 As Integer = rowsX
            Dim xka3 As String = "Sample ID"
            AppUtilities.ApplyStyleSetting(CustomMenuChart)
            ' yka is passed ahead of xka, the same order in which the annotations below use them
            ' as X and Y.
            Call ChartHelpers.SetupScatterChart(CustomMenuChart, in_label, yka, xka, xpos, xka2, xka1, xka3)


            ' The fixed ±1.2 range leaves a 0.2 margin beyond the ±1 that the normalized points
            ' can reach.
            CustomMenuChart.PeGrid.Configure.ManualScaleControlX = ManualScaleControl.MinMax
            CustomMenuChart.PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax
            CustomMenuChart.PeGrid.Configure.ManualMaxX = 1.2
            CustomMenuChart.PeGrid.Configure.ManualMinX = -1.2
            CustomMenuChart.PeGrid.Configure.ManualMaxY = 1.2
            CustomMenuChart.PeGrid.Configure.ManualMinY = -1.2

            CustomMenuChart.PeGrid.Option.ShowRYAxis = ShowAxis.TicksOnly
            CustomMenuChart.PeGrid.Option.ShowTXAxis = ShowAxis.TicksOnly

            Dim vara As String = UCase(AppUtilities.Messages(1540))
            Dim varb As String = UCase(AppUtilities.Messages(1541))


            CustomMenuChart.PeString.MainTitle = UCase(AppUtilities.Labels(4))
            ' A BlueValue of 1 selects the longer subtitle. SortColumn values 1 to 5 then append "
            ' by " and a message, and any other value leaves the subtitle as it is.
            If AppUtilities.BlueValue = 1 Then
                CustomMenuChart.PeString.SubTitle = "" & AppUtilities.Messages(218) & " Dimension " & AppUtilities.Messages(1115) & " Dimension " & UCase(AppUtilities.Messages(801))
            Else
                CustomMenuChart.PeString.SubTitle = "" & AppUtilities.Messages(218) & " Dimension " & AppUtilities.Messages(1314)
            End If
            Select Case AppUtilities.SortColumn
                Case 1
                    CustomMenuChart.PeString.SubTitle = CustomMenuChart.PeString.SubTitle & " by " & UCase(AppUtilities.Messages(328)) & ""
                Case 2
                    CustomMenuChart.PeString.SubTitle = CustomMenuChart.PeString.SubTitle & " by " & UCase(AppUtilities.Messages(364)) & ""
                Case 3
                    CustomMenuChart.PeString.SubTitle = CustomMenuChart.PeString.SubTitle & " by " & UCase(AppUtilities.Messages(602)) & ""
                Case 4
                    CustomMenuChart.PeString.SubTitle = CustomMenuChart.PeString.SubTitle & " by " & vara & ""
                Case 5
                    CustomMenuChart.PeString.SubTitle = CustomMenuChart.PeString.SubTitle & " by " & varb & ""

            End Select
            CustomMenuChart.PeFont.SubTitle.Font = "Arial"
            CustomMenuChart.PeFont.SubTitle.Bold = False
            CustomMenuChart.PeFont.MainTitle.Font = "Arial"
            CustomMenuChart.PeFont.SizeTitleCntl = 0.8
            CustomMenuChart.PeFont.MainTitle.Bold = True

            CustomMenuChart.PeGrid.Option.ShowRYAxis = ShowAxis.TicksOnly
            CustomMenuChart.PeGrid.Option.ShowTXAxis = ShowAxis.TicksOnly

            CustomMenuChart.PeFunction.Reinitialize()
            CustomMenuChart.PeFont.FontSize = FontSize.Small
            CustomMenuChart.PeColor.BitmapGradientMode = True
            CustomMenuChart.PeColor.QuickStyle = QuickStyle.LightNoBorder

            CustomMenuChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 224)
            CustomMenuChart.PeColor.Desk = Color.FromArgb(255, 255, 255, 224)
            CustomMenuChart.PeAnnotation.Show = True
            CustomMenuChart.PeFont.GraphAnnotationTextSize = 110
            CustomMenuChart.PeAnnotation.InFront = True
            CustomMenuChart.PeUserInterface.Menu.AnnotationControl = True
            CustomMenuChart.Visible = True

            ' Each row takes four consecutive annotation slots, so row k uses indices 4(k-1) to
            ' 4k-1; ncou must advance after every slot or the entries would overwrite one another.
            Dim ncou As Integer = 0
            For i1 = 1 To rowsX
                ' X receives the cosine part (yka) and Y the sine part (xka), so i = 5, or 90
                ' degrees, places the point straight above the origin.
                CustomMenuChart.PeAnnotation.Graph.X(ncou) = yka(i1)
                CustomMenuChart.PeAnnotation.Graph.Y(ncou) = xka(i1)
                CustomMenuChart.PeAnnotation.Graph.Type(ncou) = 5
                CustomMenuChart.PeAnnotation.Graph.Color(ncou) = Color.FromArgb(100, 0, 0, 255)
                CustomMenuChart.PeAnnotation.Graph.InFront(ncou) = AnnotationInFront.Back
                ncou = ncou + 1
                CustomMenuChart.PeAnnotation.Graph.X(ncou) = yka(i1)
                CustomMenuChart.PeAnnotation.Graph.Y(ncou) = xka(i1)
                CustomMenuChart.PeAnnotation.Graph.Type(ncou) = 37
                CustomMenuChart.PeAnnotation.Graph.Color(ncou) = Color.FromArgb(255, 0, 0, 0)
                ' Only the second annotation in each group carries the row's label text; the first
                ' and third share its coordinates but have different types and colors.
                CustomMenuChart.PeAnnotation.Graph.Text(ncou) = in_label(i1)
                CustomMenuChart.PeAnnotation.Graph.InFront(ncou) = AnnotationInFront.Front
                CustomMenuChart.PeAnnotation.Graph.FontSize(ncou) = 0.9
                CustomMenuChart.PeAnnotation.Graph.Bold(ncou) = True
                ncou = ncou + 1
                CustomMenuChart.PeAnnotation.Graph.X(ncou) = yka(i1)
                CustomMenuChart.PeAnnotation.Graph.Y(ncou) = xka(i1)
                CustomMenuChart.PeAnnotation.Graph.Type(ncou) = 41
                CustomMenuChart.PeAnnotation.Graph.Color(ncou) = Color.FromArgb(200, 255, 0, 0)
                CustomMenuChart.PeAnnotation.Graph.Text(ncou) = ""
                CustomMenuChart.PeAnnotation.Graph.InFront(ncou) = AnnotationInFront.Back
                ncou = ncou + 1
                ' The fourth annotation of every group is anchored at the origin rather than at
                ' the row's point, so all rows place one there.
                CustomMenuChart.PeAnnotation.Graph.X(ncou) = 0
                CustomMenuChart.PeAnnotation.Graph.Y(ncou) = 0
                CustomMenuChart.PeAnnotation.Graph.Type(ncou) = 184
                CustomMenuChart.PeAnnotation.Graph.Color(ncou) = Color.FromArgb(200, 255, 0, 0)
                CustomMenuChart.PeAnnotation.Graph.Text(ncou) = ""
                CustomMenuChart.PeAnnotation.Graph.InFront(ncou) = AnnotationInFront.Back
                CustomMenuChart.PeAnnotation.Show = True
                CustomMenuChart.PePlot.Option.GraphDataLabels = False
                ncou = ncou + 1
            Next
            ' The centre title annotation goes after every row group, at index 4 × rowsX, which is
            ' 80 for 20 rows. It shows Labels(4) at the origin.
            CustomMenuChart.PeAnnotation.Graph.X(ncou) = 0
            CustomMenuChart.PeAnnotation.Graph.Y(ncou) = 0
            CustomMenuChart.PeAnnotation.Graph.Type(ncou) = 37
            CustomMenuChart.PeAnnotation.Graph.Color(ncou) = Color.FromArgb(255, 0, 0, 255)
            CustomMenuChart.PeAnnotation.Graph.Text(ncou) = UCase(AppUtilities.Labels(4))
            CustomMenuChart.PeAnnotation.Graph.BackColor = Color.FromArgb(200, 255, 255, 255)
            CustomMenuChart.PeAnnotation.Graph.FontSize(ncou) = 1.3
            CustomMenuChart.PeAnnotation.Graph.InFront(ncou) = AnnotationInFront.Front
            CustomMenuChart.PeConfigure.BorderTypes = TABorder.NoBorder
            CustomMenuChart.PeColor.Text = Color.FromArgb(255, 0, 0, 0)
            CustomMenuChart.PeUserInterface.HotSpot.GraphAnnotation = True
            ' Moveable annotations, together with the annotation hotspots enabled above, let the
            ' user drag the labels after drawing.
            CustomMenuChart.PeAnnotation.Graph.Moveable = True
            CustomMenuChart.PeUserInterface.HotSpot.Data = True
            CustomMenuChart.PeFont.FontSize = FontSize.Large
            CustomMenuChart.PeUserInterface.Menu.ShowAnnotations = MenuControl.Show
            CustomMenuChart.Visible = True
            CustomMenuChart.PeUserInterface.Dialog.PlotCustomization = False
            CustomMenuChart.PeUserInterface.Menu.DataShadow = MenuControl.Show
            CustomMenuChart.PeUserInterface.Menu.DataPrecision = MenuControl.Show
            CustomMenuChart.PeUserInterface.Menu.IncludeDataLabels = MenuControl.Show
            CustomMenuChart.PeUserInterface.Menu.MarkDataPoints = MenuControl.Show
            CustomMenuChart.PeUserInterface.Menu.ShowLegend = MenuControl.Show
            CustomMenuChart.PeUserInterface.Menu.GridLine = MenuControl.Show
            CustomMenuChart.PeUserInterface.Cursor.PromptTracking = False
            CustomMenuChart.PeGrid.Option.ShowXAxis = ShowAxis.TicksOnly
            CustomMenuChart.PeGrid.Option.ShowYAxis = ShowAxis.TicksOnly
            ' The other chart controls are hidden before the refresh, so only CustomMenuChart is
            ' visible once the build finishes.
            TitledChart.Visible = False

            PepcoChart.Visible = False
            CustomMenuChart.Refresh()
            CustomMenuChart.Visible = True

            Cursor.Current = Cursors.Default
            ' The shared start and end indices are set only after a successful build. The two
            ' buttons take their captions from Messages, and the export button appears only when
            ' BlueValue is not 1.
            AppUtilities.EndIndex = 99
            AppUtilities.StartIndex = 1
            FirstButton.Text = AppUtilities.Messages(595)
            SecondButton.Text = AppUtilities.Messages(363)
            SecondButton.Visible = True
            FirstButton.Visible = True
            If AppUtilities.BlueValue <> 1 Then
                ExportButton.Visible = True
            Else
                ExportButton.Visible = False
            End If
        End If

    End Sub

End Class
