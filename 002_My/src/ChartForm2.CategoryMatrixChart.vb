' Loads category data into one of two charts and shows it. When CagesCheckBox is checked, a
' FileIndex-by-FileIndex matrix goes into the 3D chart's Y grid. It comes either from the
' _cellCounts totals or from the _cellStates layer of the source whose name matches
' SelectionCombo. Otherwise the bubble chart gets one Z value per category as a fraction of a row
' total, with a labelled annotation on each bubble. Afterwards ColumnCount and _rowCount2 are set
' for the selection, stored matrices are cleared when the selection has changed, label names are
' reloaded, and only the chosen chart is left visible.
Imports Gigasoft.ProEssentials.Enums
Imports Gigasoft.ProEssentials

Partial Friend NotInheritable Class ChartForm2
    Inherits System.Windows.Forms.Form

    Friend WithEvents ChartControl As Pe3do
    Friend WithEvents GraphSheet As Pesgo
    Friend WithEvents GraphControl As Pego
    Friend WithEvents CagesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button

    Private Sub UpdateChartData()

        ' These buttons are disabled on entry and are not re-enabled anywhere in this method.
        Button19.Enabled = False
        Button18.Enabled = False
        TertiaryButton.Enabled = False

        _isDirty2 = True
        _isLoading = True

        Dim totalCount As Integer

        Dim sourceIndex As Short
        Dim i_col As Integer
        Dim hasLabels As Short
        If CagesCheckBox.Checked = True Then
            ChartControl.PePlot.PolyMode = PolyMode.ThreeDBar
            ChartControl.PeAnnotation.Table.Working = 0
            ChartControl.PeAnnotation.Table.Show = False

            ChartControl.PeAnnotation.Table.Working = 1
            ChartControl.PeAnnotation.Table.Show = False

            ' Subsets and Points are both set to FileIndex, so the Y grid is square and matches
            ' the nested loops below; for example, FileIndex 4 gives 16 cells.
            ChartControl.PeData.Subsets = AppUtilities.FileIndex
            ChartControl.PeData.Points = AppUtilities.FileIndex
        End If
        ' The start value is below any plausible count, so the first cell read replaces it; only
        ' the 3D branch updates MaxValue.
        MaxValue = -99999
        'DEFINES CONTENT OF ANNOTATION AND CONTENT OF DATA 
        'DEPENDS ON TYPE OF GRAPH
        If CagesCheckBox.Checked = True Then
            If SelectionCombo.Text = fr_msn Then
                'ALL SOURCES ALL VALUES
                For _rowIndex = 0 To AppUtilities.FileIndex - 1

                    For i_col = 0 To AppUtilities.FileIndex - 1
                        ' The stored matrices are 1-based and the chart grid is 0-based, so chart
                        ' cell (0,2) takes _cellCounts(1,3).
                        ChartControl.PeData.Y(_rowIndex, i_col) = _cellCounts(_rowIndex + 1, i_col + 1)

                        If ChartControl.PeData.Y(_rowIndex, i_col) > MaxValue Then
                            MaxValue = ChartControl.PeData.Y(_rowIndex, i_col)
                        End If
                    Next
                Next

            Else
                'SELECTED SOURCE ALL VALUES
                sourceIndex = 0
                AppUtilities.CommandText = cn_mc & AppUtilities.Labels(11) & fr_ao & AppUtilities.Labels(11) & fr_jw
                Dim _givefeature_KDT_CODE As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' This is a Short; with an empty result it is -1, so the search loop does not run
                ' and sourceIndex stays 0.
                Dim _ROWS_givefeature_KDT_CODE As Short = _givefeature_KDT_CODE.Rows.Count - 1
                sourceIndex = 0
                While sourceIndex <= _ROWS_givefeature_KDT_CODE
                    If Trim(_givefeature_KDT_CODE.Rows(sourceIndex).Item(1)) = Trim(SelectionCombo.Text) Then Exit While
                    sourceIndex = sourceIndex + 1
                End While

                For _rowIndex = 0 To AppUtilities.FileIndex - 1

                    For i_col = 0 To AppUtilities.FileIndex - 1
                        ' sourceIndex + 1 selects the 1-based layer of _cellStates that belongs to
                        ' the matched source.
                        ChartControl.PeData.Y(_rowIndex, i_col) = _cellStates(sourceIndex + 1, _rowIndex + 1, i_col + 1)

                        If ChartControl.PeData.Y(_rowIndex, i_col) > MaxValue Then
                            MaxValue = ChartControl.PeData.Y(_rowIndex, i_col)
                        End If
                    Next
                Next

            End If
        Else
            If SelectionCombo.Text = fr_msn Then
                GraphSheet.PeString.MainTitle = "ALL THE CATEGORIES PRESENT IN MATRIXES"
                AppUtilities.CommandText = fr_ll
                totalCount = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, totalCount)
                _rowCount2 = totalCount
                AppUtilities.CommandText = cn_lv & LTrim(Str(AppUtilities.FileIndex)) & fr_ay & LTrim(Str(AppUtilities.FileIndex)) & fr_mn & LTrim(Str(AppUtilities.FileIndex)) & fr_ax & Trim(Str(AppUtilities.FileIndex)) & fr_mp & Trim(Str(AppUtilities.FileIndex))
                Dim countTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                For _rowIndex = 1 To countTable.Rows.Count
                    ' Each bubble's Z is its count divided by totalCount; for example, 30 of 120
                    ' gives 0.25, and the annotation then shows 25 formatted by fr_mq. Bubbles
                    ' follow the row order of the result, and the raw count is also kept in
                    ' _pointCounts at the 1-based index.
                    GraphSheet.PeData.Z(0, _rowIndex - 1) = countTable.Rows(_rowIndex - 1).Item(1) / totalCount
                    _pointCounts(_rowIndex) = countTable.Rows(_rowIndex - 1).Item(1)
                Next
            Else
                GraphSheet.PeString.MainTitle = "SELECTED VALUE" & UCase(SelectionCombo.Text)
                sourceIndex = 0
                AppUtilities.CommandText = cn_mc & AppUtilities.Labels(11) & fr_ao & AppUtilities.Labels(11) & fr_jw
                Dim _givefeature_KDT_CODE As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Dim _ROWS_givefeature_KDT_CODE As Short = _givefeature_KDT_CODE.Rows.Count - 1
                sourceIndex = 0
                While sourceIndex <= _ROWS_givefeature_KDT_CODE
                    If Trim(_givefeature_KDT_CODE.Rows(sourceIndex).Item(1)) = Trim(SelectionCombo.Text) Then Exit While
                    sourceIndex = sourceIndex + 1
                End While

                AppUtilities.CommandText = fr_i & AppUtilities.Labels(11) & fr_ap & Replace(Trim(SelectionCombo.Text), "'", "''") & fr_jv

                totalCount = 0
                AppUtilities.CountRows(AppUtilities.CommandText, totalCount)
                AppUtilities.CommandText = cn_lv & Trim(Str(AppUtilities.FileIndex)) & fr_ay & Trim(Str(AppUtilities.FileIndex)) & fr_mn & Trim(Str(AppUtilities.FileIndex)) & fr_az & AppUtilities.Labels(11) & fr_ap & Replace(Trim(SelectionCombo.Text), "'", "''") & fr_krv & Trim(Str(AppUtilities.FileIndex))
                Dim countTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                'INITIALIZES matrix Z
                For _rowIndex = 1 To AppUtilities.FileIndex
                    ' Every bubble is zeroed first because the query may return only some
                    ' categories. Each returned row's Item(0) is a 1-based category number that
                    ' selects the bubble.
                    GraphSheet.PeData.Z(0, _rowIndex - 1) = 0
                Next
                For _rowIndex = 1 To countTable.Rows.Count
                    ' For example, a row with Item(0) = 3 and Item(1) = 5 and a totalCount of 20
                    ' sets Z(0,2) to 0.25.
                    GraphSheet.PeData.Z(0, countTable.Rows(_rowIndex - 1).Item(0) - 1) = countTable.Rows(_rowIndex - 1).Item(1) / totalCount
                Next
            End If

            ' Both annotation tables (working 0 and 1) are emptied so that no table is drawn on
            ' the bubble chart.
            GraphSheet.PeAnnotation.Table.Working = 0
            GraphSheet.PeAnnotation.Table.Rows = 0
            GraphSheet.PeAnnotation.Table.Columns = 0
            GraphSheet.PeAnnotation.Table.Working = 1
            GraphSheet.PeAnnotation.Table.Rows = 0
            GraphSheet.PeAnnotation.Table.Columns = 0

            For _rowIndex = 1 To AppUtilities.FileIndex

                ' There is one graph annotation per category, at the same 0-based index as its
                ' bubble. Its text is the label name, the cn_kh separator, the Z value times 100
                ' formatted by fr_mq, and fr_v.
                GraphSheet.PeAnnotation.Graph.Type(_rowIndex - 1) = 37
                GraphSheet.PeAnnotation.Graph.Text(_rowIndex - 1) = _labelNames(_rowIndex) & cn_kh & Format(GraphSheet.PeData.Z(0, _rowIndex - 1) * 100, fr_mq) & fr_v
                GraphSheet.PeAnnotation.Graph.InFront(_rowIndex - 1) = 2
                ' The annotation font size applies to the whole chart, so setting it on each pass
                ' has the same effect as setting it once.
                GraphSheet.PeFont.GraphAnnotationTextSize = 1
                GraphSheet.PeAnnotation.Graph.Bold(_rowIndex - 1) = True
                GraphSheet.PeAnnotation.Graph.Color(_rowIndex - 1) = System.Drawing.Color.FromArgb(&HFF, &H0, &H0, &H0)
            Next

            Dim suplagrooAntn As Short

            ' After the For loop, _rowIndex is FileIndex + 1 whenever the loop ran, so the two
            ' extra annotations land at FileIndex + 2 and FileIndex + 3. With FileIndex 5 they are
            ' at 7 and 8, and 5 and 6 are left untouched.
            suplagrooAntn = _rowIndex + 1
            ' Both extra annotations sit at (-4,-4) with empty text, are coloured blue and have
            ' InFront 0; only their Type differs.
            GraphSheet.PeAnnotation.Graph.X(suplagrooAntn) = -4
            GraphSheet.PeAnnotation.Graph.Y(suplagrooAntn) = -4
            GraphSheet.PeAnnotation.Graph.Type(suplagrooAntn) = 41

            GraphSheet.PeAnnotation.Graph.Color(suplagrooAntn) = System.Drawing.Color.FromArgb(&HFF, &H0, &H0, &HFF)
            GraphSheet.PeAnnotation.Graph.Text(suplagrooAntn) = ""

            GraphSheet.PeAnnotation.Graph.InFront(suplagrooAntn) = 0

            suplagrooAntn = suplagrooAntn + 1

            GraphSheet.PeAnnotation.Graph.X(suplagrooAntn) = -4
            GraphSheet.PeAnnotation.Graph.Y(suplagrooAntn) = -4
            GraphSheet.PeAnnotation.Graph.Type(suplagrooAntn) = 185

            GraphSheet.PeAnnotation.Graph.Color(suplagrooAntn) = System.Drawing.Color.FromArgb(&HFF, &H0, &H0, &HFF)
            GraphSheet.PeAnnotation.Graph.Text(suplagrooAntn) = ""

            GraphSheet.PeAnnotation.Graph.InFront(suplagrooAntn) = 0
            GraphSheet.PeAnnotation.Show = True

            GraphSheet.PeFunction.ReinitializeResetImage()
            GraphSheet.PePlot.Method = SGraphPlottingMethod.Bubble

            GraphSheet.PeAnnotation.Graph.Show = True
        End If
        ' When ColumnCount is 0, the selection is recorded in Labels(5) first, so the reset block
        ' below does not fire on this call.
        If ColumnCount = 0 Then AppUtilities.Labels(5) = SelectionCombo.Text

        If SelectionCombo.Text <> fr_msn Then
            ' For a single source, both values come from per-source arrays at the 1-based position
            ' sourceIndex + 1.
            ColumnCount = _baseIndices(sourceIndex + 1)
            _rowCount2 = _baseOffsets(sourceIndex + 1)
        Else
            ColumnCount = 0

            AppUtilities.CommandText = cn_lp & Trim(Str(AppUtilities.FileIndex)) & fr_mt

            _rowCount2 = 0

            AppUtilities.CountRows(AppUtilities.CommandText, _rowCount2)
        End If

        'RESETS MATRIXES WHEN A NEW DOC IS CHOSEN
        If AppUtilities.Labels(5) <> SelectionCombo.Text Then
            AppUtilities.Labels(5) = SelectionCombo.Text
            ColumnCount = 0
            ' Values is zeroed over FileIndex by FileIndex cells. _pointCounts(_rowIndex) is
            ' cleared once per inner pass, which gives the same result as clearing it once per
            ' row.
            For _rowIndex = 1 To AppUtilities.FileIndex
                For i_col = 1 To AppUtilities.FileIndex
                    Values(_rowIndex, i_col) = 0
                    _pointCounts(_rowIndex) = 0
                Next
            Next
        End If
        hasLabels = 0

        ' Label names are reloaded only when the table named by _filePaths(1) exists; otherwise
        ' _labelNames keeps its earlier contents.
        If AppUtilities.TableExists(_filePaths(1)) Then hasLabels = 1

        If hasLabels = 1 Then
            AppUtilities.CommandText = fr_nu
            Dim _labels2 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            'DESCRIPTION USED IN ANNOTATION EXTRACTED FROM DATA 
            For _rowIndex = 1 To _labels2.Rows.Count

                ' The second column of each row fills the 1-based _labelNames slot that matches
                ' its row position.
                _labelNames(_rowIndex) = _labels2.Rows(_rowIndex - 1).Item(1)
            Next

        End If
        '''''''''''''''''''''''''''''' FINAL DRAWING
        'DRAWS GRAPH  using generic function
        If CagesCheckBox.Checked = True Then

            ApplyChartSettings(ChartControl, RefreshTimer)

            ' The 3D polygons are rebuilt from the new Y data before the image is reset, so the
            ' drawing reflects the values loaded above.
            Api.PEreconstruct3dpolygons(ChartControl.PeSpecial.HObject)
            ChartControl.PeFunction.ResetImage(0, 0)
            ChartControl.PeFunction.ReinitializeResetImage()
            ChartControl.PeColor.QuickStyle = QuickStyle.DarkNoBorder
            ' Exactly one of the three chart controls is left visible, depending on CagesCheckBox.
            GraphSheet.Visible = False
            GraphControl.Visible = False
            ChartControl.Visible = True
        Else
            GraphSheet.PeFunction.ReinitializeResetImage()
            GraphSheet.PePlot.Method = SGraphPlottingMethod.Bubble
            GraphSheet.Visible = True
            GraphControl.Visible = False
            ChartControl.Visible = False

        End If

        ' The refresh timer, which is passed to ApplyChartSettings in the 3D case, is stopped once
        ' drawing is set up.
        RefreshTimer.Enabled = False

    End Sub
End Class
