' Runs a record-count check and a confirmed workflow, then either shows query results in a grid or
' writes them to a user-chosen file. RunButtonClick counts records, asks the user to confirm with
' a Yes/No box whose wording depends on that count and on TimestampBuffer(16), runs
' ReportExporter2.RunMainWorkflow and then refreshes controls, seeds or exports a table, and
' redraws chart 2. BindGridData runs a series of statements, copies a query result into a new
' DataTable whose layout depends on AppUtilities.BlueValue, binds it to DataGrid and hides both
' charts. ExportToFile writes the rows of one query to a file, grouped by a key taken from the
' first column, and then opens the file. All three share state through AppUtilities fields such as
' CommandText, LastErrorCode and BlueValue, so each query is stored in CommandText just before the
' call that runs it.
Imports System.IO
Imports Microsoft.VisualBasic.CompilerServices

Partial Class ChartForm3
    Inherits System.Windows.Forms.Form

    Private Sub RunButtonClick(sender As Object, e As EventArgs) Handles ApplyButton2.Click
        AppUtilities.IsLocked = True
        ReportExporter2.CheckReady()
        Dim count As Integer
        Dim seedTable As DataTable
        Dim answer As Integer
        Dim resultTable As DataTable
        Dim newRow As DataRow
        ' IsLocked was set to True just above, so this exit is taken only when something in
        ' between, such as the CheckReady call, has cleared it.
        If Not AppUtilities.IsLocked Then Exit Sub

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354108074)
        ' TotalBytes is zeroed and passed to ExecuteScalarInt, and the count is then read back
        ' from it as an Integer, so the prompt below reflects this query only.
        AppUtilities.TotalBytes = 0
        AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
        count = CInt(AppUtilities.TotalBytes)
        ' The count picks the prompt and the stored count: at 100 or fewer, StateCodes(1) keeps
        ' the raw count (100 stays 100) and TimestampBuffer(16) becomes 1. Above 100, for example
        ' 101, StateCodes(1) gets Statistics.AdjustCount(101) and the prompt wording depends on
        ' TimestampBuffer(16).
        If count <= 100 Then
            answer = MsgBox(AppUtilities.Messages(1558) & EnvironmentProbe.GetString(-354041185) & AppUtilities.Labels(3) & EnvironmentProbe.GetString(-354083468) & AppUtilities.Messages(1559) & EnvironmentProbe.GetString(-354108159) & Str(count) & EnvironmentProbe.GetString(-354083468) & AppUtilities.Messages(1584) & EnvironmentProbe.GetString(-354108150) & AppUtilities.Messages(1583) & EnvironmentProbe.GetString(-354108150) & AppUtilities.Messages(1582), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
            AppUtilities.StateCodes(1) = count
            AppUtilities.TimestampBuffer(16) = 1
        Else
            ' A stored value of 2 keeps its own message and stays 2. Any other value gets a
            ' different message and separator and is reset to 1, so the flag only ever ends this
            ' block as 1 or 2.
            If AppUtilities.TimestampBuffer(16) = 2 Then
                answer = MsgBox(AppUtilities.Messages(1558) & EnvironmentProbe.GetString(-354041185) & AppUtilities.Labels(3) & EnvironmentProbe.GetString(-354083468) & AppUtilities.Messages(1559) & EnvironmentProbe.GetString(-354108159) & Str(count) & EnvironmentProbe.GetString(-354083468) & AppUtilities.Messages(1584) & EnvironmentProbe.GetString(-354108150) & AppUtilities.Messages(1585) & EnvironmentProbe.GetString(-354108150) & AppUtilities.Messages(1582), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                AppUtilities.TimestampBuffer(16) = 2
            Else
                answer = MsgBox(AppUtilities.Messages(1558) & EnvironmentProbe.GetString(-354041185) & AppUtilities.Labels(3) & EnvironmentProbe.GetString(-354083468) & AppUtilities.Messages(1559) & EnvironmentProbe.GetString(-354108159) & Str(count) & EnvironmentProbe.GetString(-354083468) & AppUtilities.Messages(1584) & EnvironmentProbe.GetString(-354108132) & AppUtilities.Messages(1586) & EnvironmentProbe.GetString(-354108150) & AppUtilities.Messages(1582), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                AppUtilities.TimestampBuffer(16) = 1
            End If
            AppUtilities.StateCodes(1) = Statistics.AdjustCount(count)
        End If
        ' Answering No stops here, after StateCodes(1) and TimestampBuffer(16) have already been
        ' updated, so those shared values change even when nothing runs.
        If answer = MsgBoxResult.No Then Exit Sub

        ' These two shared values are stored immediately before RunMainWorkflow, so any change to
        ' them must stay ahead of that call.
        AppUtilities.TopMargin = 7
        AppUtilities.LevelIndex = 4
        ReportExporter2.RunMainWorkflow()
        ' An error code of 999 after the workflow skips every follow-up step and is reset to 0, so
        ' later checks of LastErrorCode start from zero.
        If AppUtilities.LastErrorCode = 999 Then
            AppUtilities.LastErrorCode = 0
        Else
            InitializeControls()
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354108128)
            resultTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' The follow-up table step runs only for row counts from 11 to 200 inclusive: 10 or
            ' 201 rows skip it, while 11 and 200 rows take it.
            If resultTable.Rows.Count > 10 And resultTable.Rows.Count < 201 Then
                ' When the named table already exists, the spanning-tree export runs. Otherwise a
                ' statement runs first, and then a two-column seed table with one row per result
                ' row is bulk-copied into that same named table.
                If AppUtilities.TableExists(EnvironmentProbe.GetString(-354068879)) Then
                    ReportExport.ExportSpanningTree()
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354099258)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    seedTable = New DataTable
                    seedTable.Columns.Add(EnvironmentProbe.GetString(-354061972))
                    seedTable.Columns.Add(EnvironmentProbe.GetString(-354029601))
                    For _rowIndex = 0 To resultTable.Rows.Count - 1
                        newRow = seedTable.NewRow()
                        ' Rows are numbered from 1, so a result of 12 rows yields ids 1 to 12,
                        ' each with the same constant text in the second column.
                        newRow(EnvironmentProbe.GetString(-354061972)) = _rowIndex + 1
                        newRow(EnvironmentProbe.GetString(-354029601)) = EnvironmentProbe.GetString(-354041232)
                        seedTable.Rows.Add(newRow)
                    Next
                    AppUtilities.BulkCopyValue(seedTable, EnvironmentProbe.GetString(-354068879))
                End If
            End If
            InitializeChart2()
            ' Chart 2 is initialized a second time when the first four characters of the main
            ' title, upper-cased, match a fixed string. Strings.Left returns the whole title when
            ' it is shorter than four characters.
            If UCase(Strings.Left(PrimaryChart.PeString.MainTitle, 4)) = EnvironmentProbe.GetString(-354108287) Then
                InitializeChart2()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Produces the grid view: it optionally reshapes data with statements, reads the result,
    ''' formats it into string or typed columns, and swaps the grid in for the charts.
    ''' </summary>
    Private Sub BindGridData()
        Dim output As DataTable
        Dim source As DataTable = New DataTable
        output = New DataTable
        AppUtilities.LastErrorCode = 0
        Cursor.Current = Cursors.WaitCursor
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354108268)
        Dim row, altRow As DataRow
        Dim statement As String
        Dim columnCount As Integer
        ' Only the column count of this result is used. With 4 or fewer columns and BlueValue not
        ' equal to 1, a block of statements runs, bracketed by the same conditional update before
        ' and after.
        Dim schema As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        columnCount = schema.Columns.Count
        If columnCount <= 4 And Not (AppUtilities.BlueValue = 1) Then
            statement = EnvironmentProbe.GetString(-354108338)
            AppUtilities.RunConditionalUpdate(statement)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354108326)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354107493)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354107563)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354107662)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            statement = EnvironmentProbe.GetString(-354108338)
            AppUtilities.RunConditionalUpdate(statement)
        End If
        ' This conditional update and one of two statements, chosen by BlueValue, run on every
        ' call, whether or not the block above ran.
        statement = EnvironmentProbe.GetString(-354107802)
        AppUtilities.RunConditionalUpdate(statement)
        If Not (AppUtilities.BlueValue = 1) Then
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354107791)
        Else
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354115115)
        End If
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' The non-Blue layout has five columns, with the second typed from a type name. Source
        ' columns are copied by position 0 to 4, so the query must return at least five columns in
        ' that order.
        If Not (AppUtilities.BlueValue = 1) Then
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354115155)
            source = AppUtilities.FillDataTable(AppUtilities.CommandText)
            output.Columns.Add(EnvironmentProbe.GetString(-354115373))
            output.Columns.Add(EnvironmentProbe.GetString(-354115359), System.Type.GetType(EnvironmentProbe.GetString(-354075031)))
            output.Columns.Add(EnvironmentProbe.GetString(-354115349))
            output.Columns.Add(EnvironmentProbe.GetString(-354115452))
            output.Columns.Add(EnvironmentProbe.GetString(-354115446))
            For _rowIndex = 0 To source.Rows.Count - 1
                row = output.NewRow()
                row(EnvironmentProbe.GetString(-354115373)) = source.Rows(_rowIndex)(0)
                row(EnvironmentProbe.GetString(-354115359)) = source.Rows(_rowIndex)(1)
                ' Each value is formatted with a format string, then one substring is replaced by
                ' another. The result goes into a column added by name only, which DataTable types
                ' as String.
                row(EnvironmentProbe.GetString(-354115349)) = Replace(Format(source.Rows(_rowIndex)(2), EnvironmentProbe.GetString(-354025613)), EnvironmentProbe.GetString(-354028885), EnvironmentProbe.GetString(-354028877))
                row(EnvironmentProbe.GetString(-354115452)) = Replace(Format(source.Rows(_rowIndex)(3), EnvironmentProbe.GetString(-354025613)), EnvironmentProbe.GetString(-354028885), EnvironmentProbe.GetString(-354028877))
                row(EnvironmentProbe.GetString(-354115446)) = source.Rows(_rowIndex)(4)
                output.Rows.Add(row)
            Next
        Else
            If AppUtilities.Labels(1) <> EnvironmentProbe.GetString(-354064321) Then
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354115432)
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354115432)
            End If
            source = AppUtilities.FillDataTable(AppUtilities.CommandText)
            output.Columns.Add(EnvironmentProbe.GetString(-354114589))
            output.Columns.Add(EnvironmentProbe.GetString(-354114570), System.Type.GetType(EnvironmentProbe.GetString(-354075031)))
            output.Columns.Add(EnvironmentProbe.GetString(-354115349))
            ' The Blue layout copies only three source columns by position, into three output
            ' columns.
            For _rowIndex = 0 To source.Rows.Count - 1
                altRow = output.NewRow()
                altRow(EnvironmentProbe.GetString(-354114589)) = source.Rows(_rowIndex)(0)
                altRow(EnvironmentProbe.GetString(-354114570)) = source.Rows(_rowIndex)(1)
                altRow(EnvironmentProbe.GetString(-354115349)) = Replace(Format(source.Rows(_rowIndex)(2), EnvironmentProbe.GetString(-354025613)), EnvironmentProbe.GetString(-354028885), EnvironmentProbe.GetString(-354028877))
                output.Rows.Add(altRow)
            Next
        End If

        ' The data source is cleared before Rows.Clear because DataGridView does not allow
        ' clearing rows while the grid is bound. The grid stays hidden during rebinding.
        DataGrid.DataSource = Nothing
        DataGrid.Rows.Clear()
        DataGrid.Visible = False
        DataGrid.DataSource = output
        ' Column indexes follow the order of the output table. Columns 3 and 4 exist only in the
        ' non-Blue layout, which is why they are styled only in that branch.
        DataGrid.Columns(0).Width = 250
        If Not (AppUtilities.BlueValue = 1) Then
            DataGrid.Columns(2).DefaultCellStyle.Format = EnvironmentProbe.GetString(-354025613)
            DataGrid.Columns(3).DefaultCellStyle.Format = EnvironmentProbe.GetString(-354025613)
            DataGrid.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGrid.Columns(4).Width = 800
        Else
            DataGrid.Columns(2).DefaultCellStyle.Format = EnvironmentProbe.GetString(-354025613)
        End If
        DataGrid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGrid.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Freezing column 0 keeps it in view when the 800-pixel column in the five-column layout
        ' forces horizontal scrolling.
        DataGrid.Columns(0).Frozen = True
        DataGrid.Visible = True
        DataGrid.Refresh()
        ' Showing the panel and hiding both charts makes the grid replace the chart view, so
        ' callers that return to charts must show them again.
        MarginPanel.Visible = True
        PrimaryChart.Visible = False
        SecondaryChart.Visible = False
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ExportToFile()
        Dim nextKey As String = Nothing
        Dim writer As StreamWriter
        Dim table As DataTable
        Dim dialog As SaveFileDialog
        Dim baseName As String
        Dim lastIndex As Integer
        Dim previousKey As String
        Dim current As Integer
        Dim fileName As String
        ' Export is not available when BlueValue is 1. The method returns before the cursor or
        ' LastErrorCode is touched.
        If AppUtilities.BlueValue = 1 Then Exit Sub

        AppUtilities.LastErrorCode = 0
        Cursor.Current = Cursors.WaitCursor
        ' The default file name is DomainName, plus a separator and Labels(3) when Labels(1)
        ' equals a fixed string. The same baseName is also written into two header lines below.
        If AppUtilities.Labels(1) <> EnvironmentProbe.GetString(-354064321) Then
            baseName = AppUtilities.DomainName
        Else
            baseName = AppUtilities.DomainName
            baseName = baseName & EnvironmentProbe.GetString(-354029368) & AppUtilities.Labels(3)
        End If
        fileName = baseName & EnvironmentProbe.GetString(-354114565)
        dialog = New SaveFileDialog
        dialog.FileName = fileName
        dialog.Filter = EnvironmentProbe.GetString(-354109448)
        dialog.Title = EnvironmentProbe.GetString(-354109545)
        dialog.InitialDirectory = AppUtilities.DataFolderPath
        ' The method returns when the dialog is not confirmed with OK or when it returns an empty
        ' file name.
        If Not dialog.ShowDialog() = DialogResult.OK Or dialog.FileName = String.Empty Then Exit Sub

        ' The existing file is deleted first, so opening the writer in append mode still starts
        ' from an empty file.
        AppUtilities.DeleteFileIfExists((dialog.FileName))
        writer = New StreamWriter(dialog.FileName, True)
        Using writer
            writer.WriteLine(EnvironmentProbe.GetString(-354110589))
            writer.WriteLine(EnvironmentProbe.GetString(-354114662) & baseName & EnvironmentProbe.GetString(-354109521))
            writer.WriteLine(EnvironmentProbe.GetString(-354114740) & baseName & EnvironmentProbe.GetString(-354114712))
            writer.WriteLine(EnvironmentProbe.GetString(-354110956))
            writer.WriteLine(EnvironmentProbe.GetString(-354110956))
            writer.WriteLine(EnvironmentProbe.GetString(-354114782))
            writer.WriteLine(EnvironmentProbe.GetString(-354110956))
            writer.WriteLine(EnvironmentProbe.GetString(-354114827))
            writer.WriteLine(EnvironmentProbe.GetString(-354110956))
            ' Rows are grouped by a key computed from column 0 through a late-bound Strings
            ' member. The query is expected to return rows of the same key next to each other,
            ' since only adjacent rows are compared.
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354114917)
            table = AppUtilities.FillDataTable(AppUtilities.CommandText)
            lastIndex = table.Rows.Count - 1
            previousKey = Nothing
            For _rowIndex = 0 To lastIndex
                ' A group header block is written whenever this row's key differs from the key of
                ' the previous row. For the first row the comparison is made against the initial
                ' Nothing.
                If NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetString(-354037125), New Object() {table.Rows(_rowIndex)(0)}, Nothing, Nothing, Nothing) <> previousKey Then
                    writer.WriteLine(EnvironmentProbe.GetString(-354110956))
                    writer.WriteLine(EnvironmentProbe.GetString(-354114083) & NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetString(-354037125), New Object() {table.Rows(_rowIndex)(0)}, Nothing, Nothing, Nothing) & EnvironmentProbe.GetString(-354114051))
                    writer.WriteLine(EnvironmentProbe.GetString(-354110956))
                    writer.WriteLine(EnvironmentProbe.GetString(-354114162))
                    writer.WriteLine(EnvironmentProbe.GetString(-354114139))
                    writer.WriteLine(EnvironmentProbe.GetString(-354110956))
                End If
                previousKey = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetString(-354037125), New Object() {table.Rows(_rowIndex)(0)}, Nothing, Nothing, Nothing)
                ' For the last row there is no next row, so nextKey is its own key and previousKey
                ' becomes the key of the row before, when there is one.
                current = _rowIndex
                If current < lastIndex Then
                    nextKey = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetString(-354037125), New Object() {table.Rows(_rowIndex + 1)(0)}, Nothing, Nothing, Nothing)
                ElseIf current = lastIndex Then
                    nextKey = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetString(-354037125), New Object() {table.Rows(_rowIndex)(0)}, Nothing, Nothing, Nothing)
                    If _rowIndex > 0 Then previousKey = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetString(-354037125), New Object() {table.Rows(_rowIndex - 1)(0)}, Nothing, Nothing, Nothing)
                End If
                ' Worked example with keys A, A, B: row 0 has previous A and next A and gets the
                ' continuing format. Row 1 has previous A and next B and gets the closing format
                ' plus a close line. Row 2 opens a new header, is the last row, and gets the
                ' closing format.
                If previousKey = nextKey Then
                    If Not _rowIndex = lastIndex Then
                        writer.WriteLine(EnvironmentProbe.GetString(-354114364) & Format(table.Rows(_rowIndex)(1), EnvironmentProbe.GetString(-354025613)) & EnvironmentProbe.GetString(-354114331) & Str(table.Rows(_rowIndex)(2)) & EnvironmentProbe.GetString(-354114419) & table.Rows(_rowIndex)(3) & EnvironmentProbe.GetString(-354114389))
                    Else
                        writer.WriteLine(EnvironmentProbe.GetString(-354114491) & Format(table.Rows(_rowIndex)(1), EnvironmentProbe.GetString(-354025613)) & EnvironmentProbe.GetString(-354114446) & Str(table.Rows(_rowIndex)(2)) & EnvironmentProbe.GetString(-354114499) & table.Rows(_rowIndex)(3) & EnvironmentProbe.GetString(-354113538))
                    End If
                Else
                    writer.WriteLine(EnvironmentProbe.GetString(-354114491) & Format(table.Rows(_rowIndex)(1), EnvironmentProbe.GetString(-354025613)) & EnvironmentProbe.GetString(-354114446) & Str(table.Rows(_rowIndex)(2)) & EnvironmentProbe.GetString(-354114499) & table.Rows(_rowIndex)(3) & EnvironmentProbe.GetString(-354113538))
                End If
                ' After the last row, the group close line is written and the loop exits. This
                ' also skips the look-ahead below, which would read past the last row.
                If _rowIndex = lastIndex Then
                    writer.WriteLine(EnvironmentProbe.GetString(-354113641))
                    Exit For
                End If
                ' A close line ends the group when the next row's key differs from this row's key.
                If NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetString(-354037125), New Object() {table.Rows(_rowIndex + 1)(0)}, Nothing, Nothing, Nothing) <> previousKey Then
                    writer.WriteLine(EnvironmentProbe.GetString(-354113641))
                End If
            Next
            ' The footer is written even when the query returns no rows, in which case the file
            ' holds only the fixed header lines and this footer.
            writer.WriteLine(EnvironmentProbe.GetString(-354113626))
        End Using
        ' The Using block has already closed the writer, so the finished file is complete on disk
        ' when its path is handed to Process.Start.
        Process.Start(dialog.FileName)
        Cursor.Current = Cursors.Default
    End Sub

End Class
