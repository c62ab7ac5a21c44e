' Saves grids, data tables and the accumulated report text to files the user picks in a save
' dialog, and reads and writes Excel workbooks through Syncfusion XlsIO. The text exporters read
' shared settings (DelimiterKind for the field separator, DataFolderPath for the starting folder
' and ConnectFailureCode for the suggested name). They call DeleteFileIfExists on the chosen path
' before opening a StreamWriter in append mode. The three report exporters wrap the shared
' ExportBuffer in HTML-like markup and empty that buffer after writing. ExportGridToExcel turns a
' grid into a DataTable and hands it to WriteWorksheetFile. ReadWorksheetNames and
' ReadWorksheetTable open a workbook to list its sheets or to load one sheet into a DataTable.
Imports System.IO
Imports Syncfusion.XlsIO

Partial Module AppUtilities

    ''' <summary>
    ''' Writes a header line and then one line per grid row as UTF-8 text, and shows the completion
    ''' message when the write succeeds.
    ''' </summary>
    Public Sub ExportGridToDelimited(ByRef dataGrid As DataGridView, ByRef tableName As String)
        '*****************************************************
        ' Export N rows x M columns of Datagridview to CSV file
        '*****************************************************
        Dim nColumn As Short
        ' DelimiterKind selects the separator: 1 and 2 each pick their own character, while 0 and
        ' every other value share the same literal.
        Dim separator As String = Nothing
        If DelimiterKind = 0 Then
            separator = ""
        ElseIf DelimiterKind = 1 Then
            separator = "$"
        ElseIf DelimiterKind = 2 Then
            separator = "-"
        Else
            separator = ""
        End If
        '
        Dim SaveFileDialog1 As New SaveFileDialog()
        ' The suggested name comes from the grid's backing table name. Any table not listed here,
        ' dictionary_temp included, is offered as repressed_words.
        If tableName = "ngrams_temp" Then
            SaveFileDialog1.FileName = "ngrams"
        ElseIf tableName = "word_associations_temp" Then
            SaveFileDialog1.FileName = "word_associations"
        ElseIf tableName = "factors_temp" Then
            SaveFileDialog1.FileName = "factors"
        Else
            SaveFileDialog1.FileName = "repressed_words"
        End If
        SaveFileDialog1.Filter = "Plain-text-format|*.txt"
        SaveFileDialog1.Title = ""
        SaveFileDialog1.InitialDirectory = DataFolderPath
        ' Cancelling the dialog, or closing it with an empty name, leaves before anything is
        ' written and before the wait cursor is set.
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Or SaveFileDialog1.FileName = String.Empty Then Exit Sub
        ' An empty grid is checked only after the dialog, so the user can pick a file and still
        ' get no file and no message.
        If dataGrid.Columns.Count = 0 Or dataGrid.Rows.Count = 0 Then Exit Sub
        Dim nRecord As Long = dataGrid.Rows.Count
        Dim nField As Integer = dataGrid.Columns.Count
        Dim m_Record As String = Nothing
        nColumn = CShort(nField)  ' number of columns
        '
        Dim nToSubtract As Short
        ' dictionary_temp leaves out one more trailing column than the other tables. Example: 6
        ' columns with dictionary_temp give a last index of 4, so the header takes column names 1
        ' to 4 and each data line takes cells 0 to 4.
        If tableName = "dictionary_temp" Then nToSubtract = 2 Else nToSubtract = 1
        Cursor.Current = Cursors.WaitCursor   ' cursor "wait"
        Try
            Dim nTotColumns As Short
            '
            DeleteFileIfExists(SaveFileDialog1.FileName)
            Using objWriter As New System.IO.StreamWriter(SaveFileDialog1.FileName, True, System.Text.Encoding.UTF8)
                '********************** first Record
                m_Record = ""
                ' Header fields are the columns' Name values, not their header text.
                nTotColumns = CShort(nField - nToSubtract)  ' (special: i remove the last two columns,Find& Lingue); this confirms to other uses of GALLEFEN
                nColumn = 1  ' start from second column ("Find" in DataGridView doesn't start with "0")
                While nColumn <= nTotColumns
                    m_Record &= dataGrid.Columns(nColumn).Name & separator
                    nColumn += 1S
                End While
                ' TrimEnd removes every trailing separator character, not just the one added after
                ' the last name.
                m_Record = m_Record.TrimEnd(CChar(separator))
                objWriter.WriteLine(m_Record)
                '************************** other records
                Dim nTotRows As Long
                ' Rows are read by index over Rows.Count, so the export follows the grid's current
                ' display order.
                For nTotRows = 0 To nRecord - 1
                    m_Record = String.Empty
                    Dim nTotColumns2 As Short
                    nTotColumns2 = CShort(nField - nToSubtract)
                    nColumn = 0
                    While nColumn <= nTotColumns2
                        ' Cells whose Value is Nothing are handled apart, since calling ToString
                        ' on them would throw.
                        If dataGrid.Rows(CInt(nTotRows)).Cells(nColumn).Value Is Nothing Then
                            m_Record &= "" & separator
                        Else
                            m_Record &= dataGrid.Rows(CInt(nTotRows)).Cells(nColumn).Value.ToString & separator
                        End If
                        nColumn += 1S
                    End While
                    ' Because TrimEnd strips all trailing separators, empty cells at the end of a
                    ' row shorten that line. Example with "$": cells "a", "" and "" build "a$$$"
                    ' and are written as "a".
                    m_Record = m_Record.TrimEnd(CChar(separator))
                    objWriter.WriteLine(m_Record)
                Next
                objWriter.Close()
            End Using
            ' Shown only when the whole file was written.
            MessageBox.Show(Messages(1709))
        Catch ex As Exception
            ' Any failure in deleting, opening or writing shows only the exception text, and the
            ' completion message is skipped.
            MessageBox.Show(ex.Message)
        Finally
        End Try
        ' Reached both after success and after a caught error, so the wait cursor is cleared in
        ' either case.
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Writes each DataRow of the table as one text line, with the suggested file name and any
    ''' header line chosen by the shared ConnectFailureCode. Values are turned to text with
    ''' ToString, and every "_FR" inside them is removed before they are joined. Unlike the grid
    ''' exports it has no Try block, so an error while deleting or writing reaches the caller, and
    ''' it shows no completion message.
    ''' </summary>
    Public Sub ExportTableToText(ByRef dataTable2Export As DataTable)
        '***************************************************************
        ' Export a data table, with column1 as the first 
        '***************************************************************
        Dim separator As String = Nothing
        If DelimiterKind = 0 Then
            separator = ""
        ElseIf DelimiterKind = 1 Then
            separator = "$"
        ElseIf DelimiterKind = 2 Then
            separator = "-"
        Else
            separator = ""
        End If
        '
        Dim SaveFileDialog1 As New SaveFileDialog()
        ' ConnectFailureCode works here as a selector for the kind of table being exported. Each
        ' listed code gets its own suggested name, and any other code falls back to
        ' repressed_words.
        If ConnectFailureCode = 152 Then
            SaveFileDialog1.FileName = "factor_multiple_correspondences"  '* suggested file name () 
        ElseIf ConnectFailureCode = 252 Then          ' ICA
            ' Str keeps a leading space for the sign of a non-negative number, so a FileIndex of 3
            ' suggests ICA_CONTRIBUTIONS_N 3.txt.
            SaveFileDialog1.FileName = "ICA_CONTRIBUTIONS_N" & Str(FileIndex) & ".txt"  '* suggested file name () 
        ElseIf ConnectFailureCode = 253 Then          '   SOM
            SaveFileDialog1.FileName = "SOM_coordinates.txt"
        ElseIf ConnectFailureCode = 601 Then
            SaveFileDialog1.FileName = "CATEGORIES_avg_profiles.txt"
        ElseIf ConnectFailureCode = 650 Then
            SaveFileDialog1.FileName = "diachronic_corresp_factor_analysis_coordinates.txt"
        ElseIf ConnectFailureCode = 812 Then
            SaveFileDialog1.FileName = "Categories_associated_to_nodes.txt"
        ElseIf ConnectFailureCode = 155 Then       'output matrices of categories = columns
            SaveFileDialog1.FileName = "selected_categories.txt"
        Else
            SaveFileDialog1.FileName = "repressed_words"
        End If
        SaveFileDialog1.Filter = "Plain-text-format|*.txt"
        SaveFileDialog1.Title = ""
        SaveFileDialog1.InitialDirectory = DataFolderPath
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Or SaveFileDialog1.FileName = String.Empty Then Exit Sub
        DeleteFileIfExists(SaveFileDialog1.FileName)
        Using objWriter As New System.IO.StreamWriter(SaveFileDialog1.FileName, True, System.Text.Encoding.UTF8)
            ' ICA SOM coordinates (factors by columns, 
            If ConnectFailureCode = 253 Then
                ' For code 253 the factor count is the column count minus two. Factors are listed
                ' from highest to lowest, then FACTOR# and CATEGORY, so the header has one field
                ' per table column. Example: 5 columns give FACTOR_3, FACTOR_2, FACTOR_1, FACTOR#,
                ' CATEGORY. With fewer than 3 columns the loop does not run and only the last two
                ' names remain.
                Dim nToSubtract As Integer = dataTable2Export.Columns.Count - 2
                '
                Dim string1 As String = String.Empty
                Dim i1 As Integer              ' "names" of SOM are just integer numbers, which are in the opposite direction 
                For i1 = nToSubtract To 1 Step -1  '                                                                ascending --> descending
                    string1 &= "FACTOR_" & Trim(Str(i1)) & separator
                Next
                string1 &= "FACTOR#" & separator & "CATEGORY"
                objWriter.WriteLine(string1)
                objWriter.Flush()
            End If

            ' Only codes 253 and 812 write a header before the shared row loop. Code 155 writes
            ' its own header below, and every other code starts directly with data lines.
            If ConnectFailureCode = 812 Then         ' categories associated to nodes
                '
                Dim string1 As String = String.Empty
                string1 &= "FACTOR#" & separator & "CATEGORY_POSITION" & separator & "CATEGORY" & separator & "CONTRIBUTION"
                objWriter.WriteLine(string1)
                objWriter.Flush()
            End If
            '
            '********************************
            If ConnectFailureCode = 155 Then   ' special format (output matrices of categories = columns
                ' Code 155 writes a single ROW_ID line. It then writes each row joined by a fixed
                ' literal instead of the DelimiterKind separator, and leaves without reaching the
                ' shared loop.
                Dim rec As String = String.Empty
                rec &= "ROW_ID"
                objWriter.WriteLine(rec)
                objWriter.Flush()
                '
                For Each row As DataRow In dataTable2Export.Rows
                    ' ToString turns a DBNull value into empty text. Replace removes every "_FR"
                    ' in the value, not only a trailing one. The If fallback applies only when its
                    ' first operand is Nothing.
                    Dim colArray As String() = row.ItemArray.Select(Function(obj As Object) If(obj.ToString().Replace("_FR", String.Empty), String.Empty)).ToArray()
                    objWriter.WriteLine(String.Join("", colArray))
                    objWriter.Flush()
                Next
                ' Exit Sub inside Using still disposes the writer, but it skips the cursor reset
                ' at the end of the sub.
                Exit Sub
            End If
            '*************************  Other cases 
            For Each row As DataRow In dataTable2Export.Rows
                ' All other codes, including 253 and 812 after their headers, join the row with
                ' the DelimiterKind separator. String.Join adds no trailing separator and nothing
                ' is trimmed, so empty last fields keep their place: with "$", the values "a" and
                ' "" give "a$".
                Dim colArray As String() = row.ItemArray.Select(Function(obj As Object) If(obj.ToString().Replace("_FR", String.Empty), String.Empty)).ToArray()
                objWriter.WriteLine(String.Join(separator, colArray))
                objWriter.Flush()
            Next
        End Using
        '*********************************
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Saves the accumulated ExportBuffer in an HTML-like skeleton, suggested as summary.txt. The
    ''' head holds a stylesheet link into an application folder under CommonApplicationData, and the
    ''' body places the ResourceString40 text before the buffer and the ResourceString09 text after
    ''' it. Once written, the buffer is emptied and the file is opened with the shell's default
    ''' handler through Process.Start.
    ''' </summary>
    Public Sub ExportSystemReport()
        '*******************************************
        ' Export summary to text file (read output window)
        '*******************************************
        Dim fileName As String = "summary.txt"
        Dim SaveFileDialog1 As New SaveFileDialog()
        SaveFileDialog1.FileName = fileName
        SaveFileDialog1.Filter = "Plain-text-format|*.txt"
        SaveFileDialog1.Title = ""
        SaveFileDialog1.InitialDirectory = DataFolderPath
        '
        If SaveFileDialog1.ShowDialog <> DialogResult.OK Or SaveFileDialog1.FileName = String.Empty Then
            ' Cancelling resets the cursor and returns before the buffer is read, so the same text
            ' can still be exported later.
            Cursor.Current = Cursors.Default
            Exit Sub
        End If
        '
        Dim pathString As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\GALLEFEN 10"
        '
        Dim strLog As String = Nothing
        strLog = "            <!DOCTYPE html>" & System.Environment.NewLine
        strLog &= "               <head>" & System.Environment.NewLine                        '   <head>
        ' Each four-quote literal emits one double quote, so the output reads link href="folder\"
        ' type="text/css" rel="stylesheet", with the folder path and a trailing backslash as the
        ' href.
        strLog &= "               <link href=" & """" & pathString & "\" & """" &
                  " type=" & """" & "text/css" & """" & " rel=" & """" & "stylesheet" & """" & ">" & System.Environment.NewLine
        strLog &= "               </head>" & System.Environment.NewLine                       '   </head>
        strLog &= ""
        strLog &= ""
        strLog &= "               <body>" & System.Environment.NewLine                        '   <body>
        '
        Dim gio As String = Resources2.ResourceString40()
        strLog &= "" & gio & ""
        strLog &= ExportBuffer

        Dim text As String = Resources2.ResourceString09()
        strLog &= "" & text
        '
        Try
            DeleteFileIfExists(SaveFileDialog1.FileName)
            ' No encoding is passed, so StreamWriter writes UTF-8 without a byte-order mark. The
            ' grid and table exports pass Encoding.UTF8, which writes one.
            Using objWriter As New System.IO.StreamWriter(SaveFileDialog1.FileName, True)
                objWriter.WriteLine(strLog)
                objWriter.Close()
                ' Emptied only once the report is written; a cancelled dialog or a failed write
                ' keeps the buffer.
                ExportBuffer = String.Empty
                Cursor.Current = Cursors.Default
                ' Process.Start runs after the buffer has been emptied. If opening the file fails,
                ' the catch shows the message, and the report text survives only in the file just
                ' written.
                Process.Start(SaveFileDialog1.FileName)
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same flow as ExportSystemReport, with summary_CA.txt as the suggested name and
    ''' ResourceString44 and ResourceString16 as the surrounding texts. The markup is appended
    ''' strictly in statement order. The html, head and body opening tags come first, and the
    ''' stylesheet link and closing head tag follow the ResourceString44 text.
    ''' </summary>
    Public Sub ExportDetailedReport()
        '*******************************************
        ' Export summary to text file (read output window)
        '*******************************************
        Dim fileName As String = "summary_CA.txt"
        Dim SaveFileDialog1 As New SaveFileDialog()
        SaveFileDialog1.FileName = fileName
        SaveFileDialog1.Filter = "Plain-text-format|*.txt"
        SaveFileDialog1.Title = ""
        SaveFileDialog1.InitialDirectory = DataFolderPath
        '
        If SaveFileDialog1.ShowDialog <> DialogResult.OK Or SaveFileDialog1.FileName = String.Empty Then
            Cursor.Current = Cursors.Default
            Exit Sub
        End If
        '
        Dim pathString As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\GALLEFEN 10"
        '
        Dim strLog As String = Nothing
        '
        strLog = "            <!DOCTYPE html>" & System.Environment.NewLine
        strLog &= "            <html>" & System.Environment.NewLine                   '     <html>
        strLog &= "               <head>" & System.Environment.NewLine                        '   <head>
        strLog &= ""
        strLog &= ""
        strLog &= "               <body>" & System.Environment.NewLine                        '   <body>
        strLog &= ""
        strLog &= ""
        strLog &= ""
        '
        Dim ost2 As String = Resources2.ResourceString44()
        strLog &= "" & ost2 & ""
        strLog &= "               <link href=" & """" & pathString & "\" & """" &
                  " type=" & """" & "text/css" & """" & " rel=" & """" & "stylesheet" & """" & ">" & System.Environment.NewLine
        strLog &= "               </head>" & System.Environment.NewLine                       '   </head>
        strLog &= ""
        strLog &= ""
        strLog &= ExportBuffer
        '
        Dim text As String = Resources2.ResourceString16()
        strLog &= "" & text
        '
        Try
            DeleteFileIfExists(SaveFileDialog1.FileName)
            Using objWriter As New System.IO.StreamWriter(SaveFileDialog1.FileName, True)
                objWriter.WriteLine(strLog)
                objWriter.Close()
                ' As in ExportSystemReport, the buffer is emptied only once the report is written.
                ExportBuffer = String.Empty
                Cursor.Current = Cursors.Default
                Process.Start(SaveFileDialog1.FileName)
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Suggests the trimmed summary_mca followed by _summary.txt, so " MCA " gives MCA_summary.txt,
    ''' and otherwise follows ExportSystemReport. The shared LastError text goes into the head
    ''' section after the stylesheet link, and the buffer is wrapped by the ResourceString59 and
    ''' ResourceString30 texts.
    ''' </summary>
    Public Sub ExportSummaryReport(ByRef summary_mca As String)
        '*******************************************
        ' export summary to text file and open 
        '*******************************************
        Dim fileName As String = Trim(summary_mca) & "_summary.txt"           'summary_MCA    
        Dim SaveFileDialog1 As New SaveFileDialog()
        SaveFileDialog1.FileName = fileName
        SaveFileDialog1.Filter = "Plain-text-format|*.txt"
        SaveFileDialog1.Title = ""
        SaveFileDialog1.InitialDirectory = DataFolderPath
        '
        If SaveFileDialog1.ShowDialog <> DialogResult.OK Or SaveFileDialog1.FileName = String.Empty Then
            Cursor.Current = Cursors.Default
            Exit Sub
        End If
        '
        Dim pathString As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\GALLEFEN 10"
        '
        Dim strLog As String = Nothing
        strLog = "            <!DOCTYPE html>" & System.Environment.NewLine
        strLog &= "               <head>" & System.Environment.NewLine                        '   <head>
        strLog &= "               <link href=" & """" & pathString & "\" & """" &
                  " type=" & """" & "text/css" & """" & " rel=" & """" & "stylesheet" & """" & ">" & System.Environment.NewLine
        strLog &= "               </head>" & System.Environment.NewLine                       '   </head>
        strLog &= ""
        ' LastError is only read here, not cleared, so the same text appears in each later summary
        ' until other code changes it.
        strLog &= "" & LastError & ""
        strLog &= ""
        strLog &= ""
        strLog &= ""
        strLog &= ""
        strLog &= ""
        strLog &= "               <body>" & System.Environment.NewLine
        '
        Dim info As String = Resources2.ResourceString59()
        strLog &= "" & info & ""
        strLog &= ExportBuffer
        Dim text As String = Resources2.ResourceString30()
        strLog &= "" & text
        '
        Try
            DeleteFileIfExists(SaveFileDialog1.FileName)
            Using objWriter As New System.IO.StreamWriter(SaveFileDialog1.FileName, True)
                objWriter.WriteLine(strLog)
                objWriter.Close()
                ' As in ExportSystemReport, the buffer is emptied only once the report is written.
                ExportBuffer = String.Empty
                Cursor.Current = Cursors.Default
                Process.Start(SaveFileDialog1.FileName)
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
        End Try
    End Sub


    ''' <summary>
    ''' Writes one uppercase line per grid row from cell 1, with no header line. Convert.ToString
    ''' turns a Nothing cell into empty text, so missing values do not throw. In diagnostic mode a
    ''' row is written, trimmed, only when its cell 0 passes the test below.
    ''' </summary>
    Public Sub ExportUpperCaseList(ByRef dataGrid As DataGridView)
        '*****************************************************
        ' Export 2 colums datagridview  to INTERCODE EXTERN DIC
        '*****************************************************
        Dim SaveFileDialog1 As New SaveFileDialog()
        SaveFileDialog1.FileName = "INTERCODER_EXTERN_DIC.txt"
        SaveFileDialog1.Filter = "Plain-text-format|*.txt"
        SaveFileDialog1.Title = Messages(1731)
        SaveFileDialog1.InitialDirectory = DataFolderPath
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Or SaveFileDialog1.FileName = String.Empty Then Exit Sub
        If dataGrid.Columns.Count = 0 Or dataGrid.Rows.Count = 0 Then Exit Sub
        Dim nRecord As Long = dataGrid.Rows.Count
        Dim nField As Integer = dataGrid.Columns.Count
        Dim nColumn As Short            ' number of columns
        Dim m_Record As String = Nothing
        nColumn = CShort(nField)
        Cursor.Current = Cursors.WaitCursor   ' cursor "wait"
        Try
            DeleteFileIfExists(SaveFileDialog1.FileName)
            Using objWriter As New System.IO.StreamWriter(SaveFileDialog1.FileName, True, System.Text.Encoding.UTF8)
                Dim nTotRows As Long
                For nTotRows = 0 To nRecord - 1
                    m_Record = String.Empty
                    If IsDiagnosticMode = True Then
                        ' The comparison is late bound on an Object. Under it Nothing also equals
                        ' an empty string or a numeric zero, so rows holding those in cell 0 are
                        ' skipped as well.
                        If dataGrid.Rows(CInt(nTotRows)).Cells(0).Value <> Nothing Then   '   there is the ID of dic 
                            m_Record = Trim(UCase(Convert.ToString(dataGrid.Rows(CInt(nTotRows)).Cells(1).Value)))
                            objWriter.WriteLine(m_Record)
                        End If
                    Else
                        ' Outside diagnostic mode every row is written, untrimmed. An empty cell 1
                        ' is written as an empty line.
                        m_Record = UCase(Convert.ToString(dataGrid.Rows(CInt(nTotRows)).Cells(1).Value))
                        objWriter.WriteLine(m_Record)
                    End If
                Next
                objWriter.Close()
            End Using
            MessageBox.Show(Messages(1709))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
        End Try
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Writes one line per grid row with no header line. The line holds the trimmed, uppercased
    ''' cell 1 text, then a fixed literal, then the trimmed cell 0 text. Every row is written, and
    ''' Convert.ToString turns Nothing cells into empty text instead of throwing.
    ''' </summary>
    Public Sub ExportPairedRows(ByRef dataGrid As DataGridView)
        '*****************************************************
        ' Export 2 colums datagridview to INTERCODE INTERN DIC
        '*****************************************************
        Dim SaveFileDialog1 As New SaveFileDialog()
        SaveFileDialog1.FileName = "INTERCODER_INTERN_DIC.txt"
        SaveFileDialog1.Filter = "Plain-text-format|*.txt"
        SaveFileDialog1.Title = Messages(1730)
        SaveFileDialog1.InitialDirectory = DataFolderPath
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Or SaveFileDialog1.FileName = String.Empty Then Exit Sub
        If dataGrid.Columns.Count = 0 Or dataGrid.Rows.Count = 0 Then Exit Sub
        Dim nRecord As Long = dataGrid.Rows.Count
        Dim nField As Integer = dataGrid.Columns.Count
        Dim nColumn As Short            ' number of columns
        Dim m_Record As String = Nothing
        nColumn = CShort(nField)
        Cursor.Current = Cursors.WaitCursor   ' cursor "wait"
        Try
            DeleteFileIfExists(SaveFileDialog1.FileName)
            Using objWriter As New System.IO.StreamWriter(SaveFileDialog1.FileName, True, System.Text.Encoding.UTF8)
                Dim nTotRows As Long
                For nTotRows = 0 To nRecord - 1
                    m_Record = String.Empty
                    ' Only the cell 1 part is uppercased, and cell 0 keeps its case. Example: cell
                    ' 1 " abc " and cell 0 " x1 " give ABC, then the literal, then x1.
                    m_Record = Trim(UCase(Convert.ToString(dataGrid.Rows(CInt(nTotRows)).Cells(1).Value))) & ""     ' I change the positions of columns that are inverted in DataGridview
                    m_Record &= Trim(Convert.ToString(dataGrid.Rows(CInt(nTotRows)).Cells(0).Value))
                    objWriter.WriteLine(m_Record)
                Next
                objWriter.Close()
            End Using
            MessageBox.Show(Messages(1709))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
        End Try
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Copies the grid into a DataTable and saves it as an .xlsx workbook through
    ''' WriteWorksheetFile. It then shows the completion message, or the Messages(1744) text on
    ''' failure. A grid bound directly to a DataTable exports that table with its own column types.
    ''' Any other grid is copied cell by cell into string-typed columns named after the grid
    ''' columns.
    ''' </summary>
    Public Sub ExportGridToExcel(ByRef dataGrid As DataGridView, ByRef fileName As String)
        '********************************************************************
        ' Export datagridview  as xls file 
        '********************************************************************
        Dim datatotal As Integer = dataGrid.Rows.Count
        Dim SaveFileDialog1 As New SaveFileDialog()
        '
        If Right(fileName, 5) = ".xlsx" Then
            fileName = Left(fileName, Len(fileName) - 5) & ".xlsx"
        End If
        '
        SaveFileDialog1.FileName = fileName
        SaveFileDialog1.Filter = "MS Excel|*.xlsx"
        SaveFileDialog1.Title = ""
        SaveFileDialog1.InitialDirectory = DataFolderPath
        If SaveFileDialog1.ShowDialog <> DialogResult.OK Or SaveFileDialog1.FileName = String.Empty Then Exit Sub
        '
        Dim dt As New DataTable
        '
        If TypeOf dataGrid.DataSource Is DataTable Then
            ' The cast returns the bound table itself, so the workbook receives the table's rows
            ' and columns rather than what the grid shows of them.
            dt = CType(dataGrid.DataSource, DataTable)
        Else
            For Each col As DataGridViewColumn In dataGrid.Columns
                dt.Columns.Add(col.Name, GetType(String))
            Next
            '
            For Each row As DataGridViewRow In dataGrid.Rows
                ' The placeholder row for new entries is skipped, so it never reaches the sheet.
                If Not row.IsNewRow Then
                    Dim dRow As DataRow = dt.NewRow()
                    For Each col As DataGridViewColumn In dataGrid.Columns
                        dRow(col.Name) = row.Cells(col.Index).Value
                    Next
                    dt.Rows.Add(dRow)
                End If
            Next
        End If
        ' create XLS file 
        Dim sheetName As String = "RAW_DATA"
        ' An expression is passed for the ByRef mistake argument, so the error text
        ' WriteWorksheetFile stores there is not kept. On failure only the fixed Messages(1744)
        ' text is shown.
        If WriteWorksheetFile(SaveFileDialog1.FileName, dt, sheetName, Messages(1744) & "") = True Then
            MsgBox(Messages(1709))   ' operation completed 
        Else
            MsgBox(Messages(1744) & "")
        End If

    End Sub

    ''' <summary>
    ''' Opens the workbook with format detection, resizes sheetsList to the sheet count and fills it
    ''' with the sheet names in workbook order. Any exception returns False without setting mistake,
    ''' and a failure before the ReDim leaves sheetsList as it was. The engine is disposed in either
    ''' case, but the wait cursor set at the start is not reset here.
    ''' </summary>
    Public Function ReadWorksheetNames(fileName As String, ByRef sheetsList() As String, ByRef mistake As String) As Boolean
        '**********************************************************************************************
        ' Insert in sheetsList the names of sheets in the .xls file called FileName 
        '************************************************************************************************
        '
        Cursor.Current = Cursors.WaitCursor      'ensure the cursor of the pointer is an hourglass
        '
        Dim sheetIndex As Integer    ' the index to a sheet in a workbook 
        Dim wb As IWorkbook          ' the workbook whose sheets we want to get a list of
        Dim sh As IWorksheet         ' a sheet of workbook 
        '
        Dim eng As New ExcelEngine() ' create the Excel engine
        Try
            ' DefaultVersion governs new workbooks. Open with ExcelOpenType.Automatic detects the
            ' file's own format.
            Dim app As IApplication = eng.Excel        ' create the Excel application and set its flags to be default
            app.DefaultVersion = ExcelVersion.Excel2016
            '
            wb = app.Workbooks.Open(fileName, ExcelOpenType.Automatic)    ' open the workbook for parsing 
            sh = wb.Worksheets(0)
            '
            ReDim sheetsList(wb.Worksheets.Count - 1)    ' create the array of sheets names 
            '
            For sheetIndex = 0 To wb.Worksheets.Count - 1    ' index to each sheet
                ' iterate through each sheet and store its name 
                sheetsList(sheetIndex) = wb.Worksheets(sheetIndex).Name
            Next
            Return True       ' operation completed 
        Catch ex As Exception
            Return False
        Finally
            eng.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Loads the sheet named sheetName into dt, taking the first row of its used range as the
    ''' column names. Any exception returns False without setting mistake, and dt keeps its old
    ''' value when the failure comes before the assignment. The engine is disposed either way, and
    ''' the wait cursor is left on.
    ''' </summary>
    Public Function ReadWorksheetTable(fileName As String, ByRef dt As DataTable, ByRef sheetName As String, ByRef mistake As String) As Boolean
        ' -------------------------------------------------------------------------------------------------------------
        Cursor.Current = Cursors.WaitCursor      'ensures the cursor of the pointer is an hourglass
        Dim eng As New ExcelEngine() ' create the Excel engine
        Try
            Dim app As IApplication = eng.Excel        ' create the Excel application and set its flags to be default
            app.DefaultVersion = ExcelVersion.Excel2016
            Dim wks As IWorksheet
            Dim wb As IWorkbook = app.Workbooks.Open(fileName, ExcelOpenType.Automatic)
            wks = wb.Worksheets(sheetName)
            ' ExportDataTable replaces dt with a new table, so the caller's reference is swapped
            ' rather than filled.
            dt = wks.ExportDataTable(wks.UsedRange, ExcelExportDataTableOptions.ColumnNames)
            Return True       ' operation completed 
        Catch ex As Exception
            Return False
        Finally
            eng.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Saves dt into a new one-sheet workbook and returns True once SaveAs finishes. A fileName
    ''' ending in "/" has K_POS_TAGGED_CORPUS.xlsx appended before saving. Any exception returns
    ''' False with its message in mistake, and the engine is disposed either way.
    ''' </summary>
    Public Function WriteWorksheetFile(fileName As String, dt As DataTable, sheetName As String, ByRef mistake As String) As Boolean
        If Right(fileName, 1) = "/" Then
            fileName &= "K_POS_TAGGED_CORPUS.xlsx"
        End If
        '
        Cursor.Current = Cursors.WaitCursor      'ensures the cursor of the pointer is an hourglass
        ' ----------------------------------------------------------------------------------------------------------
        Dim eng As New ExcelEngine() ' create the Excel engine
        Try
            Dim app As IApplication = eng.Excel        ' create the Excel application and set its flags to be default
            app.DefaultVersion = ExcelVersion.Excel2016
            Dim wb As IWorkbook = app.Workbooks.Create(1)
            Dim ws As IWorksheet = wb.Worksheets(0)
            ' True writes the column names as the first row, and 1, 1 anchors the block at cell
            ' A1, so data rows start on row 2.
            ws.ImportDataTable(dt, True, 1, 1)
            wb.SaveAs(fileName)
            Return True       ' operation completed 
        Catch ex As Exception
            ' Any failure returns False and leaves the exception text in mistake.
            mistake = ex.Message
            Return False
        Finally
            eng.Dispose()
        End Try
    End Function

End Module
