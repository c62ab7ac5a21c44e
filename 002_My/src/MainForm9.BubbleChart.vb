' Builds a bubble chart on SurfaceChart, a Gigasoft ProEssentials control, from database rows.
' LoadChart first checks the Y-axis selection and the two column numbers typed in ZAxisCombo and
' LegendCombo, then picks one of several stored queries from AppUtilities.IsLocked, the result of
' a table-existence check and the Y-axis selection. It copies one row per point into arrays
' indexed from 1. For one Y-axis selection it also computes percentage bubble sizes from a second
' query. The arrays go to ChartHelpers.FillBubble, and one coloured annotation is overlaid per
' point. State is shared with the rest of the class through fields such as _rowIndex, PointCount,
' RecordCount, TotalValue, AnnotationIndex and AutoRefreshed, and RunMainFlow is called at the end
' only while AutoRefreshed is False.
Partial Friend NotInheritable Class MainForm9
    Inherits Form

    ''' <summary>
    ''' Left disabled by nothing here; LoadChart enables it only after the bubble chart has been
    ''' drawn.
    ''' </summary>
    Friend WithEvents DetailChart As Gigasoft.ProEssentials.Pego


    Public Sub LoadChart()
        NotesBox.Visible = False

        Dim arXValues(), arYValues(), arPieValues() As Double
        Dim read_data() As String
        Dim dbh As Short

        Dim ird_Table As DataTable
        Dim intl_w_gr, strTmp6, stringa_di_confronto As String
        Dim parsedValue As Integer

        ' When not sorted, any Y-axis choice other than Messages(1149) needs ColumnCount above 0;
        ' otherwise the user is warned and the combo is put back to Messages(1149), so the next
        ' load takes that default path.
        If (AppUtilities.IsSorted = False) Then

            If (YAxisCombo.Text <> AppUtilities.Messages(1149) And AppUtilities.ColumnCount = 0) Then

                MsgBox(AppUtilities.Messages(768))

                YAxisCombo.Text = AppUtilities.Messages(1149)

                Exit Sub
            End If
        End If

        ' UpperLimit is the inclusive upper bound for both column numbers checked below.
        ' Statistics.Compute runs before those checks, so it still runs when the method then
        ' exits.
        UpperLimit = AppUtilities.ZoomLevel
        Statistics.Compute()

        ' The text must parse as an Integer and lie in 1..UpperLimit. With UpperLimit 8, "3"
        ' passes, while "0", "9" and "2.5" fail. On failure focus returns to the combo and nothing
        ' is drawn.
        If Not Integer.TryParse(Trim(ZAxisCombo.Text), parsedValue) OrElse Val(Trim(ZAxisCombo.Text)) < 1 Or Val(Trim(ZAxisCombo.Text)) > UpperLimit Then
            MsgBox(AppUtilities.Messages(835), vbOKOnly)

            ZAxisCombo.Focus()
            FileClose(2)

            Exit Sub
        End If

        ' Same range rule for the legend column, with its own message.
        If Not Integer.TryParse(Trim(LegendCombo.Text), parsedValue) OrElse Val(Trim(LegendCombo.Text)) < 1 Or Val(Trim(LegendCombo.Text)) > UpperLimit Then
            MsgBox(AppUtilities.Messages(919), vbOKOnly)

            LegendCombo.Focus()
            FileClose(2)

            Exit Sub
        End If

        ' All three charts are hidden first, so any early exit below leaves none of them showing.
        SurfaceChart.Visible = False
        PegoChart.Visible = False
        ThreeDChart.Visible = False

        ' Points are stored from index 1 and index 0 stays unused. These arrays start with room
        ' for 300 rows and are enlarged below when the query returns more.
        ReDim arXValues(300), arYValues(300), read_data(300), arPieValues(300)

        ' For the Messages(1247) selection, a counting query must report at least one row.
        ' FileSizeBytes is zeroed before CountRows fills it, so a stale count cannot pass the
        ' check. _rowIndex is zeroed again because the loops below reuse it as their counter.
        If (AppUtilities.IsSorted = False) Then
            If (YAxisCombo.Text = AppUtilities.Messages(1247)) Then
                AppUtilities.CommandText = EnvironmentProbe.GetString(-353969894)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                _rowIndex = CInt(AppUtilities.FileSizeBytes)
                If (_rowIndex < 1) Then
                    MsgBox(AppUtilities.Messages(768))
                    YAxisCombo.Text = AppUtilities.Messages(1149)
                    Exit Sub
                End If
                _rowIndex = 0
            End If
        End If

        ' dbh becomes 1 only when the table named by GetString(-354041154) exists. Together with
        ' IsLocked and the Y-axis choice, it selects one of six stored commands.
        dbh = 0

        If AppUtilities.TableExists(EnvironmentProbe.GetString(-354041154)) Then
            dbh = 1
        End If

        If AppUtilities.IsLocked Then
            If (dbh <> 1) Then
                If (YAxisCombo.Text = AppUtilities.Messages(1149)) Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353970030)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353970155)
                End If
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetString(-353969269)
            End If
        Else
            If (dbh <> 1) Then
                If (YAxisCombo.Text = AppUtilities.Messages(1149)) Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353969450)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353969576)
                End If
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetString(-353968659)
            End If
        End If

        ' Each array's upper bound becomes the larger of 300 and the row count, so points
        ' 1..Rows.Count always fit. For example, 450 rows give bounds of 450, and 12 rows keep
        ' 300. ReDim without Preserve drops earlier contents, and nothing has been stored yet.
        ird_Table = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ReDim arXValues(Math.Max(300, ird_Table.Rows.Count)), arYValues(Math.Max(300, ird_Table.Rows.Count)), read_data(Math.Max(300, ird_Table.Rows.Count)), arPieValues(Math.Max(300, ird_Table.Rows.Count))


        For _rowIndex = 1 To ird_Table.Rows.Count

            Dim ik As Short
            ' Column 0 holds the point label read into read_data, so data columns are offset by
            ' one. A Z combo value of "2" reads column 3, and a legend value of "5" reads column
            ' 6.
            ik = 1.0 + Val(Trim(ZAxisCombo.Text))
            Dim im As Short
            im = 1.0 + Val(Trim(LegendCombo.Text))

            arXValues(_rowIndex) = CDbl(ird_Table.Rows(_rowIndex - 1)(ik))
            arYValues(_rowIndex) = CDbl(ird_Table.Rows(_rowIndex - 1)(im))
            read_data(_rowIndex) = ird_Table.Rows(_rowIndex - 1)(0)

            ' A zero coordinate becomes 0.001. The quadrant colouring below only matches strictly
            ' positive or strictly negative values, so after this swap every point falls into
            ' exactly one colour case.
            If arXValues(_rowIndex) = 0 Then arXValues(_rowIndex) = 0.001
            If arYValues(_rowIndex) = 0 Then arYValues(_rowIndex) = 0.001

        Next
        ' After the For loop, _rowIndex is one past Rows.Count, so PointCount equals the row
        ' count, or 0 when the query returned nothing.
        PointCount = _rowIndex - 1

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353968835))

        If (AppUtilities.IsSorted = True) Then
            ' The sorted case splices Labels(11) twice between stored fragments. Only the first
            ' three characters of the first column of the result are kept in intl_w_gr.
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353968946) & AppUtilities.Labels(11) & EnvironmentProbe.GetString(-353968927) & AppUtilities.Labels(11) & EnvironmentProbe.GetString(-354117844)
        Else
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353969001)
        End If

        strTmp6 = String.Empty
        AppUtilities.QueryFirstColumn(AppUtilities.CommandText, strTmp6)
        intl_w_gr = Strings.Left(strTmp6, 3)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-353969129)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' Bubble sizes are computed only for the Messages(1149) selection; for other selections
        ' arPieValues stays all zeros. When sorted, the command depends on Labels(1) and dbh. When
        ' unsorted, it depends on TopMargin 13, 14 or 15. For any other TopMargin, CommandText
        ' keeps the statement just executed above, and that statement is what FillDataTable runs.
        If (YAxisCombo.Text = AppUtilities.Messages(1149)) Then
            If (AppUtilities.IsSorted) Then
                If (AppUtilities.Labels(1) <> EnvironmentProbe.GetString(-353956874)) Then
                    If (dbh <> 1) Then

                        AppUtilities.CommandText = EnvironmentProbe.GetString(-353968946) & AppUtilities.Labels(11) & EnvironmentProbe.GetString(-353968245) & AppUtilities.Labels(11) & EnvironmentProbe.GetString(-353968474) & AppUtilities.Labels(11) & EnvironmentProbe.GetString(-353968547) & AppUtilities.Labels(11) & EnvironmentProbe.GetString(-354117844)

                    Else

                        AppUtilities.CommandText = EnvironmentProbe.GetString(-353968946) & AppUtilities.Labels(11) & EnvironmentProbe.GetString(-353968514) & AppUtilities.Labels(11) & EnvironmentProbe.GetString(-353976047) & AppUtilities.Labels(11) & EnvironmentProbe.GetString(-353976091) & AppUtilities.Labels(11) & EnvironmentProbe.GetString(-354117844)

                    End If
                Else
                    If (dbh <> 1) Then

                        AppUtilities.CommandText = EnvironmentProbe.GetString(-353968946) & AppUtilities.Labels(11) & EnvironmentProbe.GetString(-353976166) & AppUtilities.Labels(2) & EnvironmentProbe.GetString(-354041141) & AppUtilities.Labels(3) & EnvironmentProbe.GetString(-353975385) & AppUtilities.Labels(11) & EnvironmentProbe.GetString(-353975488) & AppUtilities.Labels(11) & EnvironmentProbe.GetString(-354117844)

                    Else

                        AppUtilities.CommandText = EnvironmentProbe.GetString(-353968946) & AppUtilities.Labels(11) & EnvironmentProbe.GetString(-353975449) & AppUtilities.Labels(11) & EnvironmentProbe.GetString(-353975653) & AppUtilities.Labels(2) & EnvironmentProbe.GetString(-354041141) & AppUtilities.Labels(3) & EnvironmentProbe.GetString(-353974902) & AppUtilities.Labels(11) & EnvironmentProbe.GetString(-353975488) & AppUtilities.Labels(11) & EnvironmentProbe.GetString(-354117844)

                    End If

                End If
            Else
                Select Case AppUtilities.TopMargin
                    Case 13
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-353974870)
                    Case 14
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-353974918)
                    Case 15
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-353931404) & AppUtilities.Labels(2) & EnvironmentProbe.GetString(-353975067) & AppUtilities.Labels(2) & EnvironmentProbe.GetString(-354117844)
                End Select

            End If

            Dim werd_Table As DataTable
            werd_Table = AppUtilities.FillDataTable(AppUtilities.CommandText)
            RecordCount = werd_Table.Rows.Count
            TotalValue = 0

            ' Column 1 is summed first so each size below can be its share of the total in
            ' percent. Values 1 and 3 give a total of 4 and sizes 25 and 75.
            For _rowIndex = 0 To RecordCount - 1
                TotalValue += werd_Table.Rows(_rowIndex)(1)
            Next

            ' Results from this second query land from index 1, lined up with the points read by
            ' the first query.
            For _rowIndex = 1 To RecordCount
                arPieValues(_rowIndex) = werd_Table.Rows(_rowIndex - 1)(1) / TotalValue * 100
            Next
        End If

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353968835))

        ' Clearing the control first keeps settings from an earlier load from leaking into this
        ' chart.
        SurfaceChart.PeFunction.Reinitialize()
        SurfaceChart.PeFunction.ReinitializeResetImage()
        SurfaceChart.PeFunction.Reset()

        DisplayMode = 1

        ChartOptions = EnvironmentProbe.GetString(-353935441)

        SurfaceChart.PeAnnotation.Show = False

        AppUtilities.ApplyStyleSetting(SurfaceChart)
        ' FillBubble receives arrays holding data from index 1, together with PointCount and the
        ' DisplayMode and ChartOptions fields set just above.
        ChartHelpers.FillBubble(SurfaceChart, read_data, arXValues, arYValues, arPieValues, PointCount, DisplayMode, ChartOptions)

        ' Annotations are numbered from 0 while the arrays start at 1, so annotation k belongs to
        ' point k+1.
        AnnotationIndex = 0

        SurfaceChart.PeGrid.Configure.ManualScaleControlX = Gigasoft.ProEssentials.Enums.ManualScaleControl.MinMax
        SurfaceChart.PeGrid.Configure.ManualScaleControlY = Gigasoft.ProEssentials.Enums.ManualScaleControl.MinMax
        SurfaceChart.PeGrid.Configure.ManualScaleControlZ = Gigasoft.ProEssentials.Enums.ManualScaleControl.MinMax

        For _rowIndex = 1 To PointCount

            ' The four tests are mutually exclusive, and each sets a colour with alpha 200 by the
            ' signs of the point's coordinates. For example, (2, -3) matches only the last test
            ' and gets (0, 200, 200).
            If (arXValues(_rowIndex) > 0 And arYValues(_rowIndex) > 0) Then
                SurfaceChart.PeColor.PointColors(0, AnnotationIndex) = Color.FromArgb(200, 0, 0, 200)
            End If
            If (arXValues(_rowIndex) < 0 And arYValues(_rowIndex) < 0) Then
                SurfaceChart.PeColor.PointColors(0, AnnotationIndex) = Color.FromArgb(200, 200, 0, 200)
            End If
            If (arXValues(_rowIndex) < 0 And arYValues(_rowIndex) > 0) Then
                SurfaceChart.PeColor.PointColors(0, AnnotationIndex) = Color.FromArgb(200, 200, 0, 0)
            End If
            If (arXValues(_rowIndex) > 0 And arYValues(_rowIndex) < 0) Then
                SurfaceChart.PeColor.PointColors(0, AnnotationIndex) = Color.FromArgb(200, 0, 200, 200)
            End If

            ' Each annotation sits on its point's coordinates and carries that point's label from
            ' column 0.
            SurfaceChart.PeAnnotation.Graph.X(AnnotationIndex) = arXValues(_rowIndex)
            SurfaceChart.PeAnnotation.Graph.Y(AnnotationIndex) = arYValues(_rowIndex)
            SurfaceChart.PeAnnotation.Graph.Type(AnnotationIndex) = 37
            SurfaceChart.PeAnnotation.Graph.Text(AnnotationIndex) = read_data(_rowIndex)
            SurfaceChart.PeAnnotation.Graph.InFront(AnnotationIndex) = CType(2, Gigasoft.ProEssentials.Enums.AnnotationInFront)
            SurfaceChart.PeFont.GraphAnnotationTextSize = 80
            SurfaceChart.PeAnnotation.Graph.Bold(AnnotationIndex) = True

            ' Show was set False before filling, so annotations end up shown only when at least
            ' one point exists.
            SurfaceChart.PeAnnotation.Show = True

            AnnotationIndex += 1

        Next

        ' With data labels off, point names appear only through the annotations. Hot spots are
        ' switched to the annotations, which the user can drag.
        SurfaceChart.PePlot.Option.GraphDataLabels = False

        SurfaceChart.PeAnnotation.Graph.Moveable = True
        SurfaceChart.PeUserInterface.HotSpot.Data = False
        SurfaceChart.PeUserInterface.HotSpot.GraphAnnotation = True
        SurfaceChart.PeFont.FontSize = Gigasoft.ProEssentials.Enums.FontSize.Medium
        SurfaceChart.PeAnnotation.Graph.BackColor = Color.FromArgb(200, 255, 255, 255)

        ' Joins the two trimmed column numbers with a stored separator.
        stringa_di_confronto = Trim(ZAxisCombo.Text) & EnvironmentProbe.GetString(-354044428) & Trim(LegendCombo.Text)

        SurfaceChart.PeString.MainTitle = YAxisCombo.Text

        If (AppUtilities.SearchTerms IsNot Nothing) Then
            ' The combo numbers index SearchTerms directly. A Z value of "2" and a legend value of
            ' "4" show SearchTerms(2) and SearchTerms(4), each formatted with the same stored
            ' pattern.
            SurfaceChart.PeString.SubTitle = EnvironmentProbe.GetString(-354039756) & Str(CDbl(ZAxisCombo.Text)) & EnvironmentProbe.GetString(-354044420) & String.Format(EnvironmentProbe.GetString(-354044539), AppUtilities.SearchTerms(CInt(CDbl(ZAxisCombo.Text)))) & EnvironmentProbe.GetString(-354044524) & Str(CDbl(LegendCombo.Text)) & EnvironmentProbe.GetString(-354044420) & String.Format(EnvironmentProbe.GetString(-354044539), AppUtilities.SearchTerms(CInt(CDbl(LegendCombo.Text)))) & EnvironmentProbe.GetString(-354044511)
        End If

        SurfaceChart.PeFont.SubTitle.Font = EnvironmentProbe.GetString(-354030512)
        SurfaceChart.PeFont.SubTitle.Bold = False
        SurfaceChart.PeFont.MainTitle.Font = EnvironmentProbe.GetString(-354030512)
        SurfaceChart.PeFont.MainTitle.Bold = False

        SurfaceChart.PeUserInterface.Cursor.PromptTracking = False
        ' These built-in menu entries are all set to the same MenuControl value 0.
        SurfaceChart.PeUserInterface.Menu.DataShadow = CType(0, Gigasoft.ProEssentials.Enums.MenuControl)
        SurfaceChart.PeUserInterface.Menu.DataPrecision = CType(0, Gigasoft.ProEssentials.Enums.MenuControl)
        SurfaceChart.PeUserInterface.Menu.IncludeDataLabels = CType(0, Gigasoft.ProEssentials.Enums.MenuControl)
        SurfaceChart.PeUserInterface.Menu.MarkDataPoints = CType(0, Gigasoft.ProEssentials.Enums.MenuControl)
        SurfaceChart.PeUserInterface.Menu.ShowLegend = CType(0, Gigasoft.ProEssentials.Enums.MenuControl)
        SurfaceChart.PeUserInterface.Menu.PlotMethod = CType(0, Gigasoft.ProEssentials.Enums.MenuControl)
        SurfaceChart.PeColor.Desk = Color.FromArgb(255, 255, 255, 255)
        SurfaceChart.PePlot.Allow.Bubble = True

        ' The first custom menu item joins three messages with a stored separator. The two extra
        ' items below are added only for selections other than Messages(1247).
        MenuTextPrimary = AppUtilities.Messages(1445) & EnvironmentProbe.GetString(-354044570) & AppUtilities.Messages(205) & EnvironmentProbe.GetString(-354044570) & AppUtilities.Messages(174)
        SurfaceChart.PeUserInterface.Menu.CustomMenuText(0) = MenuTextPrimary

        If (YAxisCombo.Text <> AppUtilities.Messages(1247)) Then
            MenuTextPrimary = EnvironmentProbe.GetString(-354049027) & AppUtilities.Messages(953) & EnvironmentProbe.GetString(-354044570) & AppUtilities.Messages(744)
            SurfaceChart.PeUserInterface.Menu.CustomMenuText(1) = MenuTextPrimary
            MenuTextSecondary = AppUtilities.Messages(1444) & EnvironmentProbe.GetString(-354044570) & AppUtilities.Messages(953) & EnvironmentProbe.GetString(-354044570) & AppUtilities.Messages(744)
            SurfaceChart.PeUserInterface.Menu.CustomMenuText(2) = MenuTextSecondary
            ' Selections other than Messages(1247) use plotting method 7, and Messages(1247) uses
            ' method 1. A later check can still override this choice.
            SurfaceChart.PePlot.Method = CType(7, Gigasoft.ProEssentials.Enums.SGraphPlottingMethod)
        Else
            SurfaceChart.PePlot.Method = CType(1, Gigasoft.ProEssentials.Enums.SGraphPlottingMethod)
        End If

        ' The custom menu entries (1,1) and (1,2) are changed when the Z column is at or beyond
        ' the legend column, when LegendCombo equals ZoomLevel, or when there are 50 or more
        ' points. For example, Z "4" with legend "2" qualifies, and so do 60 points with any
        ' columns.
        If (Val(Trim(ZAxisCombo.Text)) >= Val(Trim(LegendCombo.Text))) Or LegendCombo.Text = AppUtilities.ZoomLevel Or PointCount >= 50 Then

            SurfaceChart.PeUserInterface.Menu.CustomMenu(1, 1) = CType(1, Gigasoft.ProEssentials.Enums.CustomMenu)
            SurfaceChart.PeUserInterface.Menu.CustomMenu(1, 2) = CType(1, Gigasoft.ProEssentials.Enums.CustomMenu)

        End If

        ' This runs after the method choice above, so LastErrorCode 2 always ends with method 1.
        If (AppUtilities.LastErrorCode = 2) Then
            SurfaceChart.PePlot.Method = CType(1, Gigasoft.ProEssentials.Enums.SGraphPlottingMethod)
        End If

        ' When animated, the white desk, white background and border type 2 replace the colours
        ' set earlier.
        If (AppUtilities.IsAnimated) Then
            SurfaceChart.PeColor.Desk = Color.White
            SurfaceChart.PeColor.GraphBackground = Color.White
            SurfaceChart.PeConfigure.BorderTypes = CType(2, Gigasoft.ProEssentials.Enums.TABorder)
        End If

        SurfaceChart.Visible = True

        ThreeDChart.Visible = False
        CloseButton.Enabled = True
        ApplyButton.Enabled = False
        ' The chart is shown and the close button enabled before any auto-refresh, while
        ' ApplyButton stays disabled until something else enables it.
        DetailChart.Enabled = True

        ' For selections other than Messages(1149) with more than 20 points, RunMainFlow runs
        ' once. AutoRefreshed is set before the call, so if RunMainFlow leads back into LoadChart,
        ' the guard already blocks a second call.
        If (YAxisCombo.Text <> AppUtilities.Messages(1149) And PointCount > 20) Then
            If AutoRefreshed = False Then
                AutoRefreshed = True

                RunMainFlow()

            End If
        End If

    End Sub

End Class
