' Lets the user set word filters for the collocates, contexts and co-occurrence analyses, fills
' the form's DataGrid with several analysis tables, and saves co-occurrence rows to a text file.
' The filter routines put a code in the shared TopMargin, and sometimes Labels, before opening
' TableExportForm modally, then reset TopMargin to 0 and rebuild a chart. Each grid loader puts a
' query in the shared CommandText, binds the FillDataTable result to DataGrid, sizes the columns,
' hides the charts and shows MarginPanel. Two of the loaders also place HelpBrowser beside the
' grid and fill it with HTML built from decoded fragments.
Imports Microsoft.VisualBasic.CompilerServices

Partial Friend NotInheritable Class ChartForm3
    Inherits System.Windows.Forms.Form

#Region "FILTERS"
    ' SET ONE WORD FILTER FOR COLLOCATES and CONTEXTS ANALYSIS  
    Private Sub CheckSelectionThenOpen() ' collocates and contexts
        ' FileSizeBytes is reset before the scalar query, so a read that sets nothing leaves 0 and
        ' the check below stops the routine.
        CommandText = EnvironmentProbe.Decode(-354144473)
        FileSizeBytes = 0
        ExecuteScalarInt(CommandText, FileSizeBytes)
        ' Fewer than 2 counted items shows a message and returns without opening the filter dialog
        ' or redrawing the chart.
        If FileSizeBytes < 2 Then
            MsgBox(EnvironmentProbe.Decode(-354144563)) : Exit Sub
        End If
        ' TopMargin holds 77 only while the modal dialog is open and goes back to 0 once it
        ' closes, so later openings of the dialog do not see this code.
        TopMargin = 77 ' destination of the data
        ShowCountBox = False ' count box not used
        My.Forms.TableExportForm.ShowDialog()
        TopMargin = 0
        LoadChart2()
    End Sub
    ' set filter for CO-OCCURRENCES ANALYSIS
    Private Sub CaptureUpperCaseInputs()
        ' Same pattern as the collocates filter but with code 78, and Labels(5) and Labels(6) take
        ' the uppercased button captions before the dialog opens.
        TopMargin = 78
        ShowCountBox = False ' count box not used
        Labels(5) = UCase(NextButton2.Text)
        Labels(6) = UCase(PreviousButton.Text)
        My.Forms.TableExportForm.ShowDialog()
        TopMargin = 0
        ' Runs only after the modal dialog has closed, so the chart is rebuilt after the user's
        ' filter choice.
        BuildChart3()
    End Sub
    ' similarities
    Private Sub LoadStatisticsGrid()

        Cursor.Current = Cursors.WaitCursor

        Dim Daten As New DataTable
        Dim tableName As String

        Dim pd As Single ' probability
        Dim ln As Single
        Dim Tot1 As Integer ' total number of occurrences in analyzed corpus

        Dim Freq, Freq1, Freq2 As Integer
        Dim ColValue, CollocValue As Single
        Dim ColumnValue, collocationsValue As Data.DataColumn


        Tot1 = 0
        ' Level 1 reads the corpus total with one scalar query. Other levels first require a named
        ' table to exist and read the total with a different query. Each branch then replaces
        ' CommandText with the row query that matches it.
        If LevelIndex = 1 Then
            CommandText = EnvironmentProbe.Decode(-354144532)
            TryExecuteScalarInt(CommandText, Tot1)
            CommandText = EnvironmentProbe.Decode(-354144632)
        Else
            tableName = EnvironmentProbe.Decode(-354070462)
            If Not TableExists(tableName) Then
                MsgBox(EnvironmentProbe.Decode(-354080639)) : Exit Sub
            End If
            CommandText = EnvironmentProbe.Decode(-354151951)
            ReadFirstLong(CommandText, Tot1)
            CommandText = EnvironmentProbe.Decode(-354152020)
        End If

        ' The row query is expected to return five columns with frequencies at indexes 2, 3 and 4.
        ' The two columns added below then become indexes 5 and 6, which the loop writes into.
        Daten = FillDataTable(CommandText)

        ColumnValue = New Data.DataColumn
        ColumnValue.ColumnName = EnvironmentProbe.Decode(-354055405)
        ColumnValue.DataType = System.Type.GetType(EnvironmentProbe.Decode(-354152292))
        Daten.Columns.Add(ColumnValue)

        collocationsValue = New Data.DataColumn
        collocationsValue.ColumnName = EnvironmentProbe.Decode(-354152279)
        collocationsValue.DataType = System.Type.GetType(EnvironmentProbe.Decode(-354152292))
        Daten.Columns.Add(collocationsValue)

        For _rowIndex = 0 To Daten.Rows.Count - 1

            Freq = Daten.Rows(_rowIndex)(2)
            Freq1 = Daten.Rows(_rowIndex)(3)
            Freq2 = Daten.Rows(_rowIndex)(4)

            ' The "/" operator works in floating point, so a Tot1 or Freq1 of 0 gives infinite or
            ' NaN values here rather than raising an exception.
            pd = (Freq2 / Tot1)
            CollocValue = Freq / Freq1

            ' Compares the observed share Freq/Freq1 with the expected share pd, scaled by
            ' sqrt(Freq1) over a finite-population standard deviation. For example, with
            ' Tot1=1000, Freq2=100, Freq=5 and Freq1=10: pd=0.1, CollocValue=0.5, the denominator
            ' is sqrt(990/999*0.09)≈0.2987, and ln≈3.162*0.4/0.2987≈4.24.
            ln = Math.Sqrt(Freq1) * ((CollocValue - pd) / Math.Sqrt((Tot1 - Freq1) / (Tot1 - 1) * pd * (1 - pd)))

            ln = System.Math.Abs(ln)
            ColValue = 0

            ColValue = ln

            ' ColValue becomes 2.15*exp(-ln²/2)/(2π), which peaks at about 0.342 when ln=0. For
            ' ln≈4.24, exp(-8.97)≈0.000127 gives about 0.00004, which the floor below raises to
            ' 0.0001.
            ColValue = ColValue * ColValue * -1 / 2
            ColValue = (1 / (2 * Math.PI) * System.Math.Exp(ColValue)) * 2.15
            If ColValue <= 0.0001 Then
                ColValue = 0.0001
            End If

            ' Both scores are written back as formatted text into the two appended columns of the
            ' same row.
            Daten.Rows(_rowIndex)(5) = Format(ln, EnvironmentProbe.Decode(-354028890))
            Daten.Rows(_rowIndex)(6) = Format(ColValue, EnvironmentProbe.Decode(-354028890))

        Next


        '' REPORT
        DataGrid.DataSource = Nothing
        ' DataSource is cleared first because DataGridView.Rows.Clear throws while the grid is
        ' bound to a data source.
        DataGrid.Rows.Clear()
        DataGrid.DataSource = Daten
        AdjustLayout(Me, New System.EventArgs)

        DataGrid.Width = MarginPanel.Width
        ' The two text columns take 20% of the grid width each and the five numeric columns 7%
        ' each, 75% in all.
        DataGrid.Columns(0).Width = DataGrid.Width * 20 / 100
        DataGrid.Columns(1).Width = DataGrid.Width * 20 / 100
        DataGrid.Columns(2).Width = DataGrid.Width * 7 / 100
        DataGrid.Columns(3).Width = DataGrid.Width * 7 / 100
        DataGrid.Columns(4).Width = DataGrid.Width * 7 / 100
        DataGrid.Columns(5).Width = DataGrid.Width * 7 / 100
        DataGrid.Columns(6).Width = DataGrid.Width * 7 / 100

        DataGrid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        DataGrid.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGrid.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGrid.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGrid.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGrid.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


        ' Sorts descending on column 5, the ln score, so the strongest results come first.
        DataGrid.Sort(DataGrid.Columns(5), System.ComponentModel.ListSortDirection.Descending)
        DataGrid.Refresh()


        ' Only the grid panel stays visible. Both charts and the help browser are hidden so the
        ' table gets the whole area.
        DirectCast(PrimaryChart, Control).Visible = False

        DirectCast(SecondaryChart, Control).Visible = False
        HelpBrowser.Visible = False
        MarginPanel.Visible = True

        Cursor.Current = Cursors.Default

        MsgBox(EnvironmentProbe.Decode(-354152269))


    End Sub
    ' multivariate 1
    Private Sub LoadSummaryGrid()
        ' TABLE
        Cursor.Current = Cursors.WaitCursor
        Dim ds As New DataTable
        CommandText = EnvironmentProbe.Decode(-354152437)
        ds = FillDataTable(CommandText)
        DataGrid.DataSource = Nothing
        DataGrid.Rows.Clear()
        DataGrid.DataSource = ds
        DataGrid.Columns(0).Width = 120
        DataGrid.Columns(1).Width = 120
        DataGrid.Columns(2).Width = 50
        DataGrid.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGrid.Width = 360
        ' This height is temporary. It is replaced below by the help browser's height once that
        ' browser has been positioned.
        DataGrid.Height = StatusPanel.Top + StatusPanel.Top
        DataGrid.Dock = DockStyle.None
        DataGrid.Refresh()
        DirectCast(PrimaryChart, Control).Visible = False
        DirectCast(SecondaryChart, Control).Visible = False
        MarginPanel.Visible = True

        Dim rect As Double
        ' Adds the grid's left edge to its three column widths and scales the sum by 82/72. With
        ' Left=0 that is 290/72*82≈330.3, so the browser starts at about 355.
        rect = (DataGrid.Left + DataGrid.Columns(0).Width + DataGrid.Columns(1).Width + DataGrid.Columns(2).Width) / 72 * 82
        HelpBrowser.Left = rect + 25

        HelpBrowser.Height = MarginPanel.Height - 2
        DataGrid.Height = HelpBrowser.Height
        DataGrid.Refresh()

        ' The browser takes the rest of the panel width after rect, minus a 7% right margin.
        HelpBrowser.Width = MarginPanel.Width - rect - MarginPanel.Width * 7 / 100
        HelpBrowser.ScrollBarsEnabled = True
        HelpBrowser.Refresh()
        HelpBrowser.Visible = True

        Dim html As String
        html = ""
        ' The page is concatenation of decoded fragments in a fixed order. The leading nine
        ' fragments and the final two match the ones used by the second multivariate view, so a
        ' change to shared fragments affects both pages.
        html = html & EnvironmentProbe.Decode(-354151588)
        html = html & EnvironmentProbe.Decode(-354151666)
        html = html & EnvironmentProbe.Decode(-354110599)
        html = html & EnvironmentProbe.Decode(-354151636)
        html = html & EnvironmentProbe.Decode(-354110680)
        html = html & EnvironmentProbe.Decode(-354110769)
        html = html & EnvironmentProbe.Decode(-354110848)
        html = html & EnvironmentProbe.Decode(-354110838)
        html = html & EnvironmentProbe.Decode(-354151734)

        html = html & ""
        html = html & EnvironmentProbe.Decode(-354151718)
        html = html & EnvironmentProbe.Decode(-354151789)
        html = html & EnvironmentProbe.Decode(-354151868)
        html = html & EnvironmentProbe.Decode(-354151819)
        html = html & EnvironmentProbe.Decode(-354151891)
        html = html & EnvironmentProbe.Decode(-354150961)
        html = html & EnvironmentProbe.Decode(-354151039)
        html = html & EnvironmentProbe.Decode(-354110956)
        html = html & EnvironmentProbe.Decode(-354109480)
        html = html & EnvironmentProbe.Decode(-354109464)

        HelpBrowser.DocumentText = html

        Cursor.Current = Cursors.Default

    End Sub
    ' multivariate 2
    Private Sub LoadTableGrid()
        Cursor.Current = Cursors.WaitCursor
        'CORPUS OF TEXTS
        Dim ds As New DataTable

        Dim ls As String

        ' InputLength 0 selects one query and also decides below whether the help browser is
        ' placed and filled. Any other value only shows the table, and the browser's visibility is
        ' left as it was.
        If InputLength = 0 Then
            CommandText = EnvironmentProbe.Decode(-354150994)
        Else
            CommandText = EnvironmentProbe.Decode(-354151278)
        End If


        ds = FillDataTable(CommandText)
        DataGrid.DataSource = Nothing
        DataGrid.Rows.Clear()
        DataGrid.DataSource = ds
        DataGrid.Columns(0).Width = 120
        DataGrid.Columns(1).Width = 120
        DataGrid.Columns(2).Width = 50
        DataGrid.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGrid.Width = 360
        DataGrid.Height = StatusPanel.Top + StatusPanel.Top
        DataGrid.Dock = DockStyle.None
        DataGrid.Refresh()

        DirectCast(PrimaryChart, Control).Visible = False
        MarginPanel.Visible = True

        If InputLength = 0 Then
            Dim rect As Double
            rect = (DataGrid.Left + DataGrid.Columns(0).Width + DataGrid.Columns(1).Width + DataGrid.Columns(2).Width) / 72 * 82
            HelpBrowser.Left = rect + 25
            HelpBrowser.Height = MarginPanel.Height - 2
            DataGrid.Height = HelpBrowser.Height
            DataGrid.Refresh()

            HelpBrowser.Width = MarginPanel.Width - rect - MarginPanel.Width * 7 / 100
            HelpBrowser.ScrollBarsEnabled = True
            HelpBrowser.Refresh()
            HelpBrowser.Visible = True
        End If

        ls = ""
        ls = ls & EnvironmentProbe.Decode(-354151588)
        ls = ls & EnvironmentProbe.Decode(-354151666)
        ls = ls & EnvironmentProbe.Decode(-354110599)
        ls = ls & EnvironmentProbe.Decode(-354151636)
        ls = ls & EnvironmentProbe.Decode(-354110680)
        ls = ls & EnvironmentProbe.Decode(-354110769)
        ls = ls & EnvironmentProbe.Decode(-354110848)
        ls = ls & EnvironmentProbe.Decode(-354110838)
        ls = ls & EnvironmentProbe.Decode(-354151734)
        ls = ls & ""


        ls = ls & EnvironmentProbe.Decode(-354151718)
        ls = ls & EnvironmentProbe.Decode(-354151789)
        ls = ls & EnvironmentProbe.Decode(-354150479)
        ls = ls & EnvironmentProbe.Decode(-354151819)
        ls = ls & EnvironmentProbe.Decode(-354151891)
        ls = ls & EnvironmentProbe.Decode(-354110956)

        ls = ls & EnvironmentProbe.Decode(-354150529)
        ls = ls & EnvironmentProbe.Decode(-354150718)

        ls = ls & EnvironmentProbe.Decode(-354150783)
        ls = ls & EnvironmentProbe.Decode(-354109480)
        ls = ls & EnvironmentProbe.Decode(-354109464)
        ' The assembled page is shown only in the InputLength 0 case, which is the same case in
        ' which the browser was positioned above.
        If InputLength = 0 Then
            HelpBrowser.DocumentText = ls
        End If
        Cursor.Current = Cursors.Default
    End Sub
    ' Semantic Concept nets
    Private Sub LoadHighlightedGrid()
        Cursor.Current = Cursors.WaitCursor
        Dim tableName As String
        tableName = EnvironmentProbe.Decode(-354068587)
        ' Without the required table, only a message is shown and the grid is left unchanged.
        If Not TableExists(tableName) Then
            MsgBox(EnvironmentProbe.Decode(-354150841))
        Else
            Dim ds As Data.DataTable
            ' CHANGE FROM NON DECLINED WORD
            CommandText = EnvironmentProbe.Decode(-354150824)
            ds = FillDataTable(CommandText)

            For _rowIndex = 0 To ds.Rows.Count - 1
                ' The first two cells of each row are replaced by the result of a Strings function
                ' chosen by decoded name and called through late binding.
                ds.Rows(_rowIndex)(0) = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.Decode(-354037125), New Object() {ds.Rows(_rowIndex)(0)}, Nothing, Nothing, Nothing)
                ds.Rows(_rowIndex)(1) = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.Decode(-354037125), New Object() {ds.Rows(_rowIndex)(1)}, Nothing, Nothing, Nothing)
            Next

            ' Appends 20 extra blank columns. Str puts a leading space before positive numbers, so
            ' a 3-column table gains columns named " 4" to " 23".
            For _rowIndex = ds.Columns.Count + 1 To ds.Columns.Count + 20
                ds.Columns.Add(Str(_rowIndex))
            Next


            DataGrid.DataSource = Nothing
            DataGrid.Rows.Clear()

            DataGrid.DataSource = ds
            DataGrid.Columns(0).Width = 150
            DataGrid.Columns(1).Width = 150
            DataGrid.Columns(2).Width = 50


            Dim cond As Boolean

            ' Colours rows yellow from the top. It stops after a row whose column-2 value exceeds
            ' the next row's value by more than 20%, or after colouring index 6. For example, 50
            ' against 40 gives 50 > 48, so that row is coloured and the loop ends.
            For _rowIndex = 0 To DataGrid.Rows.Count - 1
                cond = True
                DataGrid.Rows(_rowIndex).DefaultCellStyle.BackColor = Color.Yellow

                If _rowIndex < DataGrid.Rows.Count - 2 Then
                    If DataGrid.Rows(_rowIndex).Cells(2).Value > DataGrid.Rows(_rowIndex + 1).Cells(2).Value + (DataGrid.Rows(_rowIndex + 1).Cells(2).Value * 20 / 100) Then
                        cond = False
                    End If
                End If

                If cond = False Or _rowIndex > 5 Then
                    Exit For
                End If

            Next

            DataGrid.MultiSelect = False
            DataGrid.MultiSelect = True

            ' Selects the sixth row when more than five rows exist, otherwise the last row.
            If DataGrid.Rows.Count > 5 Then
                DataGrid.Rows(5).Selected = True
            Else
                DataGrid.Rows(DataGrid.Rows.Count - 1).Selected = True
            End If

            DataGrid.Refresh()
            DirectCast(PrimaryChart, Control).Visible = False
            MarginPanel.Visible = True
        End If

        Cursor.Current = Cursors.Default


    End Sub
    ' SAVE CO-OCCURRENCES ANALYSIS
    Private Sub ExportRowsToFile()
        Cursor.Current = Cursors.WaitCursor

        ' The count from this scalar query becomes part of the suggested file name. Str adds a
        ' leading space, which Trim removes.
        FileSizeBytes = 0
        CommandText = EnvironmentProbe.Decode(-354149946)
        TryExecuteScalarInt(CommandText, FileSizeBytes)

        Dim line, defaultName, suffix As String

        ' http://support.microsoft.com/kb/306022

        suffix = EnvironmentProbe.Decode(-354029368) & Trim(Str(FileSizeBytes)) & EnvironmentProbe.Decode(-354149908)
        defaultName = UCase(DomainName) & suffix & EnvironmentProbe.Decode(-354149892)

        Dim dig As New System.Windows.Forms.SaveFileDialog
        dig.FileName = defaultName
        dig.Filter = EnvironmentProbe.Decode(-354135767)
        dig.Title = EnvironmentProbe.Decode(-354135860)
        dig.InitialDirectory = DataFolderPath

        ' Cancelling the dialog or leaving the name empty returns before the table is queried.
        If dig.ShowDialog <> DialogResult.OK Or dig.FileName = String.Empty Then Exit Sub

        '' TABLE
        Dim table As Data.DataTable

        CommandText = EnvironmentProbe.Decode(-354150002)
        table = FillDataTable(CommandText)

        Try
            Dim targetPath As String
            targetPath = dig.FileName

            ' The existing file is deleted first because the writer below opens in append mode.
            ' Without the delete, a second export would add its rows after the old ones.
            DeleteFileIfExists(targetPath)

            Using f As New System.IO.StreamWriter(dig.FileName, True)
                For _rowIndex = 0 To table.Rows.Count - 1
                    line = Nothing
                    ' Each line is column 1 uppercased, then column 0, then the rounded column-2
                    ' value, joined by one decoded separator. Both text cells are trimmed.
                    line = UCase(Trim(table.Rows(_rowIndex)(1))) & EnvironmentProbe.Decode(-354084397)
                    line = line & Trim(table.Rows(_rowIndex)(0)) & EnvironmentProbe.Decode(-354084397)
                    Dim cappedValue As Integer
                    ' Values are capped at 999. For example, 1234.6 rounds to 1235 and is written
                    ' as 999. Math.Round uses banker's rounding, so 12.5 becomes 12.
                    If Int(Math.Round(Val(table.Rows(_rowIndex)(2)))) > 999 Then
                        cappedValue = 999
                    Else
                        cappedValue = Int(Math.Round(Val(table.Rows(_rowIndex)(2))))
                    End If
                    line = line & Trim(Str(cappedValue))
                    f.WriteLine(line)
                Next
            End Using
            ' The catch covers only the file deletion and writing, not the earlier query, and it
            ' reports any failure by its exception message.
            MessageBox.Show(Messages(1709))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Cursor.Current = Cursors.Default

    End Sub
#End Region
End Class
