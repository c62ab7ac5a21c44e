' Handles the export button by writing query results to worksheet files, one SaveFileDialog per
' worksheet, each filled through AppUtilities.FillDataTable, reshaped in memory and passed to
' AppUtilities.WriteWorksheetFile. AppUtilities.IsDirty picks one of two sequences. When it is
' False, a per-tab table may be exported, the user may choose to run BuildReport, and then a
' second worksheet is built in one of two layouts depending on whether the table named by
' _filePaths(1) exists. When it is True, CheckSelection can trigger RunAnalysis, and then a
' per-tab table, an item table with one column per file plus a total, and a final table are
' exported in that order. AppUtilities.CommandText and AppUtilities.TotalBytes act as shared
' scratch state between calls, so each query must be read back before the next one overwrites it.
Partial Friend NotInheritable Class ChartForm2
    Inherits System.Windows.Forms.Form

#Region "Export"
    ''' <summary>
    ''' Each export follows the same steps: ask for a file, query and reshape a DataTable, call
    ''' WriteWorksheetFile, then show message 1709 on success or the message 1744 text on failure.
    ''' Cancelling one dialog skips only that export, and the dialogs that follow still appear.
    ''' </summary>
    Private Sub ExportButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportButton.Click

        Dim sheetstring As String
        Dim field As Object
        Dim colName As Object
        Dim syntax As String
        Dim FN As String
        Dim dt, dt0, dt2, dt3, dt_c, dt_h, dt_x, dt_y, dt_i, dt_m, dt_v As DataTable
        Dim rowd As DataRow
        Dim i, col, ridx, lim As Integer
        Dim Nn, lastrow, itemCount, sum_yot As Integer
        Dim withReport As Integer
        Dim pagenum As Integer
        ' myyot, multi and found act as 0/1 flags stored as Short, and withReport plays the same
        ' role as an Integer.
        Dim myyot As Short
        Dim multi As Short
        Dim found As Short
        Dim answer As Short

        ' IsDirty selects the sequence: this branch exports from tables that already exist and can
        ' build a report first, while the Else branch may rerun the analysis and exports three
        ' worksheets.
        If Not AppUtilities.IsDirty Then

            FN = EnvironmentProbe.GetText(-354110357)
            AppUtilities.TableExists(FN)
            Cursor.Current = Cursors.WaitCursor

            ' The first worksheet is offered only when element 13 of TimestampBuffer is 0. Any
            ' other value goes straight on to the report question.
            If AppUtilities.TimestampBuffer(13) = 0 Then

                sheetstring = EnvironmentProbe.GetText(-354409985)
                ' The suggested file name is two text pieces joined. The second piece is the same
                ' in every dialog of this method.
                sheetstring += EnvironmentProbe.GetText(-354083876)

                ' Every SaveFileDialog here uses the same filter, title and starting folder,
                ' AppUtilities.DataFolderPath. Only the suggested file name differs between
                ' exports.
                Dim savefile2 As New System.Windows.Forms.SaveFileDialog With {
                    .FileName = sheetstring,
                    .Filter = EnvironmentProbe.GetText(-354069714),
                    .Title = EnvironmentProbe.GetText(-354069819),
                    .InitialDirectory = AppUtilities.DataFolderPath
                }

                ' Both conditions must hold. A cancelled dialog or an empty name leaves out this
                ' export, and the method moves on to the report question.
                If savefile2.ShowDialog = Windows.Forms.DialogResult.OK And savefile2.FileName <> String.Empty Then

                    ' field starts as the tab count from AppUtilities.TabIndex. Later in the
                    ' method it is reused to hold a column name, which is why it is declared as
                    ' Object.
                    field = AppUtilities.TabIndex
                    syntax = EnvironmentProbe.GetText(-354410096)
                    ' The query is a prefix, then one numbered piece followed by a separator for
                    ' each number from 2 to field-1, then a last numbered piece for field with a
                    ' closing fragment. For example, field = 4 gives
                    ' prefix+piece2+sep+piece3+sep+piece4+end. When field is below 3 the loop adds
                    ' nothing.
                    For i = 2 To field - 1
                        syntax = syntax + EnvironmentProbe.GetText(-354410052) + Trim(Str(i)) + EnvironmentProbe.GetText(-354033120)
                    Next i
                    syntax = syntax + EnvironmentProbe.GetText(-354410052) + Trim(Str(field)) + EnvironmentProbe.GetText(-354410154)
                    dt0 = AppUtilities.FillDataTable(syntax)
                    ' Column 0 gets a fixed header. Each later column k gets a shared prefix plus
                    ' k+1, so column 1 is labelled 2, column 2 is labelled 3, and so on.
                    dt0.Columns(0).ColumnName = EnvironmentProbe.GetText(-354410268)
                    For _rowIndex = 1 To dt0.Columns.Count - 1
                        dt0.Columns(_rowIndex).ColumnName = EnvironmentProbe.GetText(-354410251) + Trim(Str(_rowIndex + 1))
                    Next

                    Cursor.Current = Cursors.WaitCursor
                    Dim str1 As String = EnvironmentProbe.GetText(-354069972)
                    ' The last argument is the same message 1744 text that is shown when the call
                    ' returns False.
                    If AppUtilities.WriteWorksheetFile(savefile2.FileName, dt0, str1, AppUtilities.Messages(1744) & EnvironmentProbe.GetText(-354069966)) Then
                        MsgBox(AppUtilities.Messages(1709))
                    Else
                        MsgBox(AppUtilities.Messages(1744) & EnvironmentProbe.GetText(-354069966))
                    End If
                    Cursor.Current = Cursors.Default
                End If
            End If

            ' The report question is asked whether or not the first worksheet was written. Yes
            ' runs BuildReport before any later query and sets withReport, which switches every
            ' query and column layout below to its report variant.
            answer = CShort(MsgBox(AppUtilities.Messages(1185), MsgBoxStyle.YesNo Or MsgBoxStyle.Question))
            withReport = 0
            If answer = MsgBoxResult.Yes Then
                BuildReport()
                withReport = 1
            End If

            ' With a report, the column names of one query are scanned for a given name. If that
            ' name is missing, one extra statement runs, and a second statement runs in either
            ' case.
            If withReport = 1 Then
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354037662)
                dt_c = AppUtilities.FillDataTable(AppUtilities.CommandText)
                itemCount = dt_c.Columns.Count
                found = 0
                ' The scan does not stop at a match. found only ever moves from 0 to 1, so a
                ' repeated column name changes nothing.
                For col = 0 To itemCount - 1
                    If dt_c.Columns(col).ColumnName = EnvironmentProbe.GetText(-354410247) Then
                        found = 1
                    End If
                Next col
                If found = 0 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354410356)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354410305)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If

            ' myyot records whether the table named by _filePaths(1) exists, and it chooses which
            ' of the two layouts below builds the second worksheet.
            myyot = 0
            If AppUtilities.TableExists(_filePaths(1)) Then
                myyot = 1
            End If

            FN = EnvironmentProbe.GetText(-354066012)
            AppUtilities.TableExists(FN)

            ' Both branches suggest the same file name. They differ in how the rows are counted,
            ' queried and shaped.
            If myyot = 1 Then

                sheetstring = EnvironmentProbe.GetText(-354409502)
                sheetstring += EnvironmentProbe.GetText(-354083876)

                Dim savefile7 As New System.Windows.Forms.SaveFileDialog With {
                    .FileName = sheetstring,
                    .Filter = EnvironmentProbe.GetText(-354069714),
                    .Title = EnvironmentProbe.GetText(-354069819),
                    .InitialDirectory = AppUtilities.DataFolderPath
                }

                ' Cancelling, or leaving the name empty, only restores the default cursor and ends
                ' this export.
                If Not savefile7.ShowDialog = Windows.Forms.DialogResult.OK Or savefile7.FileName = String.Empty Then
                    Cursor.Current = Cursors.Default
                Else
                    multi = 0
                    Cursor.Current = Cursors.WaitCursor

                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354388513)
                    dt_h = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    ' The name of column 1 of this query decides which of two counting commands
                    ' runs next.
                    colName = dt_h.Columns(1).ColumnName
                    If colName = EnvironmentProbe.GetText(-354025640) Then
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354409480)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354409625)
                    End If
                    ' TotalBytes is reset to 0, passed to CountRows with the command, and then
                    ' read back as the count. A count above 1 sets multi.
                    AppUtilities.TotalBytes = 0
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.TotalBytes)
                    itemCount = CInt(AppUtilities.TotalBytes)
                    If itemCount > 1 Then
                        multi = 1
                    End If

                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354037662)
                    dt_x = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    ' field now holds the name of column 2 of this query. It is spliced between
                    ' two fixed fragments to form the data query.
                    field = dt_x.Columns(2).ColumnName

                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354409776)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    ' multi and withReport together pick one of four commands. In each case Nn is
                    ' the count CountRows reports for that same command text, and the rows are
                    ' loaded from it afterward.
                    If multi = 1 Then
                        If withReport <> 1 Then
                            AppUtilities.CommandText = EnvironmentProbe.GetText(-354409799) + field + EnvironmentProbe.GetText(-354408964)
                        Else
                            AppUtilities.CommandText = EnvironmentProbe.GetText(-354409188) + field + EnvironmentProbe.GetText(-354409394)
                        End If
                        AppUtilities.TotalBytes = 0
                        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.TotalBytes)
                        Nn = CInt(AppUtilities.TotalBytes)
                    Else
                        If withReport <> 1 Then
                            AppUtilities.CommandText = EnvironmentProbe.GetText(-354408495) + field + EnvironmentProbe.GetText(-354408682)
                        Else
                            AppUtilities.CommandText = EnvironmentProbe.GetText(-354408805) + field + EnvironmentProbe.GetText(-354408682)
                        End If
                        AppUtilities.TotalBytes = 0
                        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.TotalBytes)
                        Nn = CInt(AppUtilities.TotalBytes)
                    End If

                    ' The table is filled from whatever command the branch above left in
                    ' CommandText, so Nn and these rows come from the same query.
                    dt = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    ' A fixed text is placed in front of the value in column 2 of every row,
                    ' before the new columns shift that column to index 4.
                    For _rowIndex = 0 To dt.Rows.Count - 1
                        dt.Rows(_rowIndex).Item(2) = EnvironmentProbe.GetText(-354095969) & dt.Rows(_rowIndex).Item(2)
                    Next

                    ' Two new columns are inserted at positions 0 and 1, which pushes the queried
                    ' columns right by two, and the old columns 0 and 1, now at 2 and 3, are
                    ' renamed. For example, columns A,B,C become new0,new1,A,B,C.
                    If withReport <> 1 Then
                        dt.Columns.Add(EnvironmentProbe.GetText(-354053229)).SetOrdinal(0)
                        dt.Columns.Add(EnvironmentProbe.GetText(-354407983)).SetOrdinal(1)
                        dt.Columns(2).ColumnName = EnvironmentProbe.GetText(-354150267)
                        dt.Columns(3).ColumnName = EnvironmentProbe.GetText(-353945209)

                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354407962)
                        dt_y = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        ' Rows are paired by index. Positions 0 and 1 of the first Nn rows are
                        ' copied from dt_y, so dt and dt_y must each have at least Nn rows, or the
                        ' indexing throws.
                        For _rowIndex = 1 To Nn
                            dt.Rows(_rowIndex - 1).Item(0) = dt_y.Rows(_rowIndex - 1).Item(0)
                            dt.Rows(_rowIndex - 1).Item(1) = dt_y.Rows(_rowIndex - 1).Item(1)
                        Next
                    Else
                        dt.Columns.Add(EnvironmentProbe.GetText(-354053229)).SetOrdinal(0)
                        dt.Columns.Add(EnvironmentProbe.GetText(-354407983)).SetOrdinal(1)
                        dt.Columns(2).ColumnName = EnvironmentProbe.GetText(-354150267)
                        ' The report layout renames three queried columns instead of two, and any
                        ' column at index 5 is dropped.
                        dt.Columns(3).ColumnName = EnvironmentProbe.GetText(-354123905)
                        dt.Columns(4).ColumnName = EnvironmentProbe.GetText(-353945209)

                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354407962)
                        dt_y = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        For _rowIndex = 1 To Nn
                            dt.Rows(_rowIndex - 1).Item(0) = dt_y.Rows(_rowIndex - 1).Item(0)
                            dt.Rows(_rowIndex - 1).Item(1) = dt_y.Rows(_rowIndex - 1).Item(1)
                        Next

                        If dt.Columns.Count > 5 Then
                            dt.Columns.RemoveAt(5)
                        End If
                    End If

                    Cursor.Current = Cursors.WaitCursor
                    Dim str1 As String = EnvironmentProbe.GetText(-354069972)
                    If AppUtilities.WriteWorksheetFile(savefile7.FileName, dt, str1, AppUtilities.Messages(1744) & EnvironmentProbe.GetText(-354069966)) Then
                        MsgBox(AppUtilities.Messages(1709))
                    Else
                        MsgBox(AppUtilities.Messages(1744) & EnvironmentProbe.GetText(-354069966))
                    End If
                    Cursor.Current = Cursors.Default
                End If

            Else

                ' Without that table, the same file name is offered. Here Nn is simply the row
                ' count of the single data query rather than a CountRows result.
                sheetstring = EnvironmentProbe.GetText(-354409502)
                sheetstring += EnvironmentProbe.GetText(-354083876)

                Dim savefile4 As New System.Windows.Forms.SaveFileDialog With {
                    .FileName = sheetstring,
                    .Filter = EnvironmentProbe.GetText(-354069714),
                    .Title = EnvironmentProbe.GetText(-354069819),
                    .InitialDirectory = AppUtilities.DataFolderPath
                }

                If Not savefile4.ShowDialog = Windows.Forms.DialogResult.OK Or savefile4.FileName = String.Empty Then
                    Cursor.Current = Cursors.Default
                Else
                    Cursor.Current = Cursors.WaitCursor
                    multi = 0

                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354037662)
                    dt_x = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    ' As in the other branch, the name of column 2 of this query becomes the
                    ' middle part of the data command.
                    field = dt_x.Columns(2).ColumnName
                    If withReport <> 1 Then
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354408086) + field + EnvironmentProbe.GetText(-354408170)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354408383) + field + EnvironmentProbe.GetText(-354408339)
                    End If

                    dt = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    Nn = dt.Rows.Count

                    ' dt3 is created on every path but is only given columns, filled and written
                    ' when withReport is 1.
                    dt3 = New DataTable()

                    If withReport <> 1 Then
                        dt.Columns.Add(EnvironmentProbe.GetText(-354053229)).SetOrdinal(0)
                        dt.Columns.Add(EnvironmentProbe.GetText(-354407983)).SetOrdinal(1)
                        dt.Columns(2).ColumnName = EnvironmentProbe.GetText(-354150267)
                        dt.Columns(3).ColumnName = EnvironmentProbe.GetText(-353945209)

                        ' When PendingFiles holds more than one entry, a different query supplies
                        ' the values for the first two columns.
                        If AppUtilities.PendingFiles.Count > 1 Then
                            AppUtilities.CommandText = EnvironmentProbe.GetText(-354407517)
                        Else
                            AppUtilities.CommandText = EnvironmentProbe.GetText(-354407962)
                        End If

                        dt_y = AppUtilities.FillDataTable(AppUtilities.CommandText)

                        For _rowIndex = 1 To Nn
                            dt.Rows(_rowIndex - 1).Item(0) = dt_y.Rows(_rowIndex - 1).Item(0)
                            dt.Rows(_rowIndex - 1).Item(1) = dt_y.Rows(_rowIndex - 1).Item(1)
                            ' Column 2, which was query column 0 before the insert, is trimmed and
                            ' given a fixed prefix.
                            dt.Rows(_rowIndex - 1).Item(2) = EnvironmentProbe.GetText(-353933069) + Trim(dt.Rows(_rowIndex - 1).Item(2).ToString)
                        Next

                        ' One column is removed by name, and then whichever column sits at index 4
                        ' after that removal. Swapping the two steps would remove a different
                        ' column.
                        dt.Columns.Remove(EnvironmentProbe.GetText(-354110238))
                        dt.Columns.RemoveAt(4)

                    Else

                        If AppUtilities.PendingFiles.Count > 1 Then
                            AppUtilities.CommandText = EnvironmentProbe.GetText(-354407517)
                        Else
                            AppUtilities.CommandText = EnvironmentProbe.GetText(-354407962)
                        End If

                        dt_y = AppUtilities.FillDataTable(AppUtilities.CommandText)

                        ' The report export builds a new five-column table instead of reshaping
                        ' dt. The fourth column's type comes from Type.GetType on a name, and the
                        ' other columns keep the default String type.
                        dt3.Columns.Add(EnvironmentProbe.GetText(-354053229))
                        dt3.Columns.Add(EnvironmentProbe.GetText(-354407983))
                        dt3.Columns.Add(EnvironmentProbe.GetText(-354150267))
                        dt3.Columns.Add(EnvironmentProbe.GetText(-354123905), System.Type.GetType(EnvironmentProbe.GetText(-354075104)))
                        dt3.Columns.Add(EnvironmentProbe.GetText(-353945209))

                        For _rowIndex = 1 To Nn
                            rowd = dt3.NewRow()
                            rowd(EnvironmentProbe.GetText(-354053229)) = dt_y.Rows(_rowIndex - 1).Item(0)
                            rowd(EnvironmentProbe.GetText(-354407983)) = dt_y.Rows(_rowIndex - 1).Item(1)
                            rowd(EnvironmentProbe.GetText(-354150267)) = EnvironmentProbe.GetText(-353933069) + Trim(dt.Rows(_rowIndex - 1).Item(0).ToString)
                            ' An empty value in query column 1 is stored as 0. Any other value is
                            ' passed through FormatNumber with four decimals, so 2.5 becomes
                            ' 2.5000.
                            If dt.Rows(_rowIndex - 1).Item(1).ToString() <> "" Then
                                rowd(EnvironmentProbe.GetText(-354123905)) = FormatNumber(dt.Rows(_rowIndex - 1).Item(1), 4)
                            Else
                                rowd(EnvironmentProbe.GetText(-354123905)) = 0
                            End If
                            ' Query column 2 gets the same fixed prefix used in the non-report
                            ' layout of the other branch.
                            rowd(EnvironmentProbe.GetText(-353945209)) = EnvironmentProbe.GetText(-354095969) & dt.Rows(_rowIndex - 1).Item(2)
                            dt3.Rows.Add(rowd)
                        Next
                    End If

                    Cursor.Current = Cursors.WaitCursor
                    Dim str1 As String = EnvironmentProbe.GetText(-354069972)

                    ' The table written depends on withReport: the reshaped dt without a report,
                    ' or the newly built dt3 with one.
                    If withReport <> 1 Then
                        If AppUtilities.WriteWorksheetFile(savefile4.FileName, dt, str1, AppUtilities.Messages(1744) & EnvironmentProbe.GetText(-354069966)) Then
                            MsgBox(AppUtilities.Messages(1709))
                        Else
                            MsgBox(AppUtilities.Messages(1744) & EnvironmentProbe.GetText(-354069966))
                        End If
                    Else
                        If AppUtilities.WriteWorksheetFile(savefile4.FileName, dt3, str1, AppUtilities.Messages(1744) & EnvironmentProbe.GetText(-354069966)) Then
                            MsgBox(AppUtilities.Messages(1709))
                        Else
                            MsgBox(AppUtilities.Messages(1744) & EnvironmentProbe.GetText(-354069966))
                        End If
                    End If
                    Cursor.Current = Cursors.Default
                End If
            End If

        Else

            ' CheckSelection's result is converted to Integer. A result of 0 runs RunAnalysis
            ' before anything is exported.
            Dim iaddp As Integer = CInt(CheckSelection(iaddp))

            If iaddp = 0 Then

                RunAnalysis()

            End If

            ' Same gate and suggested file name as the first export of the other branch, but with
            ' a different query prefix, closing fragment and header for column 0.
            If AppUtilities.TimestampBuffer(13) = 0 Then

                sheetstring = EnvironmentProbe.GetText(-354409985)
                sheetstring += EnvironmentProbe.GetText(-354083876)

                Dim savefile1 As New System.Windows.Forms.SaveFileDialog With {
                    .FileName = sheetstring,
                    .Filter = EnvironmentProbe.GetText(-354069714),
                    .Title = EnvironmentProbe.GetText(-354069819),
                    .InitialDirectory = AppUtilities.DataFolderPath
                }

                If savefile1.ShowDialog = Windows.Forms.DialogResult.OK And savefile1.FileName <> String.Empty Then

                    field = AppUtilities.TabIndex
                    syntax = EnvironmentProbe.GetText(-354346006)
                    For i = 2 To field - 1
                        syntax = syntax + EnvironmentProbe.GetText(-354410052) + Trim(Str(i)) + EnvironmentProbe.GetText(-354033120)
                    Next i
                    syntax = syntax + EnvironmentProbe.GetText(-354410052) + Trim(Str(field)) + EnvironmentProbe.GetText(-354407705)
                    dt0 = AppUtilities.FillDataTable(syntax)
                    dt0.Columns(0).ColumnName = EnvironmentProbe.GetText(-354407823)
                    For _rowIndex = 1 To dt0.Columns.Count - 1
                        dt0.Columns(_rowIndex).ColumnName = EnvironmentProbe.GetText(-354410251) + Trim(Str(_rowIndex + 1))
                    Next

                    Cursor.Current = Cursors.WaitCursor
                    Dim str1 As String = EnvironmentProbe.GetText(-354069972)
                    If AppUtilities.WriteWorksheetFile(savefile1.FileName, dt0, str1, AppUtilities.Messages(1744) & EnvironmentProbe.GetText(-354069966)) Then
                        MsgBox(AppUtilities.Messages(1709))
                    Else
                        MsgBox(AppUtilities.Messages(1744) & EnvironmentProbe.GetText(-354069966))
                    End If
                    Cursor.Current = Cursors.Default
                End If
            End If

            ' myyot tests a different table here than in the other branch, and it chooses the
            ' layout of the last worksheet.
            myyot = 0
            FN = EnvironmentProbe.GetText(-354347481)
            If AppUtilities.TableExists(FN) Then
                myyot = 1
            End If

            ' This worksheet is offered every time this branch runs, regardless of
            ' TimestampBuffer.
            sheetstring = EnvironmentProbe.GetText(-354407936)
            sheetstring += EnvironmentProbe.GetText(-354083876)

            Dim savefile5 As New System.Windows.Forms.SaveFileDialog With {
                .FileName = sheetstring,
                .Filter = EnvironmentProbe.GetText(-354069714),
                .Title = EnvironmentProbe.GetText(-354069819),
                .InitialDirectory = AppUtilities.DataFolderPath
            }

            If savefile5.ShowDialog = Windows.Forms.DialogResult.OK And savefile5.FileName <> String.Empty Then

                Cursor.Current = Cursors.WaitCursor

                ' dt and dt_i are read separately and paired by row index. lastrow comes from
                ' dt_i, so dt must have at least as many rows.
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354407903)
                dt = AppUtilities.FillDataTable(AppUtilities.CommandText)

                AppUtilities.CommandText = EnvironmentProbe.GetText(-354407019)
                dt_i = AppUtilities.FillDataTable(AppUtilities.CommandText)
                lastrow = dt_i.Rows.Count

                ' dt2 has five fixed columns, then one column per file numbered 1 to FileIndex,
                ' then a total column. With FileIndex = 3 that makes 5 + 3 + 1 = 9 columns.
                dt2 = New DataTable
                dt2.Columns.Add(EnvironmentProbe.GetText(-354053229))
                dt2.Columns.Add(EnvironmentProbe.GetText(-354407115))
                dt2.Columns.Add(EnvironmentProbe.GetText(-354407110))
                dt2.Columns.Add(EnvironmentProbe.GetText(-354407210))
                dt2.Columns.Add(EnvironmentProbe.GetText(-354407200))
                For ridx = 1 To AppUtilities.FileIndex
                    dt2.Columns.Add(EnvironmentProbe.GetText(-354407177) + Trim(Str(ridx)))
                Next ridx
                dt2.Columns.Add(EnvironmentProbe.GetText(-354407292))

                For _rowIndex = 1 To lastrow
                    ' Rows whose column 2 is 0 are left out of the worksheet entirely.
                    If dt.Rows(_rowIndex - 1).Item(2) <> 0 Then
                        rowd = dt2.NewRow
                        ' With several pending files, column 0 of dt is a 1-based index into
                        ' PendingFiles and is replaced by that entry's text. For example, 2
                        ' selects PendingFiles(1).
                        If AppUtilities.PendingFiles.Count > 1 Then
                            rowd(EnvironmentProbe.GetText(-354053229)) = AppUtilities.PendingFiles(dt.Rows(_rowIndex - 1).Item(0) - 1).ToString
                        Else
                            rowd(EnvironmentProbe.GetText(-354053229)) = dt.Rows(_rowIndex - 1).Item(0)
                        End If

                        rowd(EnvironmentProbe.GetText(-354407115)) = dt_i.Rows(_rowIndex - 1).Item(1)
                        rowd(EnvironmentProbe.GetText(-354407110)) = dt.Rows(_rowIndex - 1).Item(1)
                        rowd(EnvironmentProbe.GetText(-354407210)) = dt.Rows(_rowIndex - 1).Item(2)
                        ' The flag column is 1 when columns 1 and 2 give the same text through
                        ' Str, and 0 otherwise. For example, 3 and 3.0 both print as " 3" and
                        ' count as equal.
                        If Str(dt.Rows(_rowIndex - 1).Item(1)) = Str(dt.Rows(_rowIndex - 1).Item(2)) Then
                            rowd(EnvironmentProbe.GetText(-354407200)) = 1
                        Else
                            rowd(EnvironmentProbe.GetText(-354407200)) = 0
                        End If

                        sum_yot = 0
                        ' Columns 3 to FileIndex+2 of dt are copied into the numbered columns and
                        ' added up. With FileIndex = 2 and values 4 and 5, the total column gets
                        ' 9.
                        For lim = 1 To AppUtilities.FileIndex
                            rowd(EnvironmentProbe.GetText(-354407177) + Trim(Str(lim))) = dt.Rows(_rowIndex - 1).Item(lim + 2)
                            sum_yot = sum_yot + dt.Rows(_rowIndex - 1).Item(lim + 2)
                        Next lim
                        rowd(EnvironmentProbe.GetText(-354407292)) = sum_yot
                        dt2.Rows.Add(rowd)
                    End If
                Next

                Cursor.Current = Cursors.WaitCursor
                Dim str1 As String = EnvironmentProbe.GetText(-354069972)
                If AppUtilities.WriteWorksheetFile(savefile5.FileName, dt2, str1, AppUtilities.Messages(1744) & EnvironmentProbe.GetText(-354069966)) Then
                    MsgBox(AppUtilities.Messages(1709))
                Else
                    MsgBox(AppUtilities.Messages(1744) & EnvironmentProbe.GetText(-354069966))
                End If
                Cursor.Current = Cursors.Default

            End If

            ' The final worksheet is also offered on every run of this branch, after the item
            ' table.
            sheetstring = EnvironmentProbe.GetText(-354407282)
            sheetstring += EnvironmentProbe.GetText(-354083876)

            Dim savefile6 As New System.Windows.Forms.SaveFileDialog With {
                .FileName = sheetstring,
                .Filter = EnvironmentProbe.GetText(-354069714),
                .Title = EnvironmentProbe.GetText(-354069819),
                .InitialDirectory = AppUtilities.DataFolderPath
            }

            If savefile6.ShowDialog = Windows.Forms.DialogResult.OK And savefile6.FileName <> String.Empty Then

                ' dt_m gets its columns only inside the branch chosen below, so its layout depends
                ' on myyot.
                dt_m = New DataTable

                pagenum = 0

                ' CheckSelection is asked again, so RunAnalysis can run a second time before this
                ' last table is queried.
                iaddp = CInt(CheckSelection(iaddp))
                If iaddp = 0 Then
                    RunAnalysis()
                End If

                pagenum = 1

                If myyot = 1 Then
                    If pagenum <> 1 Then
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354407259) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.GetText(-354406433)
                        dt_v = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        Nn = dt_v.Rows.Count

                        dt_m.Columns.Add(EnvironmentProbe.GetText(-354150267))
                        dt_m.Columns.Add(EnvironmentProbe.GetText(-354407823))

                        For _rowIndex = 1 To Nn
                            rowd = dt_m.NewRow
                            rowd(EnvironmentProbe.GetText(-354150267)) = dt_v.Rows(_rowIndex - 1).Item(0)
                            rowd(EnvironmentProbe.GetText(-354407823)) = dt_v.Rows(_rowIndex - 1).Item(1)
                            dt_m.Rows.Add(rowd)
                        Next
                    Else
                        ' FileIndex is spliced into this query, and its rows are copied into three
                        ' columns in query order.
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354406525) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.GetText(-354406717)
                        dt_v = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        Nn = dt_v.Rows.Count

                        dt_m.Columns.Add(EnvironmentProbe.GetText(-354150267))
                        dt_m.Columns.Add(EnvironmentProbe.GetText(-354123905))
                        dt_m.Columns.Add(EnvironmentProbe.GetText(-354407823))

                        For _rowIndex = 1 To Nn
                            rowd = dt_m.NewRow
                            rowd(EnvironmentProbe.GetText(-354150267)) = dt_v.Rows(_rowIndex - 1).Item(0)
                            rowd(EnvironmentProbe.GetText(-354123905)) = dt_v.Rows(_rowIndex - 1).Item(1)
                            rowd(EnvironmentProbe.GetText(-354407823)) = dt_v.Rows(_rowIndex - 1).Item(2)
                            dt_m.Rows.Add(rowd)
                        Next
                    End If
                Else
                    ' Without the table, FileIndex is spliced into the query twice, and the rows
                    ' are shaped into the same three headers.
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354342013) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.GetText(-354406748) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.GetText(-354406868)
                    dt_v = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    Nn = dt_v.Rows.Count

                    dt_m.Columns.Add(EnvironmentProbe.GetText(-354150267))
                    dt_m.Columns.Add(EnvironmentProbe.GetText(-354123905))
                    dt_m.Columns.Add(EnvironmentProbe.GetText(-354407823))

                    For _rowIndex = 1 To Nn
                        rowd = dt_m.NewRow
                        ' The first column takes the same fixed prefix used for the item labels in
                        ' the earlier exports.
                        rowd(EnvironmentProbe.GetText(-354150267)) = EnvironmentProbe.GetText(-353933069) & dt_v.Rows(_rowIndex - 1).Item(0)
                        rowd(EnvironmentProbe.GetText(-354123905)) = dt_v.Rows(_rowIndex - 1).Item(1)
                        ' As in the item table, with several pending files the 1-based number in
                        ' query column 2 is replaced by the matching PendingFiles entry.
                        If AppUtilities.PendingFiles.Count > 1 Then
                            rowd(EnvironmentProbe.GetText(-354407823)) = AppUtilities.PendingFiles(dt_v.Rows(_rowIndex - 1).Item(2) - 1).ToString
                        Else
                            rowd(EnvironmentProbe.GetText(-354407823)) = dt_v.Rows(_rowIndex - 1).Item(2)
                        End If
                        dt_m.Rows.Add(rowd)
                    Next
                End If

                _rowIndex = 1

                Cursor.Current = Cursors.WaitCursor
                Dim str1 As String = EnvironmentProbe.GetText(-354069972)
                ' Success or failure is reported the same way as in every other export.
                If AppUtilities.WriteWorksheetFile(savefile6.FileName, dt_m, str1, AppUtilities.Messages(1744) & EnvironmentProbe.GetText(-354069966)) Then
                    MsgBox(AppUtilities.Messages(1709))
                Else
                    MsgBox(AppUtilities.Messages(1744) & EnvironmentProbe.GetText(-354069966))
                End If
                Cursor.Current = Cursors.Default

            End If
        End If

    End Sub
#End Region
End Class
