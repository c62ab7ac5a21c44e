Imports System.IO

Partial Module AppUtilities

#Region " Declarations "
    ''' <summary>
    ''' True while the export form works on the word table, False on the text table.
    ''' </summary>
    Public IsWordTable As Boolean
    ''' <summary>
    ''' Whether the filter dialog (My.Forms.FilterDialog, now TableExportForm) shows a
    ''' count box. Set beside TopMargin before the dialog opens (ChartForm3.FiltersAndAnalysisGrids.vb:20, 28); the
    ''' dialog has no count box, so nothing reads it.
    ''' </summary>
    Public ShowCountBox As Boolean
    ''' <summary>
    ''' How the picture selection form was closed: 3 for Continue, 0 for a picture click.
    ''' </summary>
    Public ExitCode As Short
    Public IsOptionApplied As Boolean
    Public CommandText2 As String
    Public IsDialogActive As Boolean
    Public IsConfirmed As Boolean
    ''' <summary>
    ''' True while the explorer chart shows its live output.
    ''' </summary>
    Public live_outpuT As Boolean
    Public bit As Boolean
    Public Arguments(62) As String
#End Region

    ''' <summary>
    ''' Deletes the file when it exists. A path that names no file is left alone.
    ''' </summary>
    Public Sub DeleteFileIfExists(ByVal filePath As String)
        If System.IO.File.Exists(filePath) Then
            System.IO.File.Delete(filePath)
        End If
    End Sub

    ''' <summary>
    ''' Stops a text import that ended with error 991: the work table of the project named by
    ''' nomeTabellaSQL is dropped, as at the end of a completed import, and the wait cursor is
    ''' cleared.
    ''' </summary>
    Public Sub KillProcessAndRunQuery(ByRef nomeTabellaSQL As String)
        ExecuteCommandWithSuffix(nomeTabellaSQL)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs the import of the corpus with the options just set: the source file is normalised,
    ''' cut into segments and words, and the database tables are built from them.
    ''' </summary>
    Public Sub RunAnalysis()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        DatabaseInstaller.RunCorpusPipeline()
        DatabaseInstaller.ProcessSourceText()
        DatabaseInstaller.InstallDatabase()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' First start: writes the configuration file with the two setup files TP and PF3, one per
    ''' line, when both exist; LastScriptError then holds its path. It stays empty when a setup
    ''' file is missing, and the caller then stops.
    ''' </summary>
    Public Sub RunInstaller(ByRef TP As String, ByRef PF3 As String)
        Dim configPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\GALLEFEN 10\TL10_config.gallefen"
        LastScriptError = String.Empty
        If Not System.IO.File.Exists(TP) Or Not System.IO.File.Exists(PF3) Then Exit Sub
        Try
            System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(configPath))
            System.IO.File.WriteAllLines(configPath, New String() {TP, PF3})
            LastScriptError = configPath
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Repaints the main window after a corpus was chosen, so the new state shows at once.
    ''' </summary>
    Public Sub UpdateWorkingStatus()
        My.Forms.MainForm.Refresh()
    End Sub

    ''' <summary>
    ''' Writes the table as text: a line of column names, then one line per row, the values
    ''' separated by separator.
    ''' </summary>
    Public Function DataTableToDelimitedText(ByVal table As DataTable, ByVal separator As Char) As String
        Dim builder As New System.Text.StringBuilder
        Dim j As Integer
        For j = 0 To table.Columns.Count - 1
            If j > 0 Then builder.Append(separator)
            builder.Append(table.Columns(j).ColumnName)
        Next
        builder.Append(vbCrLf)
        For Each row As DataRow In table.Rows
            For j = 0 To table.Columns.Count - 1
                If j > 0 Then builder.Append(separator)
                builder.Append(row(j).ToString)
            Next
            builder.Append(vbCrLf)
        Next
        Return builder.ToString
    End Function

    ''' <summary>
    ''' Saves the table as a tab-separated text file named after reportName and opens it.
    ''' </summary>
    Public Sub ExportTableAs(ByVal table As DataTable, ByVal reportName As String)
        Dim dialog As New SaveFileDialog
        dialog.FileName = Trim(reportName) & ".txt"
        dialog.Filter = "Text files (*.txt)|*.txt"
        dialog.InitialDirectory = DataFolderPath
        If dialog.ShowDialog() <> DialogResult.OK Or dialog.FileName = String.Empty Then
            Cursor.Current = Cursors.Default
            Exit Sub
        End If
        Try
            DeleteFileIfExists(dialog.FileName)
            System.IO.File.WriteAllText(dialog.FileName, DataTableToDelimitedText(table, CChar(vbTab)), System.Text.Encoding.UTF8)
            Cursor.Current = Cursors.Default
            Process.Start(dialog.FileName)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the table as an HTML page with LastError as its heading, under a name made from
    ''' reportName, and opens it.
    ''' </summary>
    Public Sub ShowDataTable(ByVal table As DataTable, ByVal reportName As String)
        If table Is Nothing Then Exit Sub
        Dim dialog As New SaveFileDialog
        dialog.FileName = Trim(reportName) & ".html"
        dialog.Filter = "HTML files (*.html)|*.html"
        dialog.InitialDirectory = DataFolderPath
        If dialog.ShowDialog() <> DialogResult.OK Or dialog.FileName = String.Empty Then
            Cursor.Current = Cursors.Default
            Exit Sub
        End If
        Dim page As New System.Text.StringBuilder
        page.AppendLine("<html>")
        page.AppendLine("<head>")
        page.AppendLine("<META http-equiv=Content-Type content=""text/html; charset=utf-8"">")
        page.AppendLine("<title>" & System.Net.WebUtility.HtmlEncode(LastError) & "</title>")
        page.AppendLine("</head>")
        page.AppendLine("<body>")
        page.AppendLine("<h3>" & System.Net.WebUtility.HtmlEncode(LastError) & "</h3>")
        page.AppendLine("<table border=1 cellpadding=2 cellspacing=0>")
        page.Append("<tr>")
        For Each column As DataColumn In table.Columns
            page.Append("<th>" & System.Net.WebUtility.HtmlEncode(column.ColumnName) & "</th>")
        Next
        page.AppendLine("</tr>")
        For Each row As DataRow In table.Rows
            page.Append("<tr>")
            For Each column As DataColumn In table.Columns
                page.Append("<td>" & System.Net.WebUtility.HtmlEncode(row(column).ToString) & "</td>")
            Next
            page.AppendLine("</tr>")
        Next
        page.AppendLine("</table>")
        page.AppendLine("</body>")
        page.AppendLine("</html>")
        Try
            DeleteFileIfExists(dialog.FileName)
            System.IO.File.WriteAllText(dialog.FileName, page.ToString, System.Text.Encoding.UTF8)
            Cursor.Current = Cursors.Default
            Process.Start(dialog.FileName)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes a labelled square matrix as tab-separated text: a header line of the labels, then
    ''' one line per label with its row of values. Labels and matrix are 1-based; every line ends
    ''' with a tab.
    ''' </summary>
    Public Function FormatDoubleMatrix(ByRef labels() As String, ByRef matrix(,) As Double) As String
        Dim builder As New System.Text.StringBuilder
        Dim count As Integer = labels.Length - 1
        Dim i, j As Integer
        builder.Append(vbTab)
        For j = 1 To count
            builder.Append(labels(j) & vbTab)
        Next
        builder.Append(vbCrLf)
        For i = 1 To count
            builder.Append(labels(i) & vbTab)
            For j = 1 To count
                builder.Append(matrix(i, j).ToString(Globalization.CultureInfo.InvariantCulture) & vbTab)
            Next
            builder.Append(vbCrLf)
        Next
        Return builder.ToString
    End Function

    ''' <summary>
    ''' The same layout as FormatDoubleMatrix for a matrix of counts.
    ''' </summary>
    Public Function FormatLongMatrix(ByRef labels() As String, ByRef matrix(,) As Long) As String
        Dim builder As New System.Text.StringBuilder
        Dim count As Integer = labels.Length - 1
        Dim i, j As Integer
        builder.Append(vbTab)
        For j = 1 To count
            builder.Append(labels(j) & vbTab)
        Next
        builder.Append(vbCrLf)
        For i = 1 To count
            builder.Append(labels(i) & vbTab)
            For j = 1 To count
                builder.Append(matrix(i, j).ToString & vbTab)
            Next
            builder.Append(vbCrLf)
        Next
        Return builder.ToString
    End Function

    ''' <summary>
    ''' Reads tab-separated text into a table: the first line gives the column names (an empty
    ''' name gets the column's number), every later non-empty line a row.
    ''' </summary>
    Public Function ParseDelimitedTable(ByVal text As String) As DataTable
        Dim table As New DataTable
        Dim lines() As String = text.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        If lines.Length = 0 Then Return table
        Dim names() As String = lines(0).Split(CChar(vbTab))
        For j As Integer = 0 To names.Length - 1
            If names(j) = String.Empty Or table.Columns.Contains(names(j)) Then
                table.Columns.Add("Column" & Trim(Str(j)))
            Else
                table.Columns.Add(names(j))
            End If
        Next
        For i As Integer = 1 To lines.Length - 1
            Dim values() As String = lines(i).Split(CChar(vbTab))
            Dim row As DataRow = table.NewRow
            For j As Integer = 0 To Math.Min(values.Length, table.Columns.Count) - 1
                row(j) = values(j)
            Next
            table.Rows.Add(row)
        Next
        Return table
    End Function

    ''' <summary>
    ''' Turns the tag cell of the clicked row into a drop-down list holding the values that query
    ''' returns, with the tag itself selected.
    ''' </summary>
    Public Sub FillComboBoxCell(ByRef grid As DataGridView, ByRef tagText As String, ByRef query As String, ByRef rowNumber As Short)
        Dim values As DataTable = FillDataTable(query)
        Dim cell As New DataGridViewComboBoxCell
        For Each row As DataRow In values.Rows
            If Not cell.Items.Contains(row(0).ToString) Then cell.Items.Add(row(0).ToString)
        Next
        If Not cell.Items.Contains(tagText) Then cell.Items.Add(tagText)
        cell.Value = tagText
        grid.Rows(rowNumber).Cells(1) = cell
    End Sub

    ''' <summary>
    ''' Collects the initial letters of the first column of the grid, in order and without
    ''' repeats, into initials from index 1; index 0 stays empty.
    ''' </summary>
    Public Sub GroupGridByInitial(ByRef grid As DataGridView, ByRef initials() As String)
        Dim found As New List(Of String)
        found.Add(String.Empty)
        For Each row As DataGridViewRow In grid.Rows
            If row.IsNewRow Or row.Cells(0).Value Is Nothing Then Continue For
            Dim initial As String = UCase(Microsoft.VisualBasic.Left(row.Cells(0).Value.ToString, 1))
            If initial <> String.Empty And Not found.Contains(initial) Then found.Add(initial)
        Next
        initials = found.ToArray
    End Sub

End Module
