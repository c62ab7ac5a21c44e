' Handles the context and header menus of the two grids, and fills DataGrid from the CO_OCCUR_n
' tables through AppUtilities.FillDataTable and CountRows. Values pass to and from the modal
' SimilarityForm and SelectionDialog through shared AppUtilities slots (Labels entries,
' LastErrorCode, ConnectFailureCode): the slots are set before ShowDialog, the result codes are
' read after it closes, and the slots are then cleared. Each grid refill first unbinds the grid,
' then clears its rows, then binds a new DataTable. ShowProgressReport and PopulateGrid both end
' by hiding PrimaryChart and showing MarginPanel.
Partial Friend NotInheritable Class ChartForm3
    Inherits Form

    ''' <summary>
    ''' At level 3 only the primary chart's popup menu is opened; at other levels it is opened for
    ''' each chart that is visible.
    ''' </summary>
    Private Sub OnContextOpening(sender As Object, e As EventArgs)
        If AppUtilities.LevelIndex = 3 Then
            If PrimaryChart.Visible = True Then
                PrimaryChart.PeFunction.Dialog.PopupMenu(1, 1)
            End If
        Else
            If PrimaryChart.Visible = True Then
                PrimaryChart.PeFunction.Dialog.PopupMenu(1, 1)
            End If
            If SecondaryChart.Visible = True Then
                SecondaryChart.PeFunction.Dialog.PopupMenu(1, 1)
            End If
        End If
    End Sub

    Private Sub OnMenuItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles HeaderMenu.ItemClicked
        Dim nRow As Short = ResultsGrid.CurrentCell.RowIndex
        Dim izsString As String = e.ClickedItem.ToString
        Dim sString As String = ResultsGrid.CurrentRow.Cells(0).Value
        HeaderMenu.Hide()

        ' The clicked item's text is matched against Messages entries, so the menu captions must
        ' equal those message strings exactly or no case runs.
        Select Case izsString

            Case AppUtilities.Messages(1742)
                ' When the first header item reads Messages(1718) followed by "of ", only the
                ' Messages(1739) box is shown and nothing else runs.
                If HeaderMenu.Items(0).Text = AppUtilities.Messages(1718) + "of " Then
                    MsgBox(AppUtilities.Messages(1739))
                ElseIf AppUtilities.Labels(2) = "RUN" Then
                    MsgBox("Text in it")
                Else
                    ' Labels(12) carries the word from the first cell of the current row into the
                    ' dialogs that follow.
                    AppUtilities.Labels(12) = ResultsGrid.CurrentRow.Cells(0).Value.ToString
                    If AppUtilities.LevelIndex = 4 And Not AppUtilities.BlueValue = 1 Then
                        AppUtilities.Labels(8) = "ADD_FROM_VOCABULARY"
                        AppUtilities.Labels(10) = AppUtilities.Labels(12)
                        ' An empty word returns here, skipping the clearing block below, so
                        ' Labels(8) and Labels(12) stay set.
                        If AppUtilities.Labels(10) = String.Empty Then Return
                        Dim dialogAdd As New SimilarityForm
                        dialogAdd.ShowDialog()
                        ' Code 622 left by the dialog triggers a reload of ResultsGrid from the
                        ' command text produced by EnvironmentProbe.dgh.
                        If AppUtilities.LastErrorCode = 622 Then
                            AppUtilities.CommandText = EnvironmentProbe.dgh(-354086550)
                            Dim mytable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            ' DataSource must be set to Nothing before Rows.Clear, because
                            ' clearing the rows of a bound DataGridView throws
                            ' InvalidOperationException.
                            ResultsGrid.DataSource = Nothing
                            ResultsGrid.Rows.Clear()   ' 20170208_AGG
                            ResultsGrid.DataSource = mytable
                            ' Column widths are fractions of the grid width: for a grid 800 wide
                            ' this gives 600 and 160.
                            ResultsGrid.Columns(0).Width = CInt(ResultsGrid.Width * 75 / 100)
                            ResultsGrid.Columns(1).Width = CInt(ResultsGrid.Width * 20 / 100)
                            ResultsGrid.Columns(0).ReadOnly = True
                            ResultsGrid.Columns(1).ReadOnly = True
                            ResultsGrid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                            ResultsGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                            ResultsGrid.Cursor = Cursors.Hand
                            ' ConnectFailureCode 98 redraws the second chart for the chosen word;
                            ' any other value runs the FormatBox action handler instead.
                            If AppUtilities.ConnectFailureCode = 98 Then
                                AppUtilities.Labels(6) = AppUtilities.Labels(12)
                                BuildChart2()
                            Else
                                HandleActionClick(FormatBox, New EventArgs)
                            End If
                        End If
                        ' Only Labels(6) keeps the word after the dialog; the other slots used by
                        ' this path are emptied.
                        AppUtilities.Labels(10) = String.Empty
                        AppUtilities.Labels(6) = AppUtilities.Labels(12)
                        AppUtilities.Labels(12) = String.Empty
                        AppUtilities.Labels(11) = String.Empty
                        AppUtilities.Labels(8) = String.Empty
                    Else
                        ' The Labels(1) mode chooses which selected-word variant Labels(11) passes
                        ' to the dialog.
                        If AppUtilities.Labels(1) = "COORDINATES_FREE_CONTEXT_MATCH" Or AppUtilities.Labels(1) = "COORDINATES_FREE_CONTEXT_COMPARE" Then '20141230
                            AppUtilities.Labels(11) = "SELECTED_WORD_TABLE"
                        Else
                            AppUtilities.Labels(11) = "SELECTED_WORD_CONN"
                        End If
                        Dim dialogSelectedWord As New SimilarityForm
                        dialogSelectedWord.ShowDialog()
                        AppUtilities.Labels(12) = String.Empty
                        AppUtilities.Labels(11) = String.Empty
                    End If
                End If

            Case AppUtilities.Messages(1737)   'Show original co-occurrences in src form*
                AppUtilities.ExportGridToExcel(ResultsGrid, "SHOW_SCR_FORM_LEM+CON_ORIGINAL")

            Case AppUtilities.Messages(1736)   'Show lemmatized co-occurrences in src form*
                AppUtilities.ExportGridToDelimited(ResultsGrid, "SHOW_SCR_FORM_LEM+CON")

        End Select
    End Sub

    ''' <summary>
    ''' Runs the same two exports as the header menu, but on DataGrid instead of ResultsGrid.
    ''' </summary>
    Private Sub OnToolStripItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles GridMenu.ItemClicked
        Dim izsString As String = e.ClickedItem.ToString
        HeaderMenu.Hide()
        Dim sourceText As String

        Select Case izsString

            Case AppUtilities.Messages(1737)   'Show original co-occurrences in src form*
                AppUtilities.ExportGridToExcel(DataGrid, "SHOW_SCR_FORM_LEM+CON_ORIGINAL")

            Case AppUtilities.Messages(1736)   'Show lemmatized co-occurrences in src form*
                AppUtilities.ExportGridToDelimited(DataGrid, "SHOW_SCR_FORM_LEM+CON")

            Case "Show source form (not yet working)"
                AppUtilities.LastError = "Source form of context of : " + UCase(AppUtilities.DomainName) + " . Not yet working"

                ' TryCast gives Nothing when DataGrid is not bound to a DataTable, and Nothing is
                ' then passed on to ShowSourceForm.
                If Me.Visible = True Then
                    Dim dgd As DataGridView = DataGrid
                    Dim dtg As New DataTable
                    dtg = TryCast(dgd.DataSource, DataTable) 'Assign your datasource to DataTable
                    Statistics.ShowSourceForm(dtg, sourceText)

                End If
        End Select
    End Sub

    ''' <summary>
    ''' LastErrorCode is set to 561 before the dialog opens. After it closes, a code of 3 returns
    ''' without any change, and any other code builds the grid from the number left in
    ''' ConnectFailureCode.
    ''' </summary>
    Private Sub ShowProgressReport()
        Dim ccor As New SelectionDialog
        ccor.Text = "Corpora"
        ccor.HeadingLabel.Visible = False
        ccor.SubheadingLabel.Text = AppUtilities.Messages(932)
        ccor.SubheadingLabel.Visible = True
        ccor.DetailLabel.Visible = False
        ccor.DismissButton.Visible = False
        ccor.ApplyButton.Text = UCase(AppUtilities.Messages(443))
        ccor.ExtraButton.Text = AppUtilities.Messages(1255)
        ccor.DismissButton.Visible = False
        ccor.ApplyButton.Visible = True
        ccor.ExtraButton.Visible = True
        ccor.HelpIcon.Visible = True
        ccor.MarkerBox.Visible = False
        ccor.ValueBox.Visible = True
        ccor.HelpIcon.Visible = False
        AppUtilities.LastErrorCode = 561
        ccor.ShowDialog()

        If AppUtilities.LastErrorCode = 3 Then
            ccor.Close()
            Return
        Else
            ccor.Close()
            AppUtilities.LastErrorCode = 0
            Cursor.Current = Cursors.WaitCursor
            ' Example: ConnectFailureCode 5 gives nCora 4, so the query reads CO_OCCUR_4 and
            ' CO_OCCUR_5_ABS from CO_OCCUR_4 and CO_OCCUR_5. Str puts a leading space before
            ' positive numbers, which is why every piece is trimmed.
            Dim nCora As Integer = AppUtilities.ConnectFailureCode - 1
            AppUtilities.ConnectFailureCode = 0
            Dim sCora As String = Str(nCora)
            Dim sCorb As String = Str(nCora + 1)
            AppUtilities.CommandText = "SELECT CO_OCCUR_" + Trim(sCora) + ",CO_OCCUR_" + Trim(sCorb) + "_ABS FROM CO_OCCUR_" + Trim(sCora) + ",CO_OCCUR_" + Trim(sCorb)
            Dim mytable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            Dim nRows As Integer
            '20170516
            AppUtilities.CountRows(AppUtilities.CommandText, nRows)
            ' nCora is raised for one step only, to name the first column (CO_5 in the example),
            ' and is lowered again before the per-row queries.
            nCora = nCora + 1
            sCora = Str(nCora)
            sCorb = Str(nCora + 1)

            Dim sc0 As String = "CO_" + Trim(sCora)
            Dim sc1 As String = "FORM_"
            Dim mycTable As New DataTable
            mycTable.Columns.Add(sc0)
            mycTable.Columns.Add(sc1)
            mycTable.Columns.Add("Length", System.Type.GetType("System.Int32")) ' 20100814
            mycTable.Columns.Add("Words list")
            nCora = nCora - 1
            sCora = Str(nCora)
            For _columnIndex2 = 0 To nRows - 1
                Dim myRows As DataRow = mycTable.NewRow()
                Dim s2 As String
                ' Indexes under 9 are padded to two digits: index 0 gives "CO_001", index 8 gives
                ' "CO_009", index 9 gives "CO_010".
                If _columnIndex2 < 9 Then
                    s2 = "0" + Format(Trim(Str(_columnIndex2 + 1)), "")
                Else
                    s2 = Format(Trim(Str(_columnIndex2 + 1)), "")
                End If
                myRows(sc0) = "CO_0" + s2

                ' The second column of the joined result, plus one, is padded the same way for the
                ' FORM_ column.
                If mytable.Rows(_columnIndex2)(1) < 9 Then
                    s2 = "0" + Format(Trim(mytable.Rows(_columnIndex2)(1) + 1), "") '20100718
                Else
                    s2 = Format(Trim(Str(mytable.Rows(_columnIndex2)(1) + 1)), "")
                End If
                myRows(sc1) = "CO_0" + s2

                ' Each output row queries the rows whose ID equals the loop index. Length holds
                ' the match count, and Words list gathers "WORD (n) " pieces in query order.
                AppUtilities.CommandText = "SELECT CO_OCCUR_" + Trim(sCora) + " FROM CO_OCCUR_" + Trim(sCora) + " WHERE ID=" + CStr(_columnIndex2) + " ORDER BY 1 DESC"
                Dim mt As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Dim s As String = Str(_columnIndex2)
                myRows("Length") = mt.Rows.Count ' 20100814
                For _rowIndex = 0 To mt.Rows.Count - 1
                    myRows("Words list") += UCase(mt.Rows(_rowIndex)(1)) & " (" & Trim(Str(mt.Rows(_rowIndex)(2))) & ") "
                Next
                mycTable.Rows.Add(myRows)
            Next

            ' Unbinds, clears and rebinds in the same order as the ResultsGrid refill.
            DataGrid.DataSource = Nothing
            DataGrid.Rows.Clear()
            DataGrid.DataSource = mycTable

            DataGrid.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' The word-list column is given a fixed width of 3000 so long concatenated lists fit
            ' without wrapping.
            DataGrid.Columns(3).Width = 3000

            DataGrid.Refresh()
            PrimaryChart.Visible = False   '20160721
            MarginPanel.Visible = True
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' The first query is made only to learn how many columns CO_OCCUR_3 has. Example: 6 columns
    ''' gives i1 = 3 and the list "CO_00,CO_01,CO_02,CO_03".
    ''' </summary>
    Private Sub PopulateGrid(ByRef sWord As String)
        AppUtilities.IsVisible = False
        AppUtilities.CommandText = "SELECT * FROM CO_OCCUR_3"
        Dim mytable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim i1 As Short = mytable.Columns.Count - 3
        Dim s As String = String.Empty
        For _rowIndex = 0 To i1
            s = s + "CO_0" + Trim(Str(_rowIndex)) + ","
        Next
        ' Drops the trailing comma left by the loop.
        s = Strings.Left(s, Len(s) - 1)
        AppUtilities.CommandText = "SELECT " + s + ",OCCUR_3 FROM CO_OCCUR_3 ORDER BY OCCUR_3 DESC"
        Dim mytable1 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        AppUtilities.CommandText = "SELECT SUM(OCCUR_3) FROM CO_OCCUR_3"
        Dim sum As Double = 0
        ' The total of OCCUR_3 is the denominator of every percentage below.
        AppUtilities.ReadFirstDoubleFromQuery(AppUtilities.CommandText, sum)
        mytable1.Columns.Add("%")
        For _rowIndex = 0 To mytable1.Rows.Count - 1
            mytable1.Rows(_rowIndex)("Words list") = UCase(mytable1.Rows(_rowIndex)("Words list"))
            ' Example: OCCUR_3 of 12 with a sum of 48 is stored as the text "25.0%".
            mytable1.Rows(_rowIndex)("%") = Format(mytable1.Rows(_rowIndex)("OCCUR_3") / sum, "0.0%")   '20150708 in percentuale
            ' All columns but the last three are raised by one, so the stored 0-based indexes
            ' display as 1-based.
            For _columnIndex = 0 To mytable1.Columns.Count - 4
                mytable1.Rows(_rowIndex)(_columnIndex) = mytable1.Rows(_rowIndex)(_columnIndex) + 1
            Next
        Next
        DataGrid.DataSource = Nothing
        DataGrid.Rows.Clear()
        DataGrid.DataSource = mytable1
        ' nCo is counted only at level 4; at other levels the header below shows it as 0. Str adds
        ' a leading space, as in " 12 words".
        Dim nCo As Integer = 0
        If AppUtilities.LevelIndex = 4 Then
            AppUtilities.CommandText = "SELECT CO_OCCUR_2 FROM CO_OCCUR_2"
            AppUtilities.CountRows(AppUtilities.CommandText, nCo)
        End If
        If AppUtilities.LevelIndex = 3 Then
            DataGrid.Columns(0).HeaderText = "Words"
        Else
            DataGrid.Columns(0).HeaderText = "CO_001"
            DataGrid.Columns(1).HeaderText = Str(nCo) + " words"
        End If
        ' These header indexes come from the column count of the first query, not from mytable1.
        DataGrid.Columns(mytable.Columns.Count - 1).HeaderText = "Words list"
        DataGrid.Columns(mytable.Columns.Count - 2).Width = 250
        DataGrid.Columns(mytable.Columns.Count - 1).Width = 250
        Dim iCMinusOne As Int16

        Dim sTemp, sTtemp As String
        ' Renumbers the CO_0 headers from column 1 on: "CO_05" gives "05", then "5", then 6, so
        ' the header becomes "CO_6". The same pass records the index of the Words list column for
        ' the word search below.
        For _rowIndex = 0 To DataGrid.Columns.Count - 1
            sTemp = Strings.Left(DataGrid.Columns(_rowIndex).HeaderText, 4)
            sTtemp = Strings.Right(DataGrid.Columns(_rowIndex).HeaderText, 2)
            If Strings.Left(sTtemp, 1) = "0" Then
                sTtemp = Strings.Right(sTtemp, Len(sTtemp) - 1)
            End If
            Dim iTemp As Integer = Val(sTtemp)
            iTemp = iTemp + 1

            ' Column 0 keeps the header set above.
            If sTemp = "CO_0" And _rowIndex > 0 Then DataGrid.Columns(_rowIndex).HeaderText = "CO_" + Trim(Str(iTemp))

            If DataGrid.Columns(_rowIndex).HeaderText = "Words list" Then
                iCMinusOne = _rowIndex
            End If

            DataGrid.Columns(_rowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next

        DataGrid.Columns(mytable.Columns.Count - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ' The first row is highlighted, then each row whose value in column Count-3 differs from
        ' the row above. Since rows are sorted by OCCUR_3 descending, this marks where each run of
        ' equal values starts.
        DataGrid.Rows(0).Cells(mytable.Columns.Count - 2).Style.BackColor = Color.LightGreen
        For _rowIndex = 1 To DataGrid.Rows.Count - 1
            If DataGrid.Rows(_rowIndex).Cells(mytable.Columns.Count - 3).Value <> DataGrid.Rows(_rowIndex - 1).Cells(mytable.Columns.Count - 3).Value Then
                DataGrid.Rows(_rowIndex).Cells(mytable.Columns.Count - 2).Style.BackColor = Color.LightGreen
            End If
        Next

        DataGrid.Columns(0).DefaultCellStyle.BackColor = Color.Yellow
        DataGrid.Columns(mytable.Columns.Count - 3).DefaultCellStyle.BackColor = Color.LightGreen
        ' Finds the first row whose word list equals sWord, ignoring case. It selects that row and
        ' draws its chart, then stops.
        If sWord <> String.Empty Then
            For i As Integer = 0 To DataGrid.Rows.Count - 1
                If UCase(DataGrid.Rows(i).Cells(iCMinusOne).Value) = UCase(sWord) Then
                    Dim p As Long = i
                    DataGrid.CurrentCell = DataGrid.Rows(p).Cells(1)
                    BuildChart(sWord)
                    ButtonCaptions(8) = String.Empty ' 20130325 ... PER EVITARE RIEPILOGO INTERNO
                    Exit For
                End If
            Next
        End If
        ' The final state matches ShowProgressReport's: PrimaryChart is hidden and MarginPanel is
        ' shown.
        DataGrid.Refresh()
        PrimaryChart.Visible = False   '20160721
        MarginPanel.Visible = True
    End Sub

End Class
