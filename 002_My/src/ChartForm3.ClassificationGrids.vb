' Fills the form's DataGrid from the classification table ex_classifica and writes a report of the
' selected profile's classified terms to a file the user picks. LoadGrid, BuildSummaryGrid and
' BuildComparisonGrid share one path: run SQL through AppUtilities, let LoadColumnValues put a
' query into AppUtilities.FooterText, fill a DataTable from it, turn DBNull into 0 in every column
' after the first, then rebind the grid. PrepareGrid instead reads ex_classifica straight after
' ReportExporter2.BuildExportTable(5). The methods pass values through shared AppUtilities fields
' (CommandText, FooterText, Labels, StateNames), so each one overwrites CommandText before it runs
' a query. ExportReport2 stops early when _selectedName is empty.
Partial Friend NotInheritable Class ChartForm3
    Inherits Form

#Region "VARIABILI private"
    '---for loops---
    '---general---

#End Region
    'exports the classified terms in the present profile.
    Private Sub ExportReport2()
        ' Without a selected profile there is nothing to export, so the method leaves before any
        ' SQL runs or any file is created.
        If _selectedName = String.Empty Then MsgBox(logs(8, 62)) : Exit Sub
        '
        AppUtilities.Labels(4) = _selectedName
        AppUtilities.RunConditionalUpdate(logs(8, 96))
        ' The selected name is placed between two fixed SQL fragments exactly as written;
        ' TEMP0_terms is read right after this runs.
        AppUtilities.CommandText = logs(10, 0) & AppUtilities.Labels(4) & logs(10, 1)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = "SELECT * FROM TEMP0_terms "
        'EXPORT---
        Dim dt As DataTable
        Dim SaveFileDialog1 As SaveFileDialog
        '--
        Dim a0 As String
        Dim iRiga As String
        Dim kkk As Integer 'conta il n° dei risultati
        Dim parola As String
        Dim ricerca As String
        '---
        dt = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' An empty term table ends the export with a message, before the save dialog opens.
        If dt.Rows.Count < 1 Then
            MsgBox(logs(9, 31), MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        '
        Dim nProfile As String = AppUtilities.DomainName
        Dim iFile As String = AppUtilities.DomainName 'Investigation name
        Cursor.Current = Cursors.WaitCursor
        Dim Exper As String = nProfile & logs(2, 65) & Trim(AppUtilities.Labels(4)) & logs(8, 63) 'TERMS .xls
        Dim F As String = Exper
        ' Only this second assignment is used, so the suggested file name is Exper followed by
        ' logs(10, 2).
        F = Exper & logs(10, 2)
        'File, Filtertext, Title ...
        SaveFileDialog1 = New SaveFileDialog With {
            .FileName = F,
            .Filter = logs(8, 64),
            .Title = logs(2, 68),
            .InitialDirectory = AppUtilities.DataFolderPath
        }
        ' On cancel, or when no file name is chosen, the same conditional update as on the normal
        ' path still runs and ExportForm is closed before leaving.
        If SaveFileDialog1.ShowDialog <> DialogResult.OK Or SaveFileDialog1.FileName = String.Empty Then 'se faccio annulla ...
            AppUtilities.RunConditionalUpdate(logs(8, 96))
            ExportForm.Close()
            Exit Sub
        End If
        a0 = SaveFileDialog1.FileName
        ' The writer below opens the file in append mode, so deleting any existing file first
        ' makes the report start empty instead of adding to old content.
        AppUtilities.DeleteFileIfExists(a0)
        'file
        Using objWriter As New System.IO.StreamWriter(SaveFileDialog1.FileName, True)
            '---Scrive sul nuovo txt e file---
            objWriter.WriteLine(logs(8, 52)) 'Intestazione
            ' The header block is written once, before any term section; it shows the domain name
            ' in upper case and the selected name.
            objWriter.WriteLine(logs(1, 8))
            objWriter.WriteLine(logs(8, 54) & UCase(iFile) & logs(0, 55))
            objWriter.WriteLine(logs(8, 53) & AppUtilities.Labels(4) & logs(8, 48))
            objWriter.WriteLine(logs(3, 60))
            objWriter.WriteLine(logs(0, 48))
            objWriter.WriteLine(logs(3, 61))
            objWriter.WriteLine(logs(0, 48))
            objWriter.WriteLine(logs(1, 19))
            objWriter.WriteLine(logs(0, 48))
            objWriter.WriteLine("")
            objWriter.WriteLine(logs(0, 48)) 'riga vuota
            objWriter.WriteLine(logs(0, 48)) 'riga vuota
            objWriter.WriteLine(logs(0, 48)) 'riga vuota
            'Statistiche sulle unita campionamento (classificazione ATTUALE)
            Dim siglaTemp As Integer
            Dim campoTemp As String
            Dim nTemp As Integer
            Dim iTemp As Integer
            Dim sfTemp As String

            'SIGLA,CAMPO,N,IASSEGNATE E CLUSTER ASSOCIATO
            For oTemp = 0 To dt.Rows.Count - 1 'n. righe
                ' Column 0 of each term row is a number used both to filter TEMP1_ust and, below,
                ' as a 1-based index into PendingFiles.
                nTemp = dt.Rows(oTemp).Item(0)
                AppUtilities.CommandText = "SELECT * FROM TEMP1_ust WHERE ustnumr=" & nTemp & ""
                Dim dt1 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)     'ATTENZIONE ALLA GESTIONE DEGLI NA
                Dim xTemp As Integer = dt1.Rows.Count 'n. righe per ottenere il tot dei documenti che hanno quella categoria
                Dim clust As Short = 0
                clust = 0
                ' clust becomes 1 only when the table named by logs(0, 86) exists; it is checked
                ' again for every term row.
                If AppUtilities.TableExists(logs(0, 86)) = True Then clust = 1
                'se presenti OR CLUSTER
                If AppUtilities.PendingFiles.Count > 1 Then
                    ' With more than one pending file, the section title uses entry nTemp - 1, so
                    ' nTemp must lie between 1 and PendingFiles.Count; for example, nTemp = 3
                    ' picks the third file. Otherwise the number itself is used if the table
                    ' exists, and an empty title if it does not.
                    sfTemp = logs(1, 5) & Trim(AppUtilities.PendingFiles(nTemp - 1).ToString) 'CLUSTER N°
                ElseIf clust = 1 Then
                    sfTemp = " CLUSTER N° " & Trim(nTemp) 'numero di righe
                Else
                    sfTemp = String.Empty
                End If
                ' Each matching TEMP1_ust row adds " + " and its value; title "T" with rows a and
                ' b gives "T + a + b", and zero rows leave the title unchanged.
                For _columnIndex = 1 To xTemp
                    sfTemp = sfTemp & " + " & dt1.Rows(_columnIndex - 1).Item(logs(0, 94)).ToString
                Next
                siglaTemp = dt.Rows(oTemp).Item(1)  'sigla
                campoTemp = dt.Rows(oTemp).Item(3)  'campo
                objWriter.WriteLine(logs(0, 30) & sfTemp & logs(8, 55))  'double_underline
                objWriter.WriteLine(logs(0, 48)) 'riga vuota
                ' Column 2 is formatted with the pattern logs(1, 22), then one substring is
                ' replaced, before it is written between two fixed fragments.
                objWriter.WriteLine(logs(8, 47) & Replace(Format(dt.Rows(oTemp).Item(2), logs(1, 22)), logs(10, 3), logs(10, 4)) & logs(8, 23)) 'italic_tabula
                objWriter.WriteLine(logs(0, 48)) 'riga vuota
                objWriter.WriteLine(logs(0, 48)) 'riga vuota
                iTemp = siglaTemp 'termid
                If _rowIndex < 10 Then
                    iRiga = logs(8, 98) & Trim(Str(_rowIndex))
                Else
                    iRiga = Trim(Str(_rowIndex))
                End If
                'locali---
                AppUtilities.CommandText = logs(8, 51) & AppUtilities.Labels(4) & logs(8, 50)
                ' Every row of dti is a word (column 1) to mark wherever it occurs in this term's
                ' text.
                Dim dti As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Dim idt As Integer = dti.Rows.Count 'numero di codas totali
                Dim k_idt As Integer = 0
                For _columnIndex2 = 1 To idt
                    k_idt = 0
                    Do
                        kkk = k_idt + 1 'posizione
                        ricerca = logs(6, 62) & UCase(campoTemp) & logs(6, 62) 'se cerchiamo 1... anche 12 ,21, 433..443 = risultati indesiderati... mettere simboli separatori
                        parola = logs(6, 62)
                        ' The text and the searched word are both upper-cased and wrapped in the
                        ' same separator, so only whole words match: a search for 1 in "12 21 1"
                        ' skips 12 and 21. Each pass starts one past the previous match, and the
                        ' Do loop ends when InStr returns 0.
                        k_idt = InStr(kkk, ricerca, parola & UCase(dti.Rows(_columnIndex2 - 1).Item(1)) & logs(6, 62), CompareMethod.Binary)
                        If k_idt > 0 Then
                            ' The match position in ricerca is used as the word's start in
                            ' campoTemp; this lines up when the separator is one character long.
                            ' The word is wrapped between logs(1, 6) and logs(8, 90), and ricerca
                            ' is rebuilt from the changed text on the next pass.
                            campoTemp = Strings.Left(campoTemp, k_idt - 1) & logs(1, 6) & Mid(campoTemp, k_idt, Len(dti.Rows(_columnIndex2 - 1).Item(1))) & logs(8, 90) & Mid(campoTemp, k_idt + Len(dti.Rows(_columnIndex2 - 1).Item(1)))
                        End If
                    Loop Until k_idt = 0
                Next
                ' The per-row tables are disposed inside the loop, because a new pair is filled
                ' for each term row.
                dt1.Dispose()
                dti.Dispose()
                AppUtilities.CleanText(campoTemp)
                '----------
                objWriter.WriteLine(logs(8, 49)) 'topic
                objWriter.WriteLine(campoTemp)
                objWriter.WriteLine(logs(8, 90))  'topic
                objWriter.WriteLine(logs(0, 48))
                objWriter.WriteLine(logs(0, 48))
                '----------
            Next
            dt.Dispose()
            objWriter.WriteLine(logs(3, 60))
            objWriter.WriteLine(Chr(13) & Chr(13) & logs(0, 49))
            FileClose(3)
            '---
            AppUtilities.RunConditionalUpdate(logs(8, 96))
            '----
            objWriter.Close()
            ' Process.Start opens the saved file with the program associated with its extension.
            Process.Start(SaveFileDialog1.FileName)                   'apre il file
            Cursor.Current = Cursors.Default
        End Using
    End Sub

    Private Sub LoadGrid()
        Dim dt As DataTable
        Dim i As Integer
        Dim isnumber As Boolean

        AppUtilities.RunConditionalUpdate(logs(8, 96))
        AppUtilities.CommandText = "SELECT * FROM ex_classifica"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Dim key As String = String.Empty
        ' LoadColumnValues stores a query in FooterText, which the next line fills; key is passed
        ' as an empty string.
        AppUtilities.LoadColumnValues(AppUtilities.FooterText, key)
        dt = AppUtilities.FillDataTable(AppUtilities.FooterText)
        'dati
        For _rowIndex = 0 To dt.Rows.Count - 1
            ' Column 0 holds labels and is left as it is; in the other columns DBNull becomes 0,
            ' so a row ("a", DBNull, 4) becomes ("a", 0, 4) before colouring and sorting.
            For _columnIndex = 1 To dt.Columns.Count - 1
                isnumber = IsDBNull(dt.Rows(_rowIndex).Item(_columnIndex))
                If isnumber = True Then
                    dt.Rows(_rowIndex).Item(_columnIndex) = 0
                End If
            Next
        Next
        ' A bound DataGridView throws if Rows.Clear is called, so the grid is unbound first.
        DataGrid.DataSource = Nothing
        DataGrid.Rows.Clear()
        ' The grid stays hidden while it is rebound and styled, and is shown again just before the
        ' sort.
        DataGrid.Visible = False
        DataGrid.DataSource = dt
        DataGrid.Columns(0).HeaderCell.Value = logs(3, 81)
        DataGrid.Columns(0).Frozen = True
        ' The colours are applied after binding, because they work on the grid's cells rather than
        ' on dt.
        AppUtilities.ColorizeCellsByZScore(DataGrid)
        OnRefreshClick(Me, New EventArgs)
        ' The first column gets 1.5/8 of the grid width and every other column a third of that; an
        ' 800-pixel grid gives 150 and 50.
        DataGrid.Columns(0).Width = DataGrid.Width * 1.5 / 8
        'Larghezza colonne
        For _rowIndex = 1 To DataGrid.ColumnCount - 1
            DataGrid.Columns(_rowIndex).Width = DataGrid.Columns(0).Width / 3
        Next
        For i = 1 To DataGrid.Columns.Count - 1
            DataGrid.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        DataGrid.Refresh()
        DataGrid.Visible = True
        ' Sorting column 1 in descending order puts the largest values first; the nulls were
        ' already made 0, so they sort as numbers.
        DataGrid.Sort(DataGrid.Columns(1), System.ComponentModel.ListSortDirection.Descending)
        SecondaryChart.Visible = False
        PrimaryChart.Visible = False
        MarginPanel.Visible = True
    End Sub
    'statistiche color/frozen sulle u.i. classificate...
    'produce toni di colore
    Private Sub PrepareGrid()
        AppUtilities.IsHighlighted = True
        ' ex_classifica is read only after this call.
        ReportExporter2.BuildExportTable(5)
        AppUtilities.CommandText = "SELECT * FROM ex_classifica"
        Dim dt As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim cl As Integer = 1
        'Rinomina le colonne X1...
        For _rowIndex = 0 To dt.Columns.Count - 1
            ' Each column whose first five characters equal logs(3, 80) is renamed with a running
            ' number from 1. Str puts a leading space before positive numbers, so the first name
            ' ends in " 1".
            If Strings.Left(dt.Columns(_rowIndex).ColumnName, 5) = logs(3, 80) Then
                dt.Columns(_rowIndex).ColumnName = logs(3, 81) & Str(cl)
                cl += 1
            End If
        Next
        DataGrid.DataSource = Nothing
        DataGrid.Rows.Clear()
        DataGrid.DataSource = dt
        With DataGrid
        End With
        ' Styling alternates by column position: odd indexes (1, 3, …) are formatted grey columns
        ' 70 pixels wide, and even ones are 180 pixels, white when IsAnimated and light yellow
        ' otherwise.
        For _rowIndex = 0 To DataGrid.Columns.Count - 1
            If IsOdd(_rowIndex) = True Then
                DataGrid.Columns(_rowIndex).DefaultCellStyle.Format = logs(0, 32) '-----> include già il separatore delle migliaia per cui...
                DataGrid.Columns(_rowIndex).DefaultCellStyle.BackColor = Color.LightGray
                DataGrid.Columns(_rowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                DataGrid.Columns(_rowIndex).Width = 70
            Else
                If AppUtilities.IsAnimated = True Then
                    DataGrid.Columns(_rowIndex).DefaultCellStyle.BackColor = Color.White
                Else
                    DataGrid.Columns(_rowIndex).DefaultCellStyle.BackColor = Color.LightYellow
                End If
                DataGrid.Columns(_rowIndex).Width = 180
            End If
        Next
        '---Colore testo
        For _rowIndex = 0 To DataGrid.RowCount - 1
            For _columnIndex = 0 To DataGrid.Columns.Count - 1
                If IsOdd(_columnIndex) = True Then
                    ' A zero in an odd column gets grey text on a grey background, so it blends
                    ' into the column colour.
                    If DataGrid.Rows(_rowIndex).Cells(_columnIndex).Value = Convert.ToDouble(0) Then
                        DataGrid.Rows(_rowIndex).Cells(_columnIndex).Style = New DataGridViewCellStyle With {
                            .ForeColor = Color.LightGray,
                            .BackColor = Color.LightGray
                            }
                    End If
                End If
            Next
        Next
        '---Sortable or not
        For Each column As DataGridViewColumn In DataGrid.Columns
            ' Header-click sorting is turned off on every column, so the row order stays as
            ' loaded.
            column.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        '----
        SecondaryChart.Visible = False
        PrimaryChart.Visible = False
        DataGrid.Visible = True
        DataGrid.Refresh()
        MarginPanel.Show()
        MarginPanel.Visible = True
        MarginPanel.Refresh()
        '---
    End Sub
    'cluster
    Private Sub BuildSummaryGrid()
        SecondaryChart.Visible = False
        PrimaryChart.Visible = False
        AppUtilities.RunConditionalUpdate(logs(8, 96))
        AppUtilities.CommandText = "SELECT * FROM ex_classifica"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = "SELECT COUNT(*) FROM ex_classifica"
        ' FileSizeBytes holds the row count here; it is set to 0 first so that a value left from
        ' earlier use cannot pass the empty check below.
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        ' No rows in ex_classifica means nothing to show, so the method leaves before the grid is
        ' touched.
        If AppUtilities.FileSizeBytes = 0 Then
            MsgBox(logs(9, 25), MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        Dim dt As DataTable
        Dim i As Integer
        Dim isnumber As Boolean
        '--
        Dim Csn As String = Nothing
        AppUtilities.LoadColumnValues(AppUtilities.FooterText, Csn)
        dt = AppUtilities.FillDataTable(AppUtilities.FooterText)
        AppUtilities.RunConditionalUpdate(logs(8, 96))
        For _rowIndex = 0 To dt.Rows.Count - 1
            For _columnIndex = 1 To dt.Columns.Count - 1
                isnumber = IsDBNull(dt.Rows(_rowIndex).Item(_columnIndex))
                If isnumber = True Then
                    dt.Rows(_rowIndex).Item(_columnIndex) = 0
                End If
            Next
        Next
        '--effettuo la modifica sulla prima colonna
        dt.Columns(0).ColumnName = logs(3, 81) 'X1
        DataGrid.DataSource = Nothing
        DataGrid.Rows.Clear()
        DataGrid.Visible = False
        DataGrid.DataSource = dt
        DataGrid.Columns(0).Width = 250
        For i = 1 To DataGrid.Columns.Count - 1
            DataGrid.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Unlike LoadGrid, the numeric columns here also get the display format logs(0, 32).
            DataGrid.Columns(i).DefaultCellStyle.Format = logs(0, 32)
        Next
        DataGrid.Columns(0).Frozen = True
        DataGrid.Visible = True
        DataGrid.Refresh()
        MarginPanel.Visible = True
    End Sub

    Private Sub BuildComparisonGrid()
        Cursor.Current = Cursors.WaitCursor
        SecondaryChart.Visible = False
        PrimaryChart.Visible = False
        Dim dt As DataTable
        Dim dtResult As DataTable
        Dim clusterName As String
        Dim i As Integer
        Dim isnumber As Boolean
        AppUtilities.RunConditionalUpdate(logs(8, 96))
        ' The table named by logs(10, 5) gets a conditional update here, is filled by the bulk
        ' copy below, and gets the same update again once the results are read.
        AppUtilities.RunConditionalUpdate(logs(10, 5))
        AppUtilities.CommandText = logs(10, 6)
        Dim row As DataRow
        Dim dtSource As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        AppUtilities.CommandText = logs(10, 7)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        dt = New DataTable
        ' Both columns take the type named by logs(10, 10).
        dt.Columns.Add(logs(10, 8), Type.GetType(logs(10, 10)))
        dt.Columns.Add(logs(10, 9), Type.GetType(logs(10, 10)))
        ' Each source value is paired with its 1-based position, so source rows x and y become (x,
        ' 1) and (y, 2).
        For _rowIndex = 0 To dtSource.Rows.Count - 1
            row = dt.NewRow()
            row(logs(10, 8)) = dtSource.Rows(_rowIndex).Item(0)
            row(logs(10, 9)) = _rowIndex + 1
            dt.Rows.Add(row)
        Next
        AppUtilities.BulkCopyValue(dt, logs(10, 5))
        clusterName = AppUtilities.Labels(2)
        ' Which statement runs depends on whether the table logs(10, 11) exists; in both,
        ' clusterName taken from Labels(2) is inserted twice.
        If Not AppUtilities.TableExists(logs(10, 11)) Then
            AppUtilities.CommandText = logs(10, 12) & clusterName & logs(10, 13) & clusterName & logs(10, 14)
        Else
            AppUtilities.CommandText = logs(10, 15) & clusterName & logs(10, 16) & clusterName & logs(10, 17)
        End If
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Dim key As String = Nothing
        AppUtilities.LoadColumnValues(AppUtilities.FooterText, key)
        dtResult = AppUtilities.FillDataTable(AppUtilities.FooterText)
        AppUtilities.RunConditionalUpdate(logs(10, 5))
        For _rowIndex = 0 To dtResult.Rows.Count - 1
            For _columnIndex = 1 To dtResult.Columns.Count - 1
                isnumber = IsDBNull(dtResult.Rows(_rowIndex).Item(_columnIndex))
                If isnumber = True Then
                    dtResult.Rows(_rowIndex).Item(_columnIndex) = 0
                End If
            Next
        Next
        ' The first column is given the header logs(10, 18) after the DBNull values are replaced.
        dtResult.Columns(0).ColumnName = logs(10, 18)
        DataGrid.DataSource = Nothing
        DataGrid.Rows.Clear()
        DataGrid.Visible = False
        DataGrid.DataSource = dtResult
        DataGrid.Columns(0).Width = 250
        For i = 1 To DataGrid.Columns.Count - 1
            DataGrid.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        DataGrid.Columns(0).Frozen = True
        DataGrid.Visible = True
        MarginPanel.Visible = True
        ' As in LoadGrid, OnRefreshClick runs after the new data is bound.
        OnRefreshClick(Me, New EventArgs)
        DataGrid.Refresh()
        Cursor.Current = Cursors.Default
    End Sub

    'esporta il risultato in Classificazione formato Lexico
    Private Sub OpenHiddenDialog()
        ' ExportForm is created without arguments, so the selected name and a label are passed to
        ' it through shared AppUtilities fields.
        AppUtilities.StateNames(5) = _selectedName
        AppUtilities.Labels(12) = logs(8, 56)
        ' IsTrialMode is False only while the dialog is open. After it closes, IsTrialMode is set
        ' to True whatever it was before, ConnectFailureCode becomes 98 and Labels(12) is cleared.
        AppUtilities.IsTrialMode = False
        Dim F As New ExportForm
        ' The dialog opens minimized, and ShowDialog blocks until it closes.
        F.WindowState = FormWindowState.Minimized
        F.ShowDialog()
        AppUtilities.IsTrialMode = True
        AppUtilities.ConnectFailureCode = 98
        AppUtilities.Labels(12) = String.Empty

        ' If the table logs(9, 15) does not exist after the export, both buttons are disabled;
        ' nothing here enables them again.
        If AppUtilities.TableExists(logs(9, 15)) = False Then
            DeleteButton.Enabled = False
            ConfirmButton.Enabled = False
        End If
        ' When the grid is hidden, the chart data is reloaded instead.
        If DataGrid.Visible = False Then
            LoadChartData()
        End If
        '
    End Sub

End Class
