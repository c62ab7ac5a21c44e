Imports Gigasoft.ProEssentials
Imports Gigasoft.ProEssentials.Enums

Partial Friend NotInheritable Class MainForm9
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates the two combo entries, runs a chain of database statements picked by IsSorted,
    ''' IsLocked and two table-existence checks, reads the resulting point table into one-based
    ''' arrays and draws SurfaceChart as a scatter. Depending on the data and IsChecked, the points
    ''' are either plotted or shown as annotations. Every early exit happens before any statement
    ''' runs or any chart is touched.
    ''' </summary>
    Private Sub UpdateChart()


        NotesBox.Visible = False
        ' UpperLimit is taken from ZoomLevel before validation, so both combo checks below use the
        ' same upper bound.
        UpperLimit = ZoomLevel

        Dim invertedFlag As Int16

        Dim rowCount As Integer
        Dim xValues(), yValues() As Double
        Dim pointLabels() As String, weights() As Double

        Dim pointTable As DataTable
        Dim queryText, menuText As String
        Dim parsedValue As Integer


        'controllo che abbia selezionato dei documenti----------------

        If Not Integer.TryParse(Trim(ZAxisCombo.Text), parsedValue) OrElse Val(Trim(ZAxisCombo.Text)) < 1 Or Val(Trim(ZAxisCombo.Text)) > UpperLimit Then
            ' Reached when the text is not a whole number or lies outside 1 to UpperLimit. With
            ' UpperLimit 5, the inputs "0", "6" and "2.5" all land here. OrElse means Val is only
            ' evaluated once TryParse has succeeded.
            MsgBox(Messages(835))
            ZAxisCombo.Focus()
            ' File number 2 is closed on this exit path just as on the one below.
            FileClose(2)
            Exit Sub
        End If

        If Not Integer.TryParse(Trim(LegendCombo.Text), parsedValue) OrElse Val(Trim(LegendCombo.Text)) < 1 Or Val(Trim(LegendCombo.Text)) > UpperLimit Then
            MsgBox(Messages(919))
            LegendCombo.Focus()
            FileClose(2)
            Exit Sub
        End If

        ' All three charts are hidden first. Only SurfaceChart is made visible again further down,
        ' so the other two stay hidden after this method.
        SurfaceChart.Visible = False
        PegoChart.Visible = False
        ThreeDChart.Visible = False


        ' Exactly one setup statement is chosen here and run at the ExecuteNonQuery below. When
        ' sorted, Labels(1) and PageCount select among three texts; when unsorted, a fourth text
        ' is used.
        If IsSorted = True Then
            If Labels(1) <> GetText(-353956874) Then
                If PageCount >= 1 Then
                    CommandText = GetText(-353975290)
                Else
                    CommandText = GetText(-353974345)
                End If
            Else
                CommandText = GetText(-353974538)
            End If


        Else
            CommandText = GetText(-353974738)
        End If

        ExecuteNonQuery(CommandText)
        queryText = GetText(-354041315)
        RunConditionalUpdate(queryText)

        ' _shortSetting01 is 1 only when the table check that follows succeeds after the
        ' conditional update. It selects which statement family runs in the IsLocked block below.
        _shortSetting01 = 0

        queryText = GetText(-354041672)

        If TableExists(queryText) = True Then
            _shortSetting01 = 1
        End If

        queryText = GetText(-354041298)
        RunConditionalUpdate(queryText)
        ' invertedFlag is set the same way from a second table check. It picks the query variants
        ' for the pair copy and the extra statement below.
        invertedFlag = 0
        queryText = GetText(-354041272)
        If TableExists(queryText) = True Then
            invertedFlag = 1
        End If


        ' Unsorted data is first counted. Fewer than 80 rows runs a fixed statement, and 80 or
        ' more runs the statement built from the two combo values. A count of 79 takes the fixed
        ' path and a count of 80 takes the built one. Sorted data always takes the built
        ' statement.
        If IsSorted = False Then
            CommandText = GetText(-353973927)
            ' FileSizeBytes is reset to 0 before CountRows, so a count left unset reads as 0 and
            ' takes the fixed path.
            FileSizeBytes = 0
            CountRows(CommandText, FileSizeBytes)
            rowCount = FileSizeBytes
            If rowCount < 80 Then
                CommandText = GetText(-353974018)
                ExecuteNonQuery(CommandText)
            Else
                CommandText = GetText(-354038795) + Trim(ZAxisCombo.Text) + GetText(-354039103) + Trim(LegendCombo.Text) + GetText(-354039070)
                ExecuteNonQuery(CommandText)
            End If

        Else
            CommandText = GetText(-354038795) + Trim(ZAxisCombo.Text) + GetText(-354039103) + Trim(LegendCombo.Text) + GetText(-354039070)
            ExecuteNonQuery(CommandText)
        End If


        ' For this Y-axis choice, two columns from a source query are copied into pairTable and
        ' bulk-copied with the same text that was passed to RunConditionalUpdate earlier. IsLocked
        ' and invertedFlag choose the source query.
        If YAxisCombo.Text = Messages(667) Then
            Dim sourceTable As DataTable
            If IsLocked = False Then
                If invertedFlag = 1 Then
                    CommandText = GetText(-354044045)
                Else
                    CommandText = GetText(-353974220)
                End If
            Else
                If invertedFlag = 1 Then
                    CommandText = GetText(-354044829)
                Else
                    CommandText = GetText(-353973343)
                End If
            End If
            sourceTable = FillDataTable(CommandText)


            ' _intSetting14 keeps the source row count. An empty source gives 0 and an empty bulk
            ' copy.
            _intSetting14 = sourceTable.Rows.Count
            Dim pairTable As DataTable = New DataTable

            pairTable.Columns.Add(GetText(-354028207))
            pairTable.Columns.Add(GetText(-354029726))

            ' Only columns 0 and 1 of each source row are copied, in source order.
            For _rowIndex = 0 To sourceTable.Rows.Count - 1
                Dim newRow As DataRow
                newRow = pairTable.NewRow()
                newRow(GetText(-354028207)) = sourceTable.Rows(_rowIndex)(0)
                newRow(GetText(-354029726)) = sourceTable.Rows(_rowIndex)(1)
                pairTable.Rows.Add(newRow)
            Next

            queryText = GetText(-354041298)
            BulkCopyValue(pairTable, queryText)

        End If

        ' Each statement is assembled by concatenating fixed text pieces with the trimmed combo
        ' values. IsLocked picks one of two mirrored sets of pieces, and _shortSetting01 picks
        ' between a single statement and one that can be followed by an extra statement. That
        ' extra statement runs only for the Messages(667) Y-axis choice, and invertedFlag selects
        ' its variant.
        If IsLocked = False Then
            If _shortSetting01 <> 1 Then
                CommandText = GetText(-354037784) + Trim(ZAxisCombo.Text) + GetText(-354037834) + Trim(LegendCombo.Text) + GetText(-354037942) + Trim(ZAxisCombo.Text) + GetText(-354037834) + Trim(LegendCombo.Text) & " "
                ExecuteNonQuery(CommandText)
            Else
                CommandText = GetText(-354038130) + Trim(ZAxisCombo.Text) + GetText(-354037834) + Trim(LegendCombo.Text) + GetText(-354038184)
                ExecuteNonQuery(CommandText)
                If invertedFlag = 1 And YAxisCombo.Text = Messages(667) Then
                    CommandText = GetText(-354042146) + Trim(ZAxisCombo.Text) + GetText(-354038626) + Trim(LegendCombo.Text) + GetText(-354049771) + Trim(ZAxisCombo.Text) + GetText(-354037834) + Trim(LegendCombo.Text) + GetText(-354049831) + Trim(ZAxisCombo.Text) + GetText(-354037834) + Trim(LegendCombo.Text) & " "
                    ExecuteNonQuery(CommandText)
                Else
                    If YAxisCombo.Text = Messages(667) Then
                        CommandText = GetText(-354038557) + Trim(ZAxisCombo.Text) + GetText(-354038626) + Trim(LegendCombo.Text) + GetText(-354042473) + Trim(ZAxisCombo.Text) + GetText(-354037834) + Trim(LegendCombo.Text) + GetText(-354042751) + Trim(ZAxisCombo.Text) + GetText(-354037834) + Trim(LegendCombo.Text) + GetText(-353973494)
                        ExecuteNonQuery(CommandText)
                    End If
                End If
            End If

        Else

            If _shortSetting01 <> 1 Then
                CommandText = GetText(-354039154) + Trim(ZAxisCombo.Text) + GetText(-354039223) + Trim(LegendCombo.Text) + GetText(-354039198) + Trim(ZAxisCombo.Text) + GetText(-354039223) + Trim(LegendCombo.Text) & " "
                ExecuteNonQuery(CommandText)
            Else
                CommandText = GetText(-354038369) + Trim(ZAxisCombo.Text) + GetText(-354039223) + Trim(LegendCombo.Text) + GetText(-354038432)
                ExecuteNonQuery(CommandText)
                If invertedFlag = 1 And YAxisCombo.Text = Messages(667) Then
                    CommandText = GetText(-354042146) + Trim(ZAxisCombo.Text) + GetText(-354038626) + Trim(LegendCombo.Text) + GetText(-354042232) + Trim(ZAxisCombo.Text) + GetText(-354039223) + Trim(LegendCombo.Text) + GetText(-354042293) + Trim(ZAxisCombo.Text) + GetText(-354039223) + Trim(LegendCombo.Text) & " "
                    ExecuteNonQuery(CommandText)
                Else
                    If YAxisCombo.Text = Messages(667) Then
                        CommandText = GetText(-354038557) + Trim(ZAxisCombo.Text) + GetText(-354038626) + Trim(LegendCombo.Text) + GetText(-354038612) + Trim(ZAxisCombo.Text) + GetText(-354039223) + Trim(LegendCombo.Text) + GetText(-354038680) + Trim(ZAxisCombo.Text) + GetText(-354039223) + Trim(LegendCombo.Text) + GetText(-354037820)
                        ExecuteNonQuery(CommandText)
                    End If

                End If

            End If
        End If

        ' The arrays start with indices 0 to 300 and are resized without Preserve only when there
        ' are more than 300 rows. That is harmless because nothing has been stored yet. With 450
        ' rows they span 0 to 450. Index 0 is never filled because the data is stored one-based.
        ReDim xValues(300)
        ReDim yValues(300)
        ReDim pointLabels(300)
        ReDim weights(300)

        CommandText = GetText(-354045776)

        pointTable = FillDataTable(CommandText)
        _intSetting12 = pointTable.Rows.Count
        If _intSetting12 > 300 Then
            ReDim xValues(_intSetting12)
            ReDim yValues(_intSetting12)
            ReDim pointLabels(_intSetting12)
            ReDim weights(_intSetting12)
        End If
        _intSetting06 = 0
        ' Table row r goes to array index r+1, taking the label from column 1, x from column 2 and
        ' y from column 3. A coordinate of exactly 0 is stored as 0.001, so no plotted value is
        ' zero.
        For _rowIndex = 1 To _intSetting12
            pointLabels(_rowIndex) = pointTable.Rows(_rowIndex - 1)(1)
            xValues(_rowIndex) = pointTable.Rows(_rowIndex - 1)(2)
            yValues(_rowIndex) = pointTable.Rows(_rowIndex - 1)(3)
            If xValues(_rowIndex) = 0 Then xValues(_rowIndex) = 0.001
            If yValues(_rowIndex) = 0 Then yValues(_rowIndex) = 0.001

            ' The "= 0" guard keeps _intSetting06 at the first one-based index whose column 0
            ' starts with the given three characters. Later matches are ignored.
            If _intSetting06 = 0 And Microsoft.VisualBasic.Left(pointTable.Rows(_rowIndex - 1)(0), 3) = GetText(-354028188) Then _intSetting06 = _rowIndex
        Next

        DisplayMode = 1
        ' If the first marked row is at index k greater than 1, only points 1 to k-1 are plotted
        ' and the rest become annotations. With 10 rows and k = 8, PointCount is 7. When there is
        ' no match (k = 0) or the match is the first row (k = 1), every row is plotted.
        If _intSetting06 > 1 Then
            PointCount = _intSetting06 - 1
        Else
            PointCount = _intSetting12
        End If

        ChartOptions = GetText(-354044992)
        ' The control is reinitialised and reset before styling and data are applied, so settings
        ' from an earlier draw are cleared first.
        SurfaceChart.PeUserInterface.Dialog.Modal = False
        SurfaceChart.PeFunction.Reinitialize()
        SurfaceChart.PeFunction.ReinitializeResetImage()
        SurfaceChart.PeFunction.Reset()

        ApplyStyleSetting(SurfaceChart)

        ' weights is still all zeros at this call. It is only filled later in the IsChecked
        ' branch, where it sizes the annotation fonts.
        BuildScatterChart(SurfaceChart, pointLabels, xValues, yValues, weights, PointCount, DisplayMode, ChartOptions)

        SurfaceChart.PeGrid.Configure.ManualScaleControlX = ManualScaleControl.MinMax
        SurfaceChart.PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax
        SurfaceChart.PeGrid.Configure.ManualScaleControlZ = ManualScaleControl.MinMax

        ' Rows split off after PointCount are drawn as annotations. Annotation i takes array entry
        ' PointCount+1+i, so with PointCount 7 and 10 rows, annotations 0 to 2 come from entries 8
        ' to 10.
        If PointCount <> _intSetting12 Then

            SurfaceChart.PeAnnotation.Show = True
            SurfaceChart.PeFont.GraphAnnotationTextSize = 90


            SurfaceChart.PeAnnotation.InFront = True
            SurfaceChart.PeUserInterface.Menu.AnnotationControl = True
            For _rowIndex = 0 To _intSetting12 - PointCount - 1
                SurfaceChart.PeAnnotation.Graph.X(_rowIndex) = xValues(PointCount + 1 + _rowIndex)
                SurfaceChart.PeAnnotation.Graph.Y(_rowIndex) = yValues(PointCount + 1 + _rowIndex)
                SurfaceChart.PeAnnotation.Graph.Type(_rowIndex) = 37
                SurfaceChart.PeAnnotation.Graph.Color(_rowIndex) = System.Drawing.Color.FromArgb(255, 0, 0, 255)
                SurfaceChart.PeAnnotation.Graph.Text(_rowIndex) = pointLabels(PointCount + 1 + _rowIndex)
                SurfaceChart.PeAnnotation.Graph.InFront(_rowIndex) = 2

            Next

            SurfaceChart.PePlot.Option.AllowDataLabels = 2

        Else
            ' When IsChecked, every plotted point also gets a bold annotation whose font size
            ' grows with its weight.
            If IsChecked = True Then
                Dim updateText As String
                updateText = GetText(-354044975)
                RunConditionalUpdate(updateText)
                If TableExists(GetText(-354068779)) = True Then
                    CommandText = GetText(-353973447)
                Else
                    CommandText = GetText(-353973615)
                End If
                ExecuteNonQuery(CommandText)

                CommandText = GetText(-353973640)
                Dim weightTable As DataTable = FillDataTable(CommandText)
                ' weights is grown with Preserve if the weight query returns more rows than it can
                ' hold. Weights are then stored one-based from column 1, so weight i pairs with
                ' point i by position.
                If weightTable.Rows.Count > UBound(weights) Then ReDim Preserve weights(weightTable.Rows.Count)
                ' The starting extremes are chosen so that the first weight read replaces both of
                ' them.
                Dim maxWeight As Double = -99999
                Dim minWeight As Double = 99999
                For _rowIndex = 0 To weightTable.Rows.Count - 1
                    weights(_rowIndex + 1) = weightTable.Rows(_rowIndex)(1)
                    Dim weight As Double = weights(_rowIndex + 1)
                    minWeight = Math.Min(minWeight, weight)
                    maxWeight = Math.Max(maxWeight, weight)
                Next

                updateText = GetText(-354044975)
                RunConditionalUpdate(updateText)
                AnnotationIndex = 0

                For _rowIndex = 1 To PointCount
                    SurfaceChart.PeAnnotation.Graph.X(AnnotationIndex) = xValues(_rowIndex)
                    SurfaceChart.PeAnnotation.Graph.Y(AnnotationIndex) = yValues(_rowIndex)
                    SurfaceChart.PeAnnotation.Graph.Type(AnnotationIndex) = 37
                    SurfaceChart.PeAnnotation.Graph.Text(AnnotationIndex) = pointLabels(_rowIndex).ToUpper

                    ' The weight is mapped linearly onto font scales from 0.9 to 3.0. With a
                    ' minimum of 2, a maximum of 10 and a weight of 6, the scale is 0.5*2.1+0.9 =
                    ' 1.95. Equal weights, or no weight rows at all, give 0.9 for every point.
                    Dim fontScale As Double = If(maxWeight > minWeight, (weights(_rowIndex) - minWeight) / (maxWeight - minWeight), 0.0) * 2.1 + 0.9

                    SurfaceChart.PeAnnotation.Graph.InFront(AnnotationIndex) = 2
                    SurfaceChart.PeAnnotation.Graph.FontSize(AnnotationIndex) = fontScale
                    SurfaceChart.PeAnnotation.Graph.Bold(AnnotationIndex) = True
                    SurfaceChart.PeAnnotation.Show = True
                    AnnotationIndex += 1
                Next

                SurfaceChart.PePlot.Option.GraphDataLabels = False
                SurfaceChart.PeUserInterface.Menu.AnnotationControl = True

            Else
                ' Without IsChecked, the plotted points get the same bold annotations at a single
                ' text size of 80 and no per-item font size.
                AnnotationIndex = 0
                For _rowIndex = 1 To PointCount
                    SurfaceChart.PeAnnotation.Graph.X(AnnotationIndex) = xValues(_rowIndex)
                    SurfaceChart.PeAnnotation.Graph.Y(AnnotationIndex) = yValues(_rowIndex)
                    SurfaceChart.PeAnnotation.Graph.Type(AnnotationIndex) = 37
                    SurfaceChart.PeAnnotation.Graph.Text(AnnotationIndex) = pointLabels(_rowIndex).ToUpper
                    SurfaceChart.PeAnnotation.Graph.InFront(AnnotationIndex) = 2
                    SurfaceChart.PeFont.GraphAnnotationTextSize = 80
                    SurfaceChart.PeAnnotation.Graph.Bold(AnnotationIndex) = True
                    SurfaceChart.PeAnnotation.Show = True
                    AnnotationIndex += 1
                Next
                SurfaceChart.PePlot.Option.GraphDataLabels = False
                SurfaceChart.PeUserInterface.Menu.AnnotationControl = True
            End If

        End If

        ' These annotation, hotspot and font settings apply on every path above.
        SurfaceChart.PeAnnotation.Graph.Moveable = True
        SurfaceChart.PeFont.FontSize = FontSize.Medium
        SurfaceChart.PeAnnotation.Graph.BackColor = System.Drawing.Color.FromArgb(200, 255, 255, 255)
        SurfaceChart.PeUserInterface.HotSpot.Data = True
        SurfaceChart.PeUserInterface.HotSpot.GraphAnnotation = True
        SurfaceChart.PeAnnotation.Graph.BackColor = System.Drawing.Color.FromArgb(200, 255, 255, 255)
        SurfaceChart.PeAnnotation.Graph.Moveable = True

        queryText = Trim(ZAxisCombo.Text) & GetText(-354044428) & Trim(LegendCombo.Text)
        SurfaceChart.PeString.MainTitle = YAxisCombo.Text

        ' IsHighlighted replaces the Y-axis title with a fixed text. A Y-axis text equal to the
        ' upper-cased Messages(667) gets a different fixed text.
        If IsHighlighted = True Then
            SurfaceChart.PeString.MainTitle = GetText(-354112766)
            If YAxisCombo.Text = Microsoft.VisualBasic.UCase(Messages(667)) Then
                SurfaceChart.PeString.MainTitle = GetText(-353972737)
            End If
        End If


        If SearchTerms IsNot Nothing Then
            ' Each combo value is converted through CDbl and then CInt to index SearchTerms. Str
            ' adds a leading space for positive numbers, so "3" is shown as " 3" next to
            ' SearchTerms(3).
            SurfaceChart.PeString.SubTitle = GetText(-354039756) + Str(CDbl(ZAxisCombo.Text)) + GetText(-354044420) + String.Format(GetText(-354044539), SearchTerms(CInt(CDbl(ZAxisCombo.Text)))) + GetText(-354044524) + Str(CDbl(LegendCombo.Text)) + GetText(-354044420) + String.Format(GetText(-354044539), SearchTerms(CInt(CDbl(LegendCombo.Text)))) + GetText(-354044511)
        End If

        SurfaceChart.PeFont.SubTitle.Font = GetText(-354030512)
        SurfaceChart.PeFont.SubTitle.Bold = False
        SurfaceChart.PeFont.FontSize = FontSize.Medium
        SurfaceChart.PeFont.MainTitle.Font = GetText(-354030512)
        SurfaceChart.PeFont.MainTitle.Bold = False
        SurfaceChart.PeUserInterface.Cursor.PromptTracking = False

        SurfaceChart.PeUserInterface.Menu.DataShadow = 0
        SurfaceChart.PeUserInterface.Menu.DataPrecision = 0
        SurfaceChart.PeUserInterface.Menu.IncludeDataLabels = 0
        SurfaceChart.PeUserInterface.Menu.MarkDataPoints = 0
        SurfaceChart.PeUserInterface.Menu.ShowLegend = 0

        SurfaceChart.PeUserInterface.Menu.PlotMethod = 0
        SurfaceChart.PeColor.QuickStyle = QuickStyle.MediumInset

        SurfaceChart.PeColor.Desk = System.Drawing.Color.FromArgb(255, 255, 255, 204)   'color beige
        SurfaceChart.PeColor.GraphBackground = System.Drawing.Color.FromArgb(255, 255, 255, 204)  'color beige
        SurfaceChart.PeColor.GraphForeground = System.Drawing.Color.FromArgb(255, 0, 0, 0)  'color black
        SurfaceChart.PeFont.Label.Font = GetText(-354029936)

        SurfaceChart.Visible = True


        ' For IsChecked, the data labels stay off and annotation control stays on. QuickStyle is
        ' assigned twice, and LightShadow is the value left in effect.
        If IsChecked = True Then
            SurfaceChart.PePlot.Option.GraphDataLabels = False
            SurfaceChart.PeUserInterface.Menu.AnnotationControl = True
            SurfaceChart.PeColor.QuickStyle = QuickStyle.DarkLine
            SurfaceChart.PeColor.QuickStyle = QuickStyle.LightShadow

        End If

        ' The first custom menu entry joins three messages with the same separator text.
        menuText = Messages(1445) & GetText(-354044570) & Messages(205) & GetText(-354044570) & Messages(174)
        SurfaceChart.PeUserInterface.Menu.CustomMenuText(0) = menuText

        ' This Y-axis choice adds three more custom menu entries. The fourth entry takes whatever
        ' menuText4 holds after Statistics.BuildSummary returns.
        If YAxisCombo.Text = Messages(672) Then

            Dim menuText2 As String = Messages(1455) & GetText(-354044570) & Messages(953) & GetText(-354044570) & Messages(744)
            SurfaceChart.PeUserInterface.Menu.CustomMenuText(1) = menuText2

            Dim menuText3 As String = GetText(-354044562) & Messages(953) & GetText(-354044570) & Messages(744)
            SurfaceChart.PeUserInterface.Menu.CustomMenuText(2) = menuText3

            Dim menuText4 As String
            Statistics.BuildSummary(menuText4)
            SurfaceChart.PeUserInterface.Menu.CustomMenuText(3) = menuText4
        End If

        ' IsAnimated replaces the beige desk and graph background with white and removes the
        ' border.
        If IsAnimated = True Then
            SurfaceChart.PeColor.Desk = System.Drawing.Color.White
            SurfaceChart.PeColor.GraphBackground = System.Drawing.Color.White
            SurfaceChart.PeConfigure.BorderTypes = Gigasoft.ProEssentials.Enums.TABorder.NoBorder
        End If

        ThreeDChart.Visible = False
        CloseButton.Enabled = True
        RunButton.Enabled = False
        ResultView.Enabled = True

        ' For this Y-axis choice with the matching Labels(62), a five-column table of every row
        ' (plotted and annotated) is built and shown. Clearing Labels(62) afterwards stops the
        ' table from being built again until the label is set once more.
        If YAxisCombo.Text = Messages(672) And Labels(62) = GetText(-354039647) Then

            Dim reportName As String = GetText(-354029576)
            Dim clusterTable As DataTable = New DataTable
            clusterTable.Columns.Add(GetText(-354029687))
            clusterTable.Columns.Add(GetText(-354029677))
            clusterTable.Columns.Add(GetText(-354029659))
            clusterTable.Columns.Add(GetText(-354029656))
            clusterTable.Columns.Add(GetText(-354029636))

            CommandText = GetText(-354044667)
            Dim detailTable As DataTable = FillDataTable(CommandText)

            For _rowIndex = 1 To _intSetting12
                Dim newRow As DataRow
                newRow = clusterTable.NewRow()
                newRow(GetText(-354029687)) = xValues(_rowIndex)
                newRow(GetText(-354029677)) = yValues(_rowIndex)
                ' The detail value comes from column 2 of detailTable at the same position, so
                ' detailTable needs at least _intSetting12 rows.
                newRow(GetText(-354029659)) = detailTable.Rows(_rowIndex - 1)(2)
                newRow(GetText(-354029656)) = pointLabels(_rowIndex)
                newRow(GetText(-354029636)) = 1
                clusterTable.Rows.Add(newRow)
            Next

            LastError = GetText(-354029760) & Microsoft.VisualBasic.UCase(DomainName) & GetText(-354044862)
            ' The summary table is only shown while this form is visible, but Labels(62) is
            ' cleared in either case.
            If Me.Visible = True Then Statistics.ShowSummaryTable(clusterTable, reportName)
            Labels(62) = ""
        End If
    End Sub

End Class
