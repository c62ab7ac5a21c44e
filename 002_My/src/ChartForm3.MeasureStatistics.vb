Imports System.Data.SqlClient
Imports Gigasoft.ProEssentials
Imports Gigasoft.ProEssentials.Enums
Imports Microsoft.VisualBasic.CompilerServices

Partial Friend NotInheritable Class ChartForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing unless AppUtilities.IsTrialMode is True. The first two measure choices only
    ''' redraw the chart and leave before any table work. Every other choice takes one of two long
    ''' paths. Each rebuilds working tables through SQL statements run in a fixed order, runs
    ''' StatisticsReport.RunAnalysis on a copy of an imported table, and shows a modal form. When
    ''' that form closes, the cleanup below it runs.
    ''' </summary>
    Private Sub RunSelectedAction(ByVal sender As Object, ByVal e As EventArgs)
        If AppUtilities.IsTrialMode = False Then
            Exit Sub
        End If
        ' The measure combo text is compared with Messages(595) plus a fixed suffix. A match swaps
        ' the grid for the margin panel after drawing, so no table is touched.
        If MeasureComboBox.Text = AppUtilities.Messages(595) & EnvironmentProbe.GetText(-354060896) Then
            LoadChartData()
            DataGrid.Visible = False
            MarginPanel.Visible = True

            Exit Sub
        End If
        ' The second measure choice draws through LoadChartData3 instead, with the same grid and
        ' panel swap.
        If MeasureComboBox.Text = AppUtilities.Messages(595) & EnvironmentProbe.GetText(-354060868) Then
            LoadChartData3()
            DataGrid.Visible = False
            MarginPanel.Visible = True
            Exit Sub
        End If

        Dim lu As DataTable
        Dim lt As DataTable
        Dim dataTable4 As DataTable
        Dim result As Short
        Dim dataTable5 As DataTable
        Dim importTable As DataTable
        Dim konto As Integer
        Dim fd() As String
        Dim mat(,) As Single
        Dim numero As Integer
        Dim amc As String
        Dim resa(0) As Single   ' deve essere dimensionato, anche se non utilizzato      
        ' The same text is passed to RunAnalysis later as its sixth argument, in both analysis
        ' paths.
        AppUtilities.ApplicationTitle = EnvironmentProbe.GetText(-354135036)
        Dim resets As Boolean = False
        Dim messaggio As Boolean = False
        Dim cerca As String = String.Empty
        ' The header of grid column 0 decides, together with DataGrid.Visible, whether the
        ' confirmation question below is asked at all.
        cerca = DataGrid.Columns(0).HeaderText.ToString
        'AGGIUNTA 29/4/2014
        If DataGrid.Visible And cerca = EnvironmentProbe.GetText(-354112766) Then
            ' The question appears only when FontBox holds ActionCaption and the measure is not
            ' Messages(1309). Answering No leaves the method before any table is touched.
            If FontBox.Text = ActionCaption And MeasureComboBox.Text <> AppUtilities.Messages(1309) Then
                result = MsgBox(EnvironmentProbe.GetText(-354135026) & AppUtilities.Labels(2) & EnvironmentProbe.GetText(-354134025), MsgBoxStyle.YesNo, EnvironmentProbe.GetText(-354033533))
                If result = MsgBoxResult.No Then
                    messaggio = True
                    Exit Sub
                End If
            End If
        End If

        ' This branch needs FontBox on ActionCaption and a measure other than Messages(1309). Any
        ' other combination runs the Else branch, which takes the Messages(1309) path or a second
        ' analysis path.
        If FontBox.Text = ActionCaption And MeasureComboBox.Text <> AppUtilities.Messages(1309) And messaggio = False Then
            ' Labels(2) is put back at the end of this branch, so a completed run leaves the same
            ' value it started with. The early exits below skip that restore.
            Dim savedLabel As String = AppUtilities.Labels(2)
            amc = EnvironmentProbe.GetText(-354068779)
            ' When the table named by amc is missing, a name in Labels(2) is needed. MainForm11
            ' asks for it only while the grid is hidden. If the name is still empty, the method
            ' stops with LastErrorCode 0.
            If AppUtilities.TableExists(amc) = False Then
                If AppUtilities.Labels(2) = String.Empty And DataGrid.Visible = False Then
                    Dim inputForm As New MainForm11
                    inputForm.ShowDialog()
                End If
                If AppUtilities.Labels(2) = String.Empty Then
                    AppUtilities.LastErrorCode = 0
                    Exit Sub
                End If
                ' BuildComparisonGrid runs only on the missing-table path, and only once a name is
                ' present.
                BuildComparisonGrid()
            End If
            Dim result1 As String = Nothing
            ' LoadColumnValues receives the FooterText query, and that same query then fills
            ' importTable.
            AppUtilities.LoadColumnValues(AppUtilities.FooterText, result1)
            importTable = AppUtilities.FillDataTable(AppUtilities.FooterText)
            ' Fewer than four columns shows a message and stops before any table is rebuilt.
            If importTable.Columns.Count < 4 Then
                MsgBox(EnvironmentProbe.GetText(-354134022), MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            ' Column 0 is left as it is. A DBNull in any later column becomes 0, so a row (X,
            ' DBNull, 2.5, DBNull) reaches the analysis as (X, 0, 2.5, 0).
            For _rowIndex = 0 To importTable.Rows.Count - 1
                For _columnIndex = 1 To importTable.Columns.Count - 1
                    If IsDBNull(importTable.Rows(_rowIndex).Item(_columnIndex)) Then
                        importTable.Rows(_rowIndex).Item(_columnIndex) = 0
                    End If
                Next _columnIndex
            Next _rowIndex
            dataTable4 = New DataTable
            ' The copy is taken after the null replacement, so RunAnalysis sees zeros rather than
            ' DBNull.
            dataTable4 = importTable.Copy()
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354134166)
            lu = AppUtilities.FillDataTable(AppUtilities.CommandText)    'INPUT
            ' RowLabels is sized to lu's column count, and only slots 1 upward are filled. Columns
            ' (X, A, B) give RowLabels(1) = "A" and RowLabels(2) = "B", while slot 0 is not set.
            ReDim AppUtilities.RowLabels(lu.Columns.Count - 1)
            For _rowIndex = 1 To lu.Columns.Count - 1
                AppUtilities.RowLabels(_rowIndex) = lu.Columns(_rowIndex).ColumnName
            Next
            amc = EnvironmentProbe.GetText(-354067596)
            ' The name passed here is the same one that dataTable5 is bulk copied into below. It
            ' is passed again after the results form closes.
            AppUtilities.RunConditionalUpdate(amc)

            '   CARICO ALTRE TABELLE 
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354134652)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            AppUtilities.CommandText = EnvironmentProbe.GetText(-354134667)
            dataTable5 = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' The rows just read are bulk copied under the name used at the conditional update
            ' above. The next query then reads its own table into lt.
            AppUtilities.BulkCopyValue(dataTable5, EnvironmentProbe.GetText(-354067596))
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354134726)
            lt = AppUtilities.FillDataTable(AppUtilities.CommandText)
            amc = EnvironmentProbe.GetText(-354067577)
            AppUtilities.RunConditionalUpdate(amc)

            'Cancella TabellaSalvataggio
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354134217)
            ' The statements from here to the insert below run in a fixed order, alternating
            ' conditional updates with executed commands. The same order appears in the second
            ' analysis path.
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            'aggiongi nuovo
            amc = EnvironmentProbe.GetText(-354134392)
            AppUtilities.RunConditionalUpdate(amc)

            AppUtilities.CommandText = EnvironmentProbe.GetText(-354134362)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            amc = EnvironmentProbe.GetText(-354134401)
            AppUtilities.RunConditionalUpdate(amc)

            AppUtilities.CommandText = EnvironmentProbe.GetText(-354134501)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            konto = lt.Rows.Count
            ' TopMargin and IsHighlighted are set just before the analysis. IsHighlighted is
            ' cleared again once the results form closes.
            AppUtilities.TopMargin = 13
            AppUtilities.IsHighlighted = True

            amc = EnvironmentProbe.GetText(-354135036)
            ' mat and fd are still Nothing, numero is 0 and resets is False when passed. The only
            ' data given is the null-free copy.
            StatisticsReport.RunAnalysis(dataTable4, mat, fd, numero, resa, amc, resets) ' resa non utilizzato
            AppUtilities.IsSorted = False
            Dim resultsForm As New MainForm9
            ' The form is shown modally, so the cleanup below waits until the user closes it.
            resultsForm.ShowDialog()
            AppUtilities.IsTrialMode = True
            AppUtilities.IsHighlighted = False
            ' The same four names passed to RunConditionalUpdate before the analysis are passed
            ' again here, in the same order.
            amc = EnvironmentProbe.GetText(-354067596)
            AppUtilities.RunConditionalUpdate(amc)
            amc = EnvironmentProbe.GetText(-354067577)
            AppUtilities.RunConditionalUpdate(amc)
            amc = EnvironmentProbe.GetText(-354134392)
            AppUtilities.RunConditionalUpdate(amc)
            amc = EnvironmentProbe.GetText(-354134401)
            AppUtilities.RunConditionalUpdate(amc)

            AppUtilities.Labels(2) = savedLabel
        Else
            ' This branch covers the Messages(1309) measure and every case where FontBox does not
            ' hold ActionCaption. Both start by reloading the saved table below.
            Cursor.Current = Cursors.WaitCursor
            amc = EnvironmentProbe.GetText(-354067596)
            AppUtilities.RunConditionalUpdate(amc)
            'carico tabella tempSalva 
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354134652)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' tabella salvataggio 
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354134667)

            lu = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' The rows read into lu are bulk copied under the name also passed to
            ' RunConditionalUpdate just above.
            AppUtilities.BulkCopyValue(lu, EnvironmentProbe.GetText(-354067596))
            'TABELLA DATI 
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354134726)
            lt = AppUtilities.FillDataTable(AppUtilities.CommandText)

            Dim konta As Integer = lt.Rows.Count

            amc = EnvironmentProbe.GetText(-354068779)
            AppUtilities.RunConditionalUpdate(amc)
            'tabella importata (matrice di partenza) 
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354134799)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            Dim result1 As String = Nothing
            AppUtilities.LoadColumnValues(AppUtilities.FooterText, result1)
            dataTable5 = AppUtilities.FillDataTable(AppUtilities.FooterText)

            ' The test converts each cell to a string, so both DBNull and an empty string become
            ' 0. A cell holding "0.4" is kept.
            For _rowIndex = 0 To dataTable5.Rows.Count - 1
                For _columnIndex = 1 To dataTable5.Columns.Count - 1
                    If System.Convert.ToString(dataTable5.Rows(_rowIndex).Item(_columnIndex)) = String.Empty Then
                        dataTable5.Rows(_rowIndex).Item(_columnIndex) = 0
                    End If
                Next _columnIndex
            Next _rowIndex
            ''     TABELLA IMPORTATA 
            If MeasureComboBox.Text = AppUtilities.Messages(1309) Then
                If _selectedName <> String.Empty Then
                    AppUtilities.Labels(4) = _selectedName
                End If
                If AppUtilities.Labels(4) <> String.Empty Then
                    ' LastErrorCode is set to 544 before the dialog and read afterwards as its
                    ' answer. 3 closes the main form, 1 opens DendrogramForm and 2 opens
                    ' ChartForm. Any other value does nothing more.
                    AppUtilities.LastErrorCode = 544
                    Dim choice As New ChoiceDialog4
                    choice.ShowDialog()
                    If AppUtilities.LastErrorCode = 3 Then
                        AppUtilities.LastErrorCode = 0
                        My.Forms.MainForm.Close()
                        Exit Sub
                    ElseIf AppUtilities.LastErrorCode = 1 Then
                        AppUtilities.LastErrorCode = 0
                        ' These four settings stay in force only while DendrogramForm is open.
                        ' They are reset to False, empty, 0 and 0 once it closes.
                        AppUtilities.IsSelectionLocked = True
                        AppUtilities.Labels(7) = EnvironmentProbe.GetText(-354026392)
                        AppUtilities.LastErrorCode = 341
                        AppUtilities.LicenseFlags = 4
                        ' Cancella le tabelle 
                        amc = EnvironmentProbe.GetText(-354041672)
                        AppUtilities.RunConditionalUpdate(amc)

                        Dim dendro As New DendrogramForm
                        dendro.ShowDialog()
                        AppUtilities.LicenseFlags = 0
                        AppUtilities.Labels(7) = String.Empty
                        AppUtilities.IsSelectionLocked = False
                        AppUtilities.LastErrorCode = 0
                        amc = EnvironmentProbe.GetText(-354041672)
                        AppUtilities.RunConditionalUpdate(amc)
                        amc = EnvironmentProbe.GetText(-354133517)
                        AppUtilities.RunConditionalUpdate(amc)
                        amc = EnvironmentProbe.GetText(-354070462)
                        AppUtilities.RunConditionalUpdate(amc)
                        ' Labels(19) is cleared and Statistics.ClearResults is called only on the
                        ' dendrogram path.
                        AppUtilities.Labels(19) = String.Empty
                        Statistics.ClearResults()
                    ElseIf AppUtilities.LastErrorCode = 2 Then
                        AppUtilities.LastErrorCode = 0

                        ' Labels(12) is set before ChartForm opens. The steps on this path match
                        ' the branch for an empty Labels(4).
                        AppUtilities.Labels(12) = EnvironmentProbe.GetText(-354134924)
                        Dim koe As New ChartForm
                        koe.ShowDialog()
                        AppUtilities.ConnectFailureCode = 0

                        amc = EnvironmentProbe.GetText(-354068779)
                        AppUtilities.RunConditionalUpdate(amc)
                        amc = EnvironmentProbe.GetText(-354041315)
                        AppUtilities.RunConditionalUpdate(amc)
                        AppUtilities.IsTrialMode = True
                    End If
                Else
                    AppUtilities.Labels(12) = EnvironmentProbe.GetText(-354134924)
                    Dim koe As New ChartForm
                    koe.ShowDialog()
                    ' ConnectFailureCode is reset after ChartForm closes, before the two updates
                    ' run.
                    AppUtilities.ConnectFailureCode = 0

                    amc = EnvironmentProbe.GetText(-354068779)
                    AppUtilities.RunConditionalUpdate(amc)
                    amc = EnvironmentProbe.GetText(-354041315)
                    AppUtilities.RunConditionalUpdate(amc)
                    AppUtilities.IsTrialMode = True
                End If
            Else

                ' This path rebuilds the working tables in the same order as the first analysis
                ' branch, but it reuses dataTable5 rather than querying for input labels.
                amc = EnvironmentProbe.GetText(-354067577)
                AppUtilities.RunConditionalUpdate(amc)

                AppUtilities.CommandText = EnvironmentProbe.GetText(-354134217)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                amc = EnvironmentProbe.GetText(-354134392)
                AppUtilities.RunConditionalUpdate(amc)
                'tabella salvataggio append 
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354134362)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                amc = EnvironmentProbe.GetText(-354134401)
                AppUtilities.RunConditionalUpdate(amc)

                'inserisci 
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354134501)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                amc = EnvironmentProbe.GetText(-354068779)
                AppUtilities.RunConditionalUpdate(amc)


                ' RowLabels comes from dataTable5's own columns here, and slot 0 again stays
                ' unset.
                ReDim AppUtilities.RowLabels(dataTable5.Columns.Count - 1)
                For _rowIndex = 1 To dataTable5.Columns.Count - 1
                    AppUtilities.RowLabels(_rowIndex) = dataTable5.Columns(_rowIndex).ColumnName
                Next
                AppUtilities.TopMargin = 13

                Dim dataT As New DataTable
                dataT = dataTable5.Copy

                ' TimestampBuffer(16) is 1 only while RunAnalysis runs in this path. It is reset
                ' to 0 right after the call.
                AppUtilities.TimestampBuffer(16) = 1%

                amc = EnvironmentProbe.GetText(-354135036)
                ' dataT is a copy of dataTable5 taken after empty cells became 0.
                StatisticsReport.RunAnalysis(dataT, mat, fd, numero, resa, amc, resets)

                AppUtilities.TimestampBuffer(16) = 0
                AppUtilities.IsSorted = False
                Dim resultsForm As New MainForm9
                resultsForm.ShowDialog()

                amc = EnvironmentProbe.GetText(-354067596)
                AppUtilities.RunConditionalUpdate(amc)
                amc = EnvironmentProbe.GetText(-354067577)
                AppUtilities.RunConditionalUpdate(amc)


                amc = EnvironmentProbe.GetText(-354134392)
                AppUtilities.RunConditionalUpdate(amc)
                amc = EnvironmentProbe.GetText(-354134401)
                AppUtilities.RunConditionalUpdate(amc)
                AppUtilities.IsTrialMode = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Makes sure a column exists, adding it through four statements when missing. It then counts
    ''' and reads the rows of a query built around _selectedName and charts up to 20 of them as
    ''' three series. The middle series is all zeros, and the outer two together make up column 3.
    ''' </summary>
    Private Sub LoadChartData3()
        Cursor.Current = Cursors.WaitCursor
        Dim amc As String = EnvironmentProbe.GetText(-354069756)
        ' The four statements run only when the column check fails, so a second call skips them.
        If AppUtilities.ColumnExists(amc, EnvironmentProbe.GetText(-354133622)) = False Then
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354133608)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354133685)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354133759)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354133852)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If
        ' The query wraps _selectedName, and CountRows leaves the row count in FileSizeBytes.
        AppUtilities.CommandText = EnvironmentProbe.GetText(-354133910) & _selectedName & EnvironmentProbe.GetText(-354133008)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        Dim ed As Integer = 20

        ' The count is capped at 20 points: 7 rows give 7 and 45 give 20. A count below 1 shows
        ' Messages(344) and leaves before the chart is touched.
        If AppUtilities.FileSizeBytes <= 20 Then
            ed = AppUtilities.FileSizeBytes
        End If
        If ed < 1 Then
            MsgBox(AppUtilities.Messages(344), MsgBoxStyle.Exclamation, EnvironmentProbe.GetText(-354033533))
            Cursor.Current = Cursors.Default
            Exit Sub
        End If
        SecondaryChart.Visible = False
        SecondaryChart.PeFunction.Reinitialize()
        SecondaryChart.PeFunction.ReinitializeResetImage()
        SecondaryChart.PeFunction.Reset()
        Cursor.Current = Cursors.WaitCursor


        Const ame As Integer = 50
        Dim dg() As Single
        Dim df() As Single
        Dim ai() As Single

        ' The arrays have slots 0 to 50, and only slots 1 to ed are used. Slot n is written to
        ' chart point n - 1.
        ReDim dg(ame)
        ReDim df(ame)
        ReDim ai(ame)

        For _rowIndex = 1 To ame
            dg(_rowIndex) = 0
            df(_rowIndex) = 0
            ai(_rowIndex) = 0
            ' This loop clears _pointLabels up to index 50, so that array must reach at least that
            ' size.
            _pointLabels(_rowIndex) = String.Empty
        Next

        ' The same query text is filled again into kfa, and the loop below reads ed of its rows.
        Dim dc As New SqlDataAdapter(AppUtilities.CommandText, AppUtilities.Connection)
        Dim kfa As New DataTable
        dc.Fill(kfa)
        ' Labels(10) takes row 0, column 0, passed through a Microsoft.VisualBasic.Strings
        ' function called by name at run time. Each point label below goes through the same
        ' function.
        AppUtilities.Labels(10) = CStr(NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetText(-354037125), New Object() {kfa.Rows(0)(0)}, Nothing, Nothing, Nothing))
        For _rowIndex = 0 To ed - 1
            _pointLabels(_rowIndex + 1) = CStr(NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetText(-354037125), New Object() {kfa.Rows(_rowIndex)(1)}, Nothing, Nothing, Nothing))
            ' When column 2 is 0, series 0 gets 1 and series 2 gets column 3 minus 1. Otherwise
            ' they get column 2 and column 3 minus column 2. For example, (0, 5) gives 1 and 4,
            ' and (3, 5) gives 3 and 2, so the two values always add up to column 3.
            If kfa.Rows(_rowIndex)(2) = 0 Then
                dg(_rowIndex + 1) = 1.0F
                df(_rowIndex + 1) = kfa.Rows(_rowIndex)(3) - 1
            Else
                dg(_rowIndex + 1) = kfa.Rows(_rowIndex)(2)
                df(_rowIndex + 1) = kfa.Rows(_rowIndex)(3) - kfa.Rows(_rowIndex)(2)
            End If
            ai(_rowIndex + 1) = 0
        Next

        ' The chart is reset a second time, after the rows are read and before the subset and
        ' point counts are set.
        SecondaryChart.Visible = False
        SecondaryChart.PeFunction.Reinitialize()
        SecondaryChart.PeFunction.ReinitializeResetImage()
        SecondaryChart.PeFunction.Reset()

        SecondaryChart.PeData.Subsets = 3
        SecondaryChart.PeData.Points = ed

        SecondaryChart.PeString.SubsetLabels(0) = EnvironmentProbe.GetText(-354133078)
        SecondaryChart.PeString.SubsetLabels(1) = EnvironmentProbe.GetText(-354133168)
        SecondaryChart.PeString.SubsetLabels(2) = EnvironmentProbe.GetText(-354133157)

        ' Set the data in the data array
        SecondaryChart.Visible = False

        ' Series 1 receives only the zeros in ai.
        For _rowIndex = 1 To ed
            SecondaryChart.PeString.PointLabels(_rowIndex - 1) = _pointLabels(_rowIndex)
            SecondaryChart.PeData.Y(0, _rowIndex - 1) = dg(_rowIndex)
            SecondaryChart.PeData.Y(1, _rowIndex - 1) = ai(_rowIndex)
            SecondaryChart.PeData.Y(2, _rowIndex - 1) = df(_rowIndex)
        Next
        AppUtilities.ApplyStyleSetting(SecondaryChart)
        ChartHelpers.ApplyChartDefaults(SecondaryChart)
        SecondaryChart.PeFunction.Reinitialize()
        SecondaryChart.PeFunction.ReinitializeResetImage()

        SecondaryChart.PePlot.Method = CType(18, GraphPlottingMethod)
        SecondaryChart.PeLegend.Style = LegendStyle.OneLine
        SecondaryChart.PeLegend.Location = LegendLocation.Top
        SecondaryChart.PeConfigure.ImageAdjustBottom = 50
        SecondaryChart.PeString.XAxisLabel = EnvironmentProbe.GetText(-354032587)
        SecondaryChart.PeString.YAxisLabel = EnvironmentProbe.GetText(-354032587)
        SecondaryChart.PeColor.QuickStyle = QuickStyle.MediumInset
        SecondaryChart.PeColor.Desk = Color.FromArgb(255, 255, 248, 220)
        SecondaryChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 248, 220)
        SecondaryChart.PeColor.GraphForeground = Color.FromArgb(255, 76, 61, 139)

        ' The menu text starts with Messages(429), a fixed text and lowercase Messages(601). Each
        ' point label is then appended after a separator text, in point order.
        _chartMenuText = AppUtilities.Messages(429) & EnvironmentProbe.GetText(-354032587) & LCase$(AppUtilities.Messages(601))
        For _rowIndex = 1 To ed
            _chartMenuText = _chartMenuText & EnvironmentProbe.GetText(-354044570) & _pointLabels(_rowIndex)
        Next _rowIndex

        SecondaryChart.PeUserInterface.Menu.CustomMenuText(0) = _chartMenuText
        SecondaryChart.PeGrid.LineControl = GridLineControl.YAxis
        SecondaryChart.PeGrid.InFront = False

        SecondaryChart.PeFunction.ReinitializeResetImage()

        Dim graphTop As Short
        Dim graphLeft As Short
        Dim graphRight As Short
        Dim graphBottom As Short
        ' The image is rebuilt above before this rectangle is read, so its edges match the layout
        ' just configured.
        With SecondaryChart.PeFunction.GetRectGraph()
            graphTop = CShort(.Top)
            graphLeft = CShort(.Left)
            graphRight = CShort(.Right)
            graphBottom = CShort(.Bottom)
        End With
        ' A graph rectangle with right 900 and top 40 places the annotation table at (750, 65).
        SecondaryChart.PeAnnotation.Table.X = graphRight - 150
        SecondaryChart.PeAnnotation.Table.Y = graphTop + 25

        SecondaryChart.PeUserInterface.HotSpot.Point = True
        ' Subsets 0 and 1 share the same translucent red, and subset 2 is grey.
        SecondaryChart.PeColor.SubsetColors(0) = Color.FromArgb(180, 255, 0, 0)
        SecondaryChart.PeColor.SubsetColors(1) = Color.FromArgb(180, 255, 0, 0)

        SecondaryChart.PeColor.SubsetColors(2) = Color.FromArgb(180, 192, 192, 192)
        SecondaryChart.PeString.MainTitle = EnvironmentProbe.GetText(-354133128) + _selectedName + EnvironmentProbe.GetText(-354133234) + Str(ed) + EnvironmentProbe.GetText(-354133219)

        SecondaryChart.PeFont.SizeTitleCntl = 0.8
        SecondaryChart.PeFont.MainTitle.Font = EnvironmentProbe.GetText(-354030512)
        SecondaryChart.PeFont.MainTitle.Bold = True

        SecondaryChart.PePlot.Option.GradientBars = 8
        SecondaryChart.PePlot.DataShadows = Enums.DataShadows.ThreeDimensional
        ' The Y maximum is fixed at 0.999 only when LastErrorCode is 1 at call time. Otherwise the
        ' chart keeps its own Y scaling.
        If AppUtilities.LastErrorCode = 1 Then
            SecondaryChart.PeGrid.Configure.ManualScaleControlY = ManualScaleControl.Max
            SecondaryChart.PeGrid.Configure.ManualMaxY = 0.999
        End If
        SecondaryChart.PeFont.MainTitle.Font = EnvironmentProbe.GetText(-354030512)
        ' The four menu items are hidden while PlotCustomization is on, and it is switched off
        ' again afterwards.
        SecondaryChart.PeUserInterface.Dialog.PlotCustomization = True
        SecondaryChart.PeUserInterface.Menu.DataPrecision = MenuControl.Hide
        SecondaryChart.PeUserInterface.Menu.MarkDataPoints = MenuControl.Hide
        SecondaryChart.PeUserInterface.Menu.ShowLegend = MenuControl.Hide
        SecondaryChart.PeUserInterface.Menu.GraphPlusTable = MenuControl.Hide
        SecondaryChart.PeUserInterface.Dialog.PlotCustomization = False

        ' A final reinitialize applies the title, font, shadow and menu settings before the
        ' refresh.
        SecondaryChart.PeFunction.Reinitialize()


        SecondaryChart.Refresh()
        SecondaryChart.Visible = True

        ' Export is enabled only once a chart has been drawn. The primary chart is hidden so that
        ' only this one shows.
        ExportButton.Enabled = True
        Cursor.Current = Cursors.Default
        SecondaryChart.Visible = True
        PrimaryChart.Visible = False

    End Sub
End Class
