' Turns database-held word data into a re-sorted grid, a delimited co-occurrence matrix file, a
' bubble chart and a clustering report, each started by its own public or private method on
' ChartForm3. Every database step sets AppUtilities.CommandText and then passes that same property
' to a query helper, so the property is shared state that each step overwrites. The chart and
' clustering paths also pass data through shared AppUtilities members (value arrays, Labels,
' ExportBuffer), which are filled before a call or dialog and cleared after it. The native
' clustering runtime is entered with adainit and reset with adafinal followed by adainit.
Imports System.IO
Imports Microsoft.VisualBasic.CompilerServices

Partial Friend NotInheritable Class ChartForm3
    Inherits Form

    Private Sub SelectNodeOnClick(sender As Object, e As EventArgs)
        ' GetGalleryPanel is called first, and only then is the first gallery item marked as
        ' selected.
        GetGalleryPanel()
        GalleryItemOne().Selected = True
    End Sub

    Private Sub LoadAndSortGridData()
        ' The grid's DataTable is read, its numeric columns are passed to Statistics, and a
        ' retyped copy holding the returned values is bound back to the grid. The method requires
        ' DataGrid().DataSource to hold a DataTable after LoadGrid; TryCast gives Nothing
        ' otherwise, and dt.Columns then fails.
        Dim dt As DataTable
        Cursor.Current = Cursors.WaitCursor
        LoadGrid()
        AppUtilities.IsHighlighted = False
        dt = New DataTable
        dt = TryCast(DataGrid().DataSource, DataTable)
        Dim dt1 As DataTable
        ' somma always has at least 251 slots, and more when the table is wider, so every column
        ' index from 1 to Columns.Count - 1 fits. Slot 0 stays unused because column 0 is skipped.
        Dim somma(Math.Max(250, dt.Columns.Count - 1)) As Integer
        Dim prc(,) As Single
        Dim ncol, nlin As Integer
        ncol = dt.Columns.Count - 1
        nlin = dt.Rows.Count
        ReDim prc(ncol, nlin)
        ' Rows are stored one-based in prc while somma collects column totals. For example, column
        ' 1 holding 2, 3 and 5 gives somma(1) = 10 and prc(1,1..3) = 2, 3, 5.
        For _rowIndex = 0 To dt.Rows.Count - 1
            For _columnIndex = 1 To dt.Columns.Count - 1
                somma(_columnIndex) += dt.Rows.Item(_rowIndex).Item(_columnIndex)
                prc(_columnIndex, _rowIndex + 1) = dt.Rows.Item(_rowIndex).Item(_columnIndex)
            Next
        Next
        Dim asc As Boolean = False
        AppUtilities.LastErrorCode = 1911
        Statistics.ComputeColumnPercentages(somma, prc, nlin, ncol, asc)
        ' Clone copies only the schema. A DataColumn's DataType can be changed only while the
        ' table has no rows, which is why the types are set before ImportRow.
        dt1 = dt.Clone
        For _columnIndex = 1 To dt.Columns.Count - 1
            dt1.Columns(_columnIndex).DataType = System.Type.GetType(EnvironmentProbe.dgh(-354152292))
        Next
        For Each rowA As DataRow In dt.Rows
            dt1.ImportRow(rowA)
        Next
        ' dt1 row i receives prc row i + 1, which undoes the one-based shift used when prc was
        ' filled.
        For _rowIndex = 0 To dt1.Rows.Count - 1
            For _columnIndex = 1 To dt1.Columns.Count - 1
                dt1.Rows(_rowIndex).Item(_columnIndex) = Format(prc(_columnIndex, _rowIndex + 1), EnvironmentProbe.dgh(-354028890))
            Next
        Next
        ' The grid is unbound before Rows.Clear, because DataGridView refuses to clear rows while
        ' a data source is bound. It is also hidden during the rebind.
        DataGrid().DataSource = Nothing
        DataGrid().Rows.Clear()
        DataGrid().Visible = False
        DataGrid().DataSource = dt1
        ' The first column gets 20 percent of the grid width; a 600-pixel grid gives it 120.
        DataGrid().Columns(0).Width = DataGrid().Width * 20 / 100
        DataGrid().Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ' The loop variable walks over columns here. Every column after the first is
        ' right-aligned.
        For _rowIndex = 1 To DataGrid().ColumnCount - 1
            DataGrid().Columns(_rowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        ' The rows are ordered by the first value column, largest first.
        DataGrid().Sort(DataGrid().Columns(1), System.ComponentModel.ListSortDirection.Descending)
        DataGrid().Visible = True
        Cursor.Current = Cursors.Default
        If AppUtilities.Labels(62) <> EnvironmentProbe.dgh(-353901893) Then
            MsgBox(EnvironmentProbe.dgh(-353902080), MsgBoxStyle.OkOnly, Nothing)
        End If
    End Sub

    Public Sub ExportMatrixToFile()
        Dim riga As String
        Dim kk As Long
        Dim delimitatore As String = Nothing
        Dim saveDialog As SaveFileDialog
        Dim rs1 As DataTable
        Dim pc() As Integer
        Dim xxx() As String
        Dim ch As String
        Dim elenco As String
        Dim matrice(,) As Long
        Dim isolati, indice As Integer
        Dim rs As DataTable
        Dim nl As Long
        Dim risposta As DialogResult
        ' Any DelimiterKind other than 0, 1 or 2 falls back to the same delimiter as kind 0.
        If AppUtilities.DelimiterKind = 0 Then
            delimitatore = EnvironmentProbe.dgh(-354084397)
        ElseIf AppUtilities.DelimiterKind = 1 Then
            delimitatore = EnvironmentProbe.dgh(-354028885)
        ElseIf AppUtilities.DelimiterKind = 2 Then
            delimitatore = EnvironmentProbe.dgh(-354029541)
        Else
            delimitatore = EnvironmentProbe.dgh(-354084397)
        End If
        Cursor.Current = Cursors.WaitCursor
        ch = EnvironmentProbe.dgh(-353901175)
        AppUtilities.RunConditionalUpdate(ch)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353901148)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353901311)
        AppUtilities.FileSizeBytes = 0
        ' FileSizeBytes is reset to 0 before each helper call that fills it. The value left by
        ' TryExecuteScalarInt becomes kk, the number of words.
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353901484)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        kk = AppUtilities.FileSizeBytes
        ' Both arrays are sized kk + 1, so one-based word ids 1..kk can index matrice directly.
        ' xxx is filled from index 0.
        ReDim xxx(kk)
        ReDim matrice(kk, kk)
        ch = EnvironmentProbe.dgh(-353901444)
        AppUtilities.RunConditionalUpdate(ch)
        ch = EnvironmentProbe.dgh(-353901553)
        AppUtilities.RunConditionalUpdate(ch)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353901539)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353900652)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353900723)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353900947)
        rs = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' This expects the query to return at least kk rows; the first column of row i becomes the
        ' name of word id i + 1.
        For _rowIndex = 0 To kk - 1
            xxx(_rowIndex) = rs.Rows(_rowIndex).Item(0)
        Next
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353901012)
        rs1 = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' pc has kk+1 slots. Ids 1..kk mark slots 0..kk-1, so the last slot stays 0 and isolati is
        ' 1 when no word is isolated. That is why the completion message tests isolati <= 1.
        ReDim pc(kk)
        ' Each rs1 row is read as (id, id, value). Both ids mark their word as present.
        For _rowIndex = 0 To rs1.Rows.Count - 1
            pc(rs1.Rows(_rowIndex).Item(0) - 1) = 1
            pc(rs1.Rows(_rowIndex).Item(1) - 1) = 1
        Next
        isolati = 0
        For Each presente As Integer In pc
            If presente = 0 Then
                isolati += 1
            End If
        Next
        nl = rs1.Rows.Count - 1
        ' matrice is filled by id pair. If a pair appears twice, the later row's value is the one
        ' kept.
        For _rowIndex = 0 To nl
            matrice(rs1.Rows(_rowIndex).Item(0), rs1.Rows(_rowIndex).Item(1)) = rs1.Rows(_rowIndex).Item(2)
        Next
        saveDialog = New SaveFileDialog()
        saveDialog.FileName = EnvironmentProbe.dgh(-354136979)
        saveDialog.Filter = EnvironmentProbe.dgh(-354084530)
        saveDialog.Title = EnvironmentProbe.dgh(-354084517)
        saveDialog.InitialDirectory = AppUtilities.DataFolderPath
        ' Cancelling, or returning an empty name, leaves without writing a file.
        If Not (saveDialog.ShowDialog() = DialogResult.OK) Or saveDialog.FileName = String.Empty Then
            Exit Sub
        End If
        riga = Nothing
        Cursor.Current = Cursors.WaitCursor
        Try
            Dim targetFile As String = saveDialog.FileName
            ' The file is deleted first, so the appending StreamWriter always starts an empty
            ' UTF-8 file.
            AppUtilities.DeleteFileIfExists(targetFile)
            Using objWriter As New StreamWriter(saveDialog.FileName, True, System.Text.Encoding.UTF8)
                riga = String.Empty
                ' The header starts with a delimiter, which leaves an empty corner cell above the
                ' row names. Only words marked in pc are written, in uppercase. The trailing
                ' delimiter is left off only when the present word is at index kk - 1.
                riga = delimitatore
                For _rowIndex = 0 To kk - 1
                    If pc(_rowIndex) > 0 Then
                        If _rowIndex = kk - 1 Then
                            riga += UCase(xxx(_rowIndex))
                        Else
                            riga = riga & UCase(xxx(_rowIndex)) & delimitatore
                        End If
                    End If
                Next
                objWriter.WriteLine(riga)
                ' Rows and columns here use one-based ids into matrice and id - 1 into pc and xxx.
                ' Str puts a leading space before non-negative numbers, so 3 is written as " 3".
                For _rowIndex = 1 To kk
                    If pc(_rowIndex - 1) > 0 Then
                        riga = String.Empty
                        riga = UCase(xxx(_rowIndex - 1)) & delimitatore
                        For _columnIndex = 1 To kk
                            If pc(_columnIndex - 1) > 0 Then
                                If _columnIndex = kk Then
                                    riga += Str(matrice(_rowIndex, _columnIndex))
                                Else
                                    riga = riga & Str(matrice(_rowIndex, _columnIndex)) & delimitatore
                                End If
                            End If
                        Next
                        objWriter.WriteLine(riga)
                    End If
                Next
                objWriter.Close()
            End Using
            If isolati <= 1 Then
                MessageBox.Show(AppUtilities.Messages(1709))
            Else
                ' indice walks pc in step with xxx, so each zero slot adds that slot's name
                ' followed by a separator. The user can then copy the list to the clipboard.
                elenco = EnvironmentProbe.dgh(-353900042)
                indice = 0
                For Each presente As Integer In pc
                    If presente = 0 Then
                        elenco = elenco & xxx(indice) & EnvironmentProbe.dgh(-354033120)
                    End If
                    indice += 1
                Next
                risposta = MessageBox.Show(AppUtilities.Messages(1709) & EnvironmentProbe.dgh(-354033414) & elenco & EnvironmentProbe.dgh(-353900101), EnvironmentProbe.dgh(-354057766), MessageBoxButtons.YesNo)
                If risposta = DialogResult.Yes Then
                    Clipboard.SetText(elenco)
                End If
            End If
        Catch Except As Exception
            MessageBox.Show(Except.Message)
        End Try
        Cursor.Current = Cursors.Default
        ' The same three RunConditionalUpdate strings used before the queries are run again, in
        ' reverse order. This runs both after a successful write and after a caught exception.
        ch = EnvironmentProbe.dgh(-353901444)
        AppUtilities.RunConditionalUpdate(ch)
        ch = EnvironmentProbe.dgh(-353901553)
        AppUtilities.RunConditionalUpdate(ch)
        ch = EnvironmentProbe.dgh(-353901175)
        AppUtilities.RunConditionalUpdate(ch)
    End Sub

    ''' <summary>
    ''' Builds a square similarity matrix, reworks it, stores it through Statistics, and fills the
    ''' shared AppUtilities arrays that are read while the modal BubbleChartForm is open.
    ''' </summary>
    Public Sub RunProximityAnalysis()
        Cursor.Current = Cursors.WaitCursor
        ZoomBox().Enabled = False
        Dim rs As DataTable
        Dim prc(,) As Single
        Dim Dati_Nodi, tabella As DataTable
        Dim nn As Integer
        Dim riga As DataRow
        Dim nt, dimensione As Integer
        Dim norma(), media() As Double
        Dim Dati_Archi As DataTable
        Dim standardizza As Boolean
        Dim a1, a2, a3 As Short
        Dim frm As BubbleChartForm
        Dim ch As String = EnvironmentProbe.dgh(-354060321)
        AppUtilities.RunConditionalUpdate(ch)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354083417)
        rs = AppUtilities.FillDataTable(AppUtilities.CommandText)
        nt = rs.Rows.Count - 1
        ReDim prc(nt, nt)
        ReDim norma(nt)
        ' Column 0 holds labels, so data column j maps to prc column j - 1. The table must
        ' therefore have one more column than rows. DBNull cells are overwritten with 0 in rs
        ' itself before their squares are added to norma.
        For _rowIndex = 0 To rs.Rows.Count - 1
            For _columnIndex = 1 To rs.Columns.Count - 1
                If IsDBNull(rs.Rows(_rowIndex).Item(_columnIndex)) Then
                    rs.Rows(_rowIndex).Item(_columnIndex) = 0
                End If
                prc(_rowIndex, _columnIndex - 1) = rs.Rows(_rowIndex).Item(_columnIndex)
                norma(_rowIndex) += rs.Rows(_rowIndex).Item(_columnIndex) ^ 2
            Next
        Next
        ReDim media(rs.Rows.Count - 1)
        ' Dividing by the square root of norma gives each row unit length; row (3, 4) has norma 25
        ' and becomes (0.6, 0.8). A row of all zeros has norma 0, and the division then yields
        ' NaN.
        For _rowIndex = 0 To rs.Rows.Count - 1
            For _columnIndex = 0 To rs.Rows.Count - 1
                prc(_rowIndex, _columnIndex) = prc(_rowIndex, _columnIndex) / Math.Sqrt(norma(_rowIndex))
                ' media collects column sums of the scaled values; the next loop divides each by
                ' the row count and subtracts that mean. For example, 0.6 and 0.8 in one column
                ' have mean 0.7 and become -0.1 and 0.1.
                media(_columnIndex) += prc(_rowIndex, _columnIndex)
            Next
        Next
        For _rowIndex = 0 To rs.Rows.Count - 1
            For _columnIndex = 0 To rs.Rows.Count - 1
                prc(_rowIndex, _columnIndex) = prc(_rowIndex, _columnIndex) - media(_columnIndex) / rs.Rows.Count
            Next
        Next
        standardizza = True
        dimensione = rs.Rows.Count - 1
        ' The centred matrix is passed with standardizza set to True. The flag is cleared right
        ' after the call.
        Statistics.StandardiseColumns(dimensione, dimensione, prc, standardizza)
        standardizza = False
        tabella = New DataTable
        tabella.Columns.Add(EnvironmentProbe.dgh(-354134558))
        tabella.Columns.Add(EnvironmentProbe.dgh(-354134538))
        tabella.Columns.Add(EnvironmentProbe.dgh(-354025857))
        ' The matrix is flattened to one (row id, column id, value) record per cell with one-based
        ' ids. A 2×2 matrix gives (1,1), (1,2), (2,1) and (2,2).
        For _rowIndex = 0 To dimensione
            For _columnIndex = 0 To dimensione
                riga = tabella.NewRow()
                riga(EnvironmentProbe.dgh(-354134558)) = _rowIndex + 1
                riga(EnvironmentProbe.dgh(-354134538)) = _columnIndex + 1
                riga(EnvironmentProbe.dgh(-354025857)) = prc(_rowIndex, _columnIndex)
                tabella.Rows.Add(riga)
            Next
        Next
        Statistics.CopyToWorkTable(tabella, dimensione + 1, True)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353900175)
        Dati_Nodi = AppUtilities.FillDataTable(AppUtilities.CommandText)
        nn = Dati_Nodi.Rows.Count
        ' Four arrays are indexed 1..nn with slot 0 unused. MaximumValues is zero-based with nn
        ' slots, so the link query must not return more than nn rows.
        ReDim AppUtilities.MeanValues(nn)
        ReDim AppUtilities.DeviationValues(nn)
        ReDim AppUtilities.ReportHeaders(nn)
        ReDim AppUtilities.MinimumValues(nn)
        ReDim AppUtilities.MaximumValues(nn - 1)
        ReDim AppUtilities.CategoryNames(0)
        a1 = 1 : a2 = 2 : a3 = 3
        For _rowIndex = 1 To Dati_Nodi.Rows.Count
            AppUtilities.MeanValues(_rowIndex) = Dati_Nodi.Rows(_rowIndex - 1).Item(a1)
            AppUtilities.DeviationValues(_rowIndex) = Dati_Nodi.Rows(_rowIndex - 1).Item(a2)
            AppUtilities.MinimumValues(_rowIndex) = Dati_Nodi.Rows(_rowIndex - 1).Item(a3)
            AppUtilities.ReportHeaders(_rowIndex) = Dati_Nodi.Rows(_rowIndex - 1).Item(0)
            ' Zero values are replaced by 0.001, so none of these three arrays holds an exact zero
            ' after the loop.
            If AppUtilities.MeanValues(_rowIndex) = 0 Then
                AppUtilities.MeanValues(_rowIndex) = 0.001
            End If
            If AppUtilities.DeviationValues(_rowIndex) = 0 Then
                AppUtilities.DeviationValues(_rowIndex) = 0.001
            End If
            If AppUtilities.MinimumValues(_rowIndex) = 0 Then
                AppUtilities.MinimumValues(_rowIndex) = 0.001
            End If
        Next
        ' BlueValue chooses which link query supplies MaximumValues from its second column.
        If AppUtilities.BlueValue = 1 Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354102448)
        Else
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353900233)
        End If
        Dati_Archi = AppUtilities.FillDataTable(AppUtilities.CommandText)
        For _rowIndex = 0 To Dati_Archi.Rows.Count - 1
            AppUtilities.MaximumValues(_rowIndex) = Dati_Archi.Rows(_rowIndex).Item(1)
        Next
        AppUtilities.ExportTemplate = EnvironmentProbe.dgh(-353900447)
        AppUtilities.ImportTemplate = EnvironmentProbe.dgh(-353900532)
        AppUtilities.Labels(60) = EnvironmentProbe.dgh(-354026392)
        AppUtilities.ProcessedCount = 1
        AppUtilities.IsTemplateLoaded = False
        ' Every shared array and setting filled above is reset as soon as ShowDialog returns, so
        ' the data lasts only as long as the modal dialog.
        frm = New BubbleChartForm
        frm.ShowDialog()
        ReDim AppUtilities.ReportHeaders(0)
        ReDim AppUtilities.MeanValues(0)
        ReDim AppUtilities.DeviationValues(0)
        ReDim AppUtilities.MinimumValues(0)
        ReDim AppUtilities.MaximumValues(0)
        AppUtilities.ProcessedCount = 0
        AppUtilities.ExportTemplate = Nothing
        AppUtilities.ImportTemplate = Nothing
        AppUtilities.LastErrorCode = 0
        ReDim AppUtilities.CategoryNames(0)
        ch = EnvironmentProbe.dgh(-354066969)
        AppUtilities.RunConditionalUpdate(ch)
        AppUtilities.Labels(60) = String.Empty
    End Sub

    ''' <summary>
    ''' Gathers word names, weights and positive proximities, runs hierarchical_clustering on them,
    ''' and writes a text report built from fixed strings plus whatever ItemTable.Save leaves in
    ''' AppUtilities.ExportBuffer.
    ''' </summary>
    Private Sub ExportDendrogramReport()
        Dim report As String
        Dim kk As Integer
        Dim prossimita() As multidendrograms.proximity_record
        Dim saveDialog As SaveFileDialog
        Dim nArchi, nValidi As Integer
        Dim rs As DataTable
        Dim maxIndex As Integer
        Dim matrice(,) As Double
        Dim nNodi As Integer
        Dim rsMatrice As DataTable
        Dim frequenze() As Integer
        Dim rsNodi As DataTable
        Dim nodi() As multidendrograms.dendrogram_node_record
        Dim legenda As String
        Dim estensione As String = EnvironmentProbe.dgh(-354110465)
        Dim nomi() As String
        Dim idx1(), idx2() As Integer
        Dim valori() As Double
        Dim etichette() As String
        Dim pesi() As Integer
        Dim albero As ItemTable
        Dim nomeFile As String = UCase(AppUtilities.DomainName) & EnvironmentProbe.dgh(-353900502) & estensione
        saveDialog = New SaveFileDialog()
        saveDialog.FileName = nomeFile
        saveDialog.Filter = EnvironmentProbe.dgh(-353899580) & estensione
        saveDialog.Title = EnvironmentProbe.dgh(-354143321)
        saveDialog.InitialDirectory = AppUtilities.DataFolderPath
        Dim cartella, intestazione As String
        Dim numNodi, metodo, misura, precisione As Integer
        Dim tolleranza As Double
        ' On cancel or an empty file name, only the cursor is reset and nothing else runs.
        If Not (saveDialog.ShowDialog() = DialogResult.OK) Or saveDialog.FileName = String.Empty Then
            Cursor.Current = Cursors.Default
        Else
            Cursor.Current = Cursors.WaitCursor
            cartella = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & EnvironmentProbe.dgh(-353899561)
            report = EnvironmentProbe.dgh(-354140919)
            report += EnvironmentProbe.dgh(-353899531)
            report += EnvironmentProbe.dgh(-354140889)
            report += EnvironmentProbe.dgh(-353899644)
            report += EnvironmentProbe.dgh(-353899624)
            report += EnvironmentProbe.dgh(-353899598)
            report += EnvironmentProbe.dgh(-353899954)
            report += EnvironmentProbe.dgh(-353900029)
            report += EnvironmentProbe.dgh(-353900014)
            report += EnvironmentProbe.dgh(-353899974)
            intestazione = Resources2.ResourceString44()
            report = report & EnvironmentProbe.dgh(-354026867) & intestazione & EnvironmentProbe.dgh(-354026867)
            report = report & EnvironmentProbe.dgh(-354140986) & cartella & EnvironmentProbe.dgh(-354140964)
            report += EnvironmentProbe.dgh(-353899036)
            report += EnvironmentProbe.dgh(-353899101)
            report += EnvironmentProbe.dgh(-353899076)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353899178)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            kk = AppUtilities.FileSizeBytes
            Cursor.Current = Cursors.WaitCursor
            ' nomi and frequenze are one-based: row i of the node query fills slot i + 1. Each
            ' name passes through a late-bound call on the Strings module.
            ReDim nomi(kk)
            ReDim frequenze(kk)
            rsNodi = AppUtilities.FillDataTable(AppUtilities.CommandText)
            For _rowIndex = 0 To rsNodi.Rows.Count - 1
                nomi(_rowIndex + 1) = CStr(NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.dgh(-354037125), New Object() {rsNodi.Rows(_rowIndex).Item(0)}, Nothing, Nothing, Nothing))
                frequenze(_rowIndex + 1) = rsNodi.Rows(_rowIndex).Item(1)
            Next
            nArchi = 0
            nValidi = 0
            ReDim matrice(kk, kk)
            ' With BlueValue 0, edges come as (id, id, value) rows and only non-null positive
            ' values are kept. Otherwise, a full matrix query supplies row i + 1 and column j
            ' directly from the cells.
            If AppUtilities.BlueValue = 0 Then
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353899237)
                rs = AppUtilities.FillDataTable(AppUtilities.CommandText)
                For _rowIndex = 0 To rs.Rows.Count - 1
                    If Not IsDBNull(rs.Rows(_rowIndex).Item(2)) AndAlso rs.Rows(_rowIndex).Item(2) > 0 Then
                        matrice(rs.Rows(_rowIndex).Item(0), rs.Rows(_rowIndex).Item(1)) = rs.Rows(_rowIndex).Item(2)
                        nArchi += 1
                    End If
                Next
            Else
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354083417)
                rsMatrice = AppUtilities.FillDataTable(AppUtilities.CommandText)
                For _rowIndex = 0 To rsMatrice.Rows.Count - 1
                    For _columnIndex = 1 To rsMatrice.Columns.Count - 1
                        If Not IsDBNull(rsMatrice.Rows(_rowIndex).Item(_columnIndex)) Then
                            matrice(_rowIndex + 1, _columnIndex) = rsMatrice.Rows(_rowIndex).Item(_columnIndex)
                            nArchi += 1
                        End If
                    Next
                Next
            End If
            ' nArchi counts every cell set above, so it never falls below the number of positive
            ' cells gathered next. In the matrix branch, zero or negative cells raise nArchi but
            ' are skipped by the scan.
            ReDim idx1(nArchi)
            ReDim idx2(nArchi)
            ReDim valori(nArchi)
            For _rowIndex = 0 To kk
                For _columnIndex = 0 To kk
                    If matrice(_rowIndex, _columnIndex) > 0 Then
                        idx1(nValidi) = _rowIndex
                        idx2(nValidi) = _columnIndex
                        valori(nValidi) = matrice(_rowIndex, _columnIndex)
                        nValidi += 1
                    End If
                Next
            Next
            nNodi = kk
            ada_multidendrograms_pkg.adainit()
            maxIndex = 0
            ' With no positive cell, nValidi is 0 and ReDim to -1 leaves an empty array. maxIndex
            ' ends as the largest id seen in either position.
            ReDim prossimita(nValidi - 1)
            For _rowIndex = 0 To nValidi - 1
                prossimita(_rowIndex) = New multidendrograms.proximity_record()
                prossimita(_rowIndex).index1 = idx1(_rowIndex)
                prossimita(_rowIndex).index2 = idx2(_rowIndex)
                prossimita(_rowIndex).value = valori(_rowIndex)
                If prossimita(_rowIndex).index1 > maxIndex Then
                    maxIndex = prossimita(_rowIndex).index1
                End If
                If prossimita(_rowIndex).index2 > maxIndex Then
                    maxIndex = prossimita(_rowIndex).index2
                End If
            Next
            numNodi = nNodi
            ReDim etichette(nNodi)
            ReDim pesi(nNodi)
            For _rowIndex = 0 To nNodi
                pesi(_rowIndex) = frequenze(_rowIndex)
                etichette(_rowIndex) = nomi(_rowIndex)
            Next
            ' These four settings are passed to hierarchical_clustering exactly as written.
            metodo = 2
            misura = 7
            precisione = 8
            tolleranza = 0
            Dim fileTemp As String
            Try
                nodi = multidendrograms_pkg.hierarchical_clustering(prossimita, prossimita.Length, maxIndex, metodo, misura, precisione, tolleranza)
                ' Each returned node is linked to its parent through Select. ExportBuffer is
                ' cleared before Save, so the report gets only the text present after this run,
                ' and the temporary file is deleted both before and after Save.
                albero = New ItemTable(numNodi, etichette, pesi)
                For _rowIndex = 0 To nodi.Length - 1
                    albero.Select(nodi(_rowIndex).node_id, nodi(_rowIndex).parent_id)
                Next
                AppUtilities.ExportBuffer = String.Empty
                fileTemp = AppUtilities.NetworkTimeText & EnvironmentProbe.dgh(-354098990)
                AppUtilities.DeleteFileIfExists(fileTemp)
                albero.Save(fileTemp)
                AppUtilities.DeleteFileIfExists(fileTemp)
            Catch ex As hierarchical_clustering_error
                Console.WriteLine(EnvironmentProbe.dgh(-353899395) & ex.ToString())
                AppUtilities.ExportBuffer = String.Empty
                ada_multidendrograms_pkg.adafinal()
                ada_multidendrograms_pkg.adainit()
                Cursor.Current = Cursors.Default
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try
            ' The success path resets the runtime the same way, so both paths leave it
            ' initialized.
            ada_multidendrograms_pkg.adafinal()
            ada_multidendrograms_pkg.adainit()
            report += AppUtilities.ExportBuffer
            AppUtilities.ExportBuffer = String.Empty
            legenda = String.Empty
            If AppUtilities.BlueValue = 0 Then
                legenda = Resources2.ResourceString14()
            Else
                legenda = Resources2.ResourceString19()
            End If
            report = report & EnvironmentProbe.dgh(-354026867) & legenda
            Try
                Dim destinazione As String = saveDialog.FileName
                AppUtilities.DeleteFileIfExists(destinazione)
                ' The target was deleted first, so appending creates a new file. Process.Start
                ' receives the saved path after the writer is closed.
                Using objWriter As New StreamWriter(saveDialog.FileName, True)
                    objWriter.WriteLine(report)
                    objWriter.Close()
                    Cursor.Current = Cursors.Default
                    Process.Start(saveDialog.FileName)
                End Using
            Catch Except As Exception
                MessageBox.Show(Except.Message)
            End Try
            Cursor.Current = Cursors.Default
        End If
    End Sub

End Class
