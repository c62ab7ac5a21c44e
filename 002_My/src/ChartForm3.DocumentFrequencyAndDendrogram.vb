' Builds three analysis outputs for the chart form from database query results: an HTML page
' listing words with their codes, an HTML dendrogram report produced by the multidendrograms
' clustering library, and a normalised distance vector passed to HierarchicalClustering.Cluster.
' Every query goes through the shared AppUtilities.CommandText field, and scalar or count results
' come back through AppUtilities.FileSizeBytes. Each query therefore follows the same order: set
' CommandText, zero FileSizeBytes, then call the helper. Both exporters share the same tail:
' assemble one HTML string, delete any existing target file, write the string and open the file
' with its associated application.
Imports System.IO
Imports Microsoft.VisualBasic.CompilerServices
Imports multidendrograms

Partial Friend NotInheritable Class ChartForm3
    Inherits Form

#Region "DOCFREQ_webreader"
    ''' <summary>
    ''' Asks for a target file, then collects word/code pairs from several queries into two parallel
    ''' arrays. Each pair is appended to the HTML string in the same pass. The output is written and
    ''' opened only if the dialog returns OK with a non-empty name; otherwise the method ends before
    ''' any query runs.
    ''' </summary>
    Private Sub ExportReport6()
        Dim extratext1 As String
        Dim n_words As Integer
        Dim words(), word_codes() As String
        Dim tabs As System.Data.DataTable
        Dim save_data As SaveFileDialog
        Dim arr_lengt As Integer
        Dim tabs_K, dummy As System.Data.DataTable
        Dim start_pos As Short
        Dim upper As Integer
        Dim lower As Short
        Dim empty_count As Integer
        Dim parts() As String
        Dim provv_number As String
        ' Extension shared by the default file name and the dialog filter, so both always agree.
        Dim ext As String = EnvironmentProbe.dgh(-354110465)
        Dim TOt_arr As Integer
        Dim file_name As String = UCase(AppUtilities.DomainName) & ".DOCFREQ" & ext
        save_data = New SaveFileDialog()
        save_data.FileName = file_name
        save_data.Filter = EnvironmentProbe.dgh(-353899580) & ext
        save_data.Title = EnvironmentProbe.dgh(-354143321)
        save_data.InitialDirectory = AppUtilities.DataFolderPath
        Dim loc_path, extratext2, extratext4 As String
        ' Or evaluates both sides, which is harmless here because FileName is only read.
        If save_data.ShowDialog() <> DialogResult.OK Or save_data.FileName = String.Empty Then
            Windows.Forms.Cursor.Current = Cursors.Default : Exit Sub
        Else
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
        End If
        ' The common application data temp folder path is embedded in the page markup built below.
        loc_path = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\temp"
        ' The inline CSS is assembled piece by piece; the page head and the resource text follow
        ' it.
        extratext1 = "<style>"
        extratext1 = extratext1 & "table {"
        extratext1 = extratext1 & "font-size:12px; "
        extratext1 = extratext1 & "font-family:Verdana; "
        extratext1 = extratext1 & "white-space: nowrap;"
        extratext1 = extratext1 & "width: 100 %;"
        extratext1 = extratext1 & "table_layout: fixed;"
        extratext1 = extratext1 & "}"
        extratext1 = extratext1 & "</style>"
        extratext1 = extratext1 & "<head> <meta charset="" utf-8 "" /></head>"
        extratext2 = Resources2.ResourceString44()
        extratext1 = extratext1 & EnvironmentProbe.dgh(-354026867) & extratext2 & EnvironmentProbe.dgh(-354026867)
        extratext1 = extratext1 & EnvironmentProbe.dgh(-354140986) & loc_path & EnvironmentProbe.dgh(-354140964)
        extratext1 = extratext1 & EnvironmentProbe.dgh(-353899036)
        extratext1 = extratext1 & EnvironmentProbe.dgh(-353899101)
        extratext1 = extratext1 & EnvironmentProbe.dgh(-353899517)
        tabs_K = New System.Data.DataTable()
        dummy = New System.Data.DataTable()
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353899494)
        AppUtilities.FileSizeBytes = 0
        ' This scalar result lands in FileSizeBytes but is overwritten by the next scalar query
        ' before anything reads it.
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353898552)
        tabs_K = AppUtilities.FillDataTable(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353898502)
        AppUtilities.FileSizeBytes = 0
        ' This count sizes both the first block of the arrays and the query bounds: upper and
        ' arr_lengt both start from it.
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        upper = CInt(AppUtilities.FileSizeBytes)
        arr_lengt = CInt(AppUtilities.FileSizeBytes)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354105629)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        TOt_arr = arr_lengt
        ' The capacity is twice the first count plus the second count. With 40 and 15 that gives
        ' 95, and ReDim to 95 yields 96 slots because VB bounds are inclusive.
        arr_lengt = CInt(arr_lengt + arr_lengt + AppUtilities.FileSizeBytes)
        ReDim words(arr_lengt)
        ReDim word_codes(arr_lengt)
        ' Copies the first block from tabs_K at indexes 0 to TOt_arr-1. A DBNull word stops the
        ' copy early and leaves the later slots Nothing.
        For _rowIndex = 0 To TOt_arr - 1
            If tabs_K.Rows(_rowIndex)(0) Is DBNull.Value Then
                Exit For
            End If
            words(_rowIndex) = Trim(CStr(tabs_K.Rows(_rowIndex)(0)))
            word_codes(_rowIndex) = Trim(CStr(tabs_K.Rows(_rowIndex)(1)))
        Next
        ' The second block starts right after the first. Both branches below leave lower one less
        ' than upper, e.g. a count of 40 gives lower 39 and upper 40.
        start_pos = CShort(TOt_arr)
        lower = CShort(upper - 1)
        If AppUtilities.BlueValue = 1 Then
            upper = start_pos
            lower = CShort(start_pos - 1)
        End If
        ' The bounds are formatted with Str, which puts a leading space before non-negative
        ' numbers; Trim removes it before concatenation.
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353898580) & Trim(Str(lower)) & EnvironmentProbe.dgh(-353898655) & Trim(Str(upper)) & EnvironmentProbe.dgh(-353898795) & Trim(Str(lower)) & EnvironmentProbe.dgh(-354117844)
        dummy = AppUtilities.FillDataTable(AppUtilities.CommandText)
        For _rowIndex = 0 To dummy.Rows.Count - 1
            ' Rows from this query are written from start_pos on. Words are upper-cased and codes
            ' get a fixed prefix, so they stay distinct from the first block's codes.
            words(_rowIndex + start_pos) = UCase(Trim(CStr(dummy.Rows(_rowIndex)(0))))
            word_codes(_rowIndex + start_pos) = EnvironmentProbe.dgh(-354032569) & Trim(CStr(dummy.Rows(_rowIndex)(1)))
        Next
        ' Emits one HTML fragment per filled slot and stops at the first Nothing, so a gap left by
        ' the DBNull exit above hides every later entry.
        For _rowIndex = 0 To words.Length
            If IsNothing(words(_rowIndex)) Then
                Exit For
            End If
            extratext1 = extratext1 & EnvironmentProbe.dgh(-354144067) & words(_rowIndex) & EnvironmentProbe.dgh(-353898867) & Trim(word_codes(_rowIndex)) & EnvironmentProbe.dgh(-353898856)
        Next
        empty_count = 0
        For _rowIndex = 0 To words.Length - 1
            ' For a String, = Nothing is true for an empty string as well, so both null and ""
            ' slots are counted as empty.
            If words(_rowIndex) Is Nothing Or words(_rowIndex) = Nothing Then
                empty_count = empty_count + 1
            End If
        Next
        ' n_words becomes the next write index. This assumes the filled slots are contiguous from
        ' 0. Example: 96 slots with 60 empty gives index 36.
        n_words = words.Length - empty_count
        tabs = New System.Data.DataTable()
        ' BlueValue selects how the third block is read. With 0, each row holds
        ' semicolon-separated words sharing one code. Otherwise, each row holds one word and a
        ' numeric code.
        If AppUtilities.BlueValue = 0 Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353898836)
            tabs = AppUtilities.FillDataTable(AppUtilities.CommandText)
            For _rowIndex = 0 To tabs.Rows.Count - 1
                Dim provv_text As String = Trim(CStr(tabs.Rows(_rowIndex)(0)))
                ' Every part of a split row gets its own slot, with the row's code upper-cased. A
                ' row "a;b;c" therefore consumes three slots.
                parts = provv_text.Split(";"c)
                For _columnIndex = 0 To parts.Length - 1
                    words(n_words) = Trim(parts(_columnIndex))
                    word_codes(n_words) = UCase(Trim(CStr(tabs.Rows(_rowIndex)(1))))
                    ' A word equal to its own code, ignoring case, gets a fixed suffix so the word
                    ' and the code never read the same.
                    If UCase(words(n_words)) = UCase(word_codes(n_words)) Then
                        words(n_words) = words(n_words) & EnvironmentProbe.dgh(-354029368)
                    End If
                    ' Only the very last pair, the last part of the last row, gets the closing
                    ' fragment; every earlier pair gets the separator fragment.
                    If _rowIndex = tabs.Rows.Count - 1 And _columnIndex = parts.Length - 1 Then
                        extratext1 = extratext1 & EnvironmentProbe.dgh(-354144067) & words(n_words) & EnvironmentProbe.dgh(-353898867) & Trim(word_codes(n_words)) & EnvironmentProbe.dgh(-353898918)
                    Else
                        extratext1 = extratext1 & EnvironmentProbe.dgh(-354144067) & words(n_words) & EnvironmentProbe.dgh(-353898867) & Trim(word_codes(n_words)) & EnvironmentProbe.dgh(-353898856)
                    End If
                    n_words = n_words + 1
                Next
            Next
        Else
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353898899)
            tabs = AppUtilities.FillDataTable(AppUtilities.CommandText)
            For _rowIndex = 0 To tabs.Rows.Count - 1
                words(n_words) = Trim(CStr(tabs.Rows(_rowIndex)(0)))
                ' Str on the numeric column adds a leading space for non-negative values. Trim
                ' removes it before the same prefix used for the second block is added.
                provv_number = Str(tabs.Rows(_rowIndex)(1))
                provv_number = EnvironmentProbe.dgh(-354032569) & Trim(provv_number)
                word_codes(n_words) = provv_number
                If UCase(words(n_words)) = UCase(word_codes(n_words)) Then
                    words(n_words) = words(n_words) & EnvironmentProbe.dgh(-354029368)
                End If
                If _rowIndex = tabs.Rows.Count - 1 Then
                    extratext1 = extratext1 & EnvironmentProbe.dgh(-354144067) & words(n_words) & EnvironmentProbe.dgh(-353898867) & Trim(word_codes(n_words)) & EnvironmentProbe.dgh(-353898918)
                Else
                    extratext1 = extratext1 & EnvironmentProbe.dgh(-354144067) & words(n_words) & EnvironmentProbe.dgh(-353898867) & Trim(word_codes(n_words)) & EnvironmentProbe.dgh(-353898856)
                End If
                n_words = n_words + 1
            Next
        End If
        ' Closes the generated section and appends the trailing resource text.
        extratext1 = extratext1 & EnvironmentProbe.dgh(-353906281)
        extratext4 = Resources2.ResourceString14()
        extratext1 = extratext1 & EnvironmentProbe.dgh(-354026867) & extratext4
        ' apro file
        Try
            ' The file is deleted first because the StreamWriter below opens in append mode;
            ' without the delete, an existing report would be extended instead of replaced.
            AppUtilities.DeleteFileIfExists(save_data.FileName)
            Using sw As StreamWriter = New StreamWriter(save_data.FileName, True)
                'Write line of text
                sw.WriteLine(extratext1)
                'Close the file
                sw.Close()
                Windows.Forms.Cursor.Current = Cursors.Default
                ' Opens the written report with whatever application the system associates with
                ' its extension. Any failure in this block is only reported in a message box.
                Process.Start(save_data.FileName)
            End Using

        Catch Exx As Exception
            MessageBox.Show(Exx.Message)
        Finally
        End Try
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Prepares working tables in the database, builds a sparse proximity list from a co-occurrence
    ''' matrix query, and clusters it with multidendrograms. It then turns the resulting tree into
    ''' an HTML report. The same two names passed to RunConditionalUpdate at the start are passed
    ''' again on both exit paths that follow clustering.
    ''' </summary>
    Private Sub ExportDendrogram()
        Dim extratext1, extratext2, extratext4, loc_path As String
        Dim used_words, nf, arr_lengt, prox_count, nns As Integer
        Dim prox() As proximity_record
        Dim save_data As SaveFileDialog
        Dim myDataTable, lns, tips, small As DataTable
        Dim newRow As DataRow
        Dim dendrogram As dendrogram_node_record()
        Dim temp_row As DataRow
        Dim late_args As Object()
        Dim late_copy As Boolean()
        Dim late_result As Object
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353901553))
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353906267)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353900652)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        ' Section labels are stored from index 1; index 0 stays Nothing.
        Dim sections As DataTable = AppUtilities.FillDataTable(EnvironmentProbe.dgh(-353906326))
        Dim sections_count As Integer = sections.Rows.Count
        Dim section_names(sections_count) As String
        For _rowIndex = 0 To sections_count - 1
            temp_row = sections.Rows(_rowIndex)
            late_args = New Object() {temp_row(0)}
            late_copy = New Boolean() {True}
            ' Calls a Strings method by name with late binding. The copy-back flag lets a ByRef
            ' change to the argument be written back into the source row.
            late_result = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.dgh(-354037125), late_args, Nothing, Nothing, late_copy)
            If late_copy(0) Then temp_row(0) = late_args(0)
            section_names(_rowIndex + 1) = CStr(late_result)
        Next
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354068574))
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353906374)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354083417)
        tips = AppUtilities.FillDataTable(AppUtilities.CommandText)
        myDataTable = New DataTable
        myDataTable.Columns.Add("row")
        myDataTable.Columns.Add("column")
        myDataTable.Columns.Add("value")
        ' Converts the dense result into row/column/value triples. Rows are numbered from 1, and
        ' data columns start at ordinal 1, so column 0 is skipped.
        For _rowIndex = 0 To tips.Rows.Count - 1
            For _columnIndex = 1 To tips.Columns.Count - 1
                ' Skips the diagonal: row index r maps to item r+1, the same number as its own
                ' column. DBNull and non-positive cells are also left out.
                If Not _columnIndex = _rowIndex + 1 Then
                    If Not (IsDBNull(tips.Rows(_rowIndex)(_columnIndex))) Then
                        If tips.Rows(_rowIndex)(_columnIndex) > 0 Then
                            newRow = myDataTable.NewRow()
                            newRow("row") = _rowIndex + 1 : newRow("column") = _columnIndex : newRow("value") = tips.Rows(_rowIndex)(_columnIndex)
                            myDataTable.Rows.Add(newRow)
                        End If
                    End If
                End If
            Next
        Next
        ' The triples are bulk-copied into the same target named in the RunConditionalUpdate calls
        ' before and after.
        AppUtilities.BulkCopyValue(myDataTable, EnvironmentProbe.dgh(-354068574))
        AppUtilities.StatusText = EnvironmentProbe.dgh(-353906512)
        Dim ext As String = EnvironmentProbe.dgh(-354110465)
        Dim file_name As String = AppUtilities.StatusText & ext
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        save_data = New SaveFileDialog()
        save_data.FileName = file_name
        save_data.Filter = EnvironmentProbe.dgh(-353899580) & ext
        save_data.Title = EnvironmentProbe.dgh(-354143321)
        save_data.InitialDirectory = AppUtilities.DataFolderPath
        ' Cancelling here returns after the bulk copy, without the cleanup updates at the end of
        ' the method.
        If save_data.ShowDialog() <> System.Windows.Forms.DialogResult.OK Or save_data.FileName = String.Empty Then
            Windows.Forms.Cursor.Current = Cursors.Default : Exit Sub
        Else    ' changes cursor ather all the program must wait
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
        End If
        used_words = 0
        nf = 0
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353906623)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        used_words = CInt(AppUtilities.FileSizeBytes)
        arr_lengt = 0
        ' VB bounds are inclusive, so a count of n gives an (n+1)×(n+1) matrix, and the 1-based
        ' item numbers from the query index it directly.
        Dim matrix(used_words, used_words) As Double
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353905787)
        lns = AppUtilities.FillDataTable(AppUtilities.CommandText)
        For _rowIndex = 0 To lns.Rows.Count - 1
            ' AndAlso is needed here so the > 0 comparison never runs on DBNull. arr_lengt counts
            ' accepted rows and sizes the sparse arrays below.
            If Not IsDBNull(lns.Rows(_rowIndex)(2)) AndAlso lns.Rows(_rowIndex)(2) > 0 Then
                matrix(CInt(lns.Rows(_rowIndex)(0)), CInt(lns.Rows(_rowIndex)(1))) = CDbl(lns.Rows(_rowIndex)(2))
                arr_lengt = arr_lengt + 1
            End If
        Next
        Dim row_idx(arr_lengt) As Integer, col_idx(arr_lengt) As Integer, cell_val(arr_lengt) As Double
        ' A row-major scan yields triples sorted by row, then column. Repeated pairs from lns
        ' collapse into one cell, so nf never exceeds arr_lengt.
        For _rowIndex = 0 To used_words
            For _columnIndex = 0 To used_words
                If matrix(_rowIndex, _columnIndex) > 0 Then
                    row_idx(nf) = _rowIndex : col_idx(nf) = _columnIndex : cell_val(nf) = matrix(_rowIndex, _columnIndex)
                    nf = nf + 1
                End If
            Next
        Next
        ' Labels and stem sizes are stored 1-based, matching the item numbers used in the matrix.
        Dim listword(used_words) As String
        Dim tyou_arr(used_words) As Integer
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353905977)
        small = AppUtilities.FillDataTable(AppUtilities.CommandText)
        For _rowIndex = 0 To small.Rows.Count - 1
            temp_row = small.Rows(_rowIndex)
            late_args = New Object() {temp_row(0)}
            late_copy = New Boolean() {True}
            late_result = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.dgh(-354037125), late_args, Nothing, Nothing, late_copy)
            If late_copy(0) Then temp_row(0) = late_args(0)
            listword(_rowIndex + 1) = CStr(late_result)
            tyou_arr(_rowIndex + 1) = CInt(small.Rows(_rowIndex)(1))
        Next
        nns = used_words
        ' adainit is paired with adafinal further down. After each clustering attempt the library
        ' is finalised and re-initialised, so the next call starts from a fresh state.
        ada_multidendrograms_pkg.adainit()
        prox_count = 0
        ' With nf = 0, ReDim to -1 produces an empty array.
        ReDim prox(nf - 1)
        For _rowIndex = 0 To nf - 1
            prox(_rowIndex) = New proximity_record
            prox(_rowIndex).index1 = row_idx(_rowIndex)
            prox(_rowIndex).index2 = col_idx(_rowIndex)
            prox(_rowIndex).value = cell_val(_rowIndex)
            ' prox_count ends up as the largest item number referenced by any proximity. Example:
            ' pairs (1,3) and (4,2) give 4.
            If prox(_rowIndex).index1 > prox_count Then
                prox_count = prox(_rowIndex).index1
            End If
            If prox(_rowIndex).index2 > prox_count Then
                prox_count = prox(_rowIndex).index2
            End If
        Next
        'Build Labels array
        Dim NN_D As Integer = nns
        ' Index 0 of labels and stemSize copies the unused slot 0 of listword and tyou_arr.
        Dim labels(nns) As String
        Dim stemSize(nns) As Integer
        For _rowIndex = 0 To nns
            stemSize(_rowIndex) = tyou_arr(_rowIndex)
            labels(_rowIndex) = listword(_rowIndex)
        Next

        ' Integer option codes passed straight to hierarchical_clustering, together with zero
        ' noise.
        Dim linkage As Integer = 2
        Dim affinity As Integer = 2
        Dim transform As Integer = 8
        Dim noise As Double = 0.00
        Dim dendro_tree As ItemTable
        Dim linkage_test As String
        Try
            dendrogram =
                multidendrograms_pkg.hierarchical_clustering(prox, prox.Length, prox_count, linkage, affinity, transform, noise)
            dendro_tree = New ItemTable(NN_D, labels, stemSize)
            For _rowIndex = 0 To dendrogram.Length - 1
                ' Links each returned node to its parent in the item table, which builds the tree
                ' structure that is saved next.
                dendro_tree.Select(dendrogram(_rowIndex).node_id, dendrogram(_rowIndex).parent_id)
            Next

            ' ExportBuffer is cleared right before Save, and whatever it holds afterwards is
            ' inserted into the HTML body. The temporary .dnd file is deleted both before and
            ' after saving.
            AppUtilities.ExportBuffer = String.Empty
            linkage_test = AppUtilities.NetworkTimeText & ".dnd"
            AppUtilities.DeleteFileIfExists(linkage_test)
            dendro_tree.Save(linkage_test)
            AppUtilities.DeleteFileIfExists(linkage_test)
        Catch Exception As hierarchical_clustering_error
            Console.WriteLine("ERROR: " & Exception.ToString())
            AppUtilities.ExportBuffer = String.Empty
            ada_multidendrograms_pkg.adafinal()
            ada_multidendrograms_pkg.adainit()
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354068574))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353901553))
            Windows.Forms.Cursor.Current = Cursors.Default
            MessageBox.Show(Exception.Message)
            Exit Sub
        End Try
        ada_multidendrograms_pkg.adafinal()
        ada_multidendrograms_pkg.adainit()
        loc_path = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\temp"
        extratext1 = "<style>"
        extratext1 = extratext1 & "table {"
        extratext1 = extratext1 & "font-size:12px; "
        extratext1 = extratext1 & "font-family:Verdana; "
        ' AppUtilities.LastError is embedded inside the CSS block through the surrounding
        ' fragments.
        extratext1 = extratext1 & EnvironmentProbe.dgh(-354141115) & AppUtilities.LastError & EnvironmentProbe.dgh(-354141081)
        extratext1 = extratext1 & "white-space: nowrap;"
        extratext1 = extratext1 & EnvironmentProbe.dgh(-353906086)
        extratext1 = extratext1 & "table_layout: fixed;"
        extratext1 = extratext1 & "}"
        extratext1 = extratext1 & "</style>"
        extratext1 = extratext1 & "<head> <meta charset="" utf-8 "" /></head>"
        extratext2 = Resources2.ResourceString44()
        extratext1 = extratext1 & EnvironmentProbe.dgh(-354026867) & extratext2 & EnvironmentProbe.dgh(-354026867)
        extratext1 = extratext1 & EnvironmentProbe.dgh(-354140986) & loc_path & EnvironmentProbe.dgh(-354140964)
        extratext1 = extratext1 & EnvironmentProbe.dgh(-353899036)
        extratext1 = extratext1 & EnvironmentProbe.dgh(-353905271)
        extratext1 = extratext1 & EnvironmentProbe.dgh(-353905244)
        ' Inserts the text collected during Save, then clears the buffer so a later export does
        ' not reuse it.
        extratext1 = extratext1 & AppUtilities.ExportBuffer
        AppUtilities.ExportBuffer = String.Empty
        extratext4 = Resources2.ResourceString15()
        extratext1 = extratext1 & EnvironmentProbe.dgh(-354026867) & extratext4

        ' apro file
        Try
            ' Deleted first because the writer appends, as in the word report.
            AppUtilities.DeleteFileIfExists(save_data.FileName)
            Using sw As StreamWriter = New StreamWriter(save_data.FileName, True)
                'Write line of text
                sw.WriteLine(extratext1)
                'Close the file
                sw.Close()
                Windows.Forms.Cursor.Current = Cursors.Default
                Process.Start(save_data.FileName)
            End Using

        Catch Exx As Exception
            MessageBox.Show(Exx.Message)
        Finally
        End Try
        ' These cleanup updates run whether or not writing the report succeeded, because the write
        ' exception is caught above.
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354068574))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353901553))
    End Sub
    ''' <summary>
    ''' Turns pairwise co-occurrence counts into distances for HierarchicalClustering.Cluster. Each
    ''' count is normalised by the square roots of both items' totals, subtracted from 1, and packed
    ''' into a lower-triangle vector.
    ''' </summary>
    Private Sub ComputeProximities()
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354102279)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        Dim tyou_txt As Integer = CInt(AppUtilities.FileSizeBytes)
        ' tyou_txt is the item count n. Arrays are declared to bound n and used from index 1.
        Dim score_phrases(tyou_txt, tyou_txt) As Double
        Dim lato_misc_file As Integer
        Dim splain() As Integer, lista_vers As DataTable
        Dim first As Single, second As Single
        Dim nerr(,) As Long, mirko As DataTable
        Dim props As Double()
        ReDim splain(tyou_txt)
        ReDim nerr(tyou_txt, tyou_txt)
        mirko = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim array_testo_films As Single
        ' Query row r maps to item r+1. Columns 1 to Count-2 are read, so the first and last
        ' columns are excluded, and the diagonal is skipped.
        For _rowIndex = 0 To mirko.Rows.Count - 1
            For _columnIndex = 1 To mirko.Columns.Count - 2
                If _rowIndex + 1 <> _columnIndex Then
                    nerr(_rowIndex + 1, _columnIndex) = CLng(mirko.Rows(_rowIndex)(_columnIndex))
                End If
            Next
        Next
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353905220)
        lista_vers = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' splain holds each item's total, 1-based, used as the normaliser below.
        For _rowIndex = 0 To lista_vers.Rows.Count - 1
            splain(_rowIndex + 1) = CInt(lista_vers.Rows(_rowIndex)(1))
        Next
        score_phrases = New Double(tyou_txt, tyou_txt) {}
        ' Only pairs with j < i are computed, so the inequality check always takes the first
        ' branch. Scores are stored one row up, at score_phrases(i-1, j).
        For _rowIndex = 2 To tyou_txt
            For _columnIndex = 1 To _rowIndex - 1
                If _rowIndex <> _columnIndex Then
                    ' Example: a co-occurrence of 6 with totals 9 and 4 gives 6/(3×2) = 1, which
                    ' becomes distance 0 below. A zero total produces a division by zero in
                    ' Double, giving infinity or NaN rather than an exception.
                    score_phrases(_rowIndex - 1, _columnIndex) = nerr(_rowIndex, _columnIndex) / (Math.Sqrt(splain(_rowIndex)) * Math.Sqrt(splain(_columnIndex)))
                Else
                    score_phrases(_rowIndex - 1, _columnIndex) = 0
                End If
            Next
        Next
        ' A vector of n(n-1)/2 pair distances, filled from index 1. Example: n = 4 gives 6 values.
        array_testo_films = CSng(tyou_txt * (tyou_txt - 1) / 2)
        first = 0 : second = 1
        ReDim props(CInt(array_testo_films))
        ' The order is column-major over the lower triangle: score_phrases(r, j) is pair (r+1, j).
        ' For n = 3 this yields pairs (2,1), (3,1), (3,2) at indexes 1, 2 and 3.
        For _columnIndex = 1 To tyou_txt - 1
            first = first + 1
            For _rowIndex = CInt(first) To tyou_txt - 1
                props(CInt(second)) = 1 - score_phrases(_rowIndex, _columnIndex)
                second = second + 1
                If _rowIndex = tyou_txt Then Exit For
            Next
            If _columnIndex = tyou_txt Then Exit For
        Next

        ' Roughly a quarter of the item count, capped at 50. CInt rounds half to even, so n = 10
        ' gives 2 and n = 300 gives 50.
        lato_misc_file = CInt(Math.Abs(tyou_txt / 4))
        If lato_misc_file > 50 Then lato_misc_file = 50
        Dim pics_col As Short
        Dim n_rows As Integer = tyou_txt
        Dim n_cols As Integer = tyou_txt
        ' These shared values are set just before Cluster and put back afterwards, so they apply
        ' only for the duration of that call.
        AppUtilities.TimestampBuffer(15) = 2
        AppUtilities.IsExporting = False
        AppUtilities.Labels(62) = EnvironmentProbe.dgh(-353905293)
        pics_col = CShort(lato_misc_file)
        ' pics_col is copied back into lato_misc_file after the call.
        HierarchicalClustering.Cluster(n_rows, n_cols, pics_col, props)
        lato_misc_file = pics_col
        AppUtilities.Labels(62) = String.Empty
        AppUtilities.TimestampBuffer(15) = 0
    End Sub
#End Region
End Class
