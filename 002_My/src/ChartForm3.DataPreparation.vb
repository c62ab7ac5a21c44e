' Prepares the database tables behind this chart form and exports chart data to a text file. A
' click on DeleteButton either reloads the chart or, after an optional Yes/No check, shows
' ProgressForm and calls PrepareData. PrepareData runs a fixed sequence of commands through
' AppUtilities, builds two DataTables and bulk-copies them into tables, then closes ProgressForm
' and reports the outcome recorded in Labels(11). The work shares state in AppUtilities:
' CommandText holds each command before it runs, FileSizeBytes is reused for every scalar read,
' and Labels, LastErrorCode and ConnectFailureCode carry results to other code. ExportClick writes
' the rows of one query as delimited UTF-8 lines.
Imports Microsoft.VisualBasic.CompilerServices

Partial Friend NotInheritable Class ChartForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs a long, strictly ordered sequence of commands, each stored in AppUtilities.CommandText
    ''' and then executed, so later commands can rely on tables that earlier steps create or
    ''' refresh. The method has no return value; its results are the database tables it leaves
    ''' behind, LastErrorCode, and Labels(11), which decides the closing message.
    ''' </summary>
    Private Sub PrepareData()
        ' Each RunConditionalUpdate call gets a table name from EnvironmentProbe.dgh; the same
        ' names come back later in the method, so this order has to be kept.
        Dim tableName As String = EnvironmentProbe.dgh(-354131755)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.dgh(-354124227)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.dgh(-354037537)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.dgh(-354131740)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.dgh(-354131716)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.dgh(-354131812)
        AppUtilities.RunConditionalUpdate(tableName)
        ' This name is tested by TableExists below and is also the bulk-copy target inside that
        ' block, so the table is built only on the first run.
        tableName = EnvironmentProbe.dgh(-354115606)

        Dim sourceTable As DataTable
        Dim newTable As DataTable
        Dim columnList As String
        Dim count As Integer
        Dim exists As Short
        Dim newRow As DataRow
        Dim tableObject As Object
        Dim flag As Short
        Dim rowTotal As Integer
        Dim inRange As Short
        Dim proceed As Short
        Dim found As Short
        Dim matrixTable As DataTable
        Dim suffix As String
        Dim columnsTable As DataTable
        Dim answer As Short
        Dim rowCountValue As Integer
        Dim targetTable As String
        Dim rowCount As Integer
        Dim emptyText As String

        If Not AppUtilities.TableExists(tableName) Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354121352)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354121564)
            matrixTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' rowCount is the number of rows the query returned, and the loop below makes exactly
            ' that many rows in newTable.
            rowCount = CInt(CStr(matrixTable.Rows.Count))

            newTable = New DataTable
            newTable.Columns.Add(EnvironmentProbe.dgh(-354079288))
            newTable.Columns.Add(EnvironmentProbe.dgh(-354025640))
            ' The index is 1-based, which sets the numbering of the generated labels; the source
            ' row read for each one is _rowIndex - 1.
            For _rowIndex = 1 To rowCount
                newRow = newTable.NewRow
                ' Only single-digit indexes get the extra fixed string in front. Str(7) gives "
                ' 7", Trim makes it "7" and the prefix goes before it, while 12 becomes "12" with
                ' no prefix.
                If _rowIndex < 10 Then
                    suffix = EnvironmentProbe.dgh(-354053509) & Format(Trim(Str(_rowIndex)), String.Empty)
                Else
                    suffix = Format(Trim(Str(_rowIndex)), String.Empty)
                End If
                newRow(EnvironmentProbe.dgh(-354079288)) = EnvironmentProbe.dgh(-354121708) & suffix
                ' Only the first field of each source row is copied, so row 1 of newTable takes
                ' matrixTable row 0.
                newRow(EnvironmentProbe.dgh(-354025640)) = matrixTable.Rows(_rowIndex - 1)(0)
                newTable.Rows.Add(newRow)
            Next
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354121703)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Dim targetName As String = EnvironmentProbe.dgh(-354115606)
            tableObject = newTable
            ' The table is passed as an Object and cast back afterwards, so newTable refers to
            ' whatever BulkCopyValue leaves in tableObject.
            AppUtilities.BulkCopyValue(tableObject, targetName)
            newTable = CType(tableObject, DataTable)
        End If

        AppUtilities.CommandText = EnvironmentProbe.dgh(-354131793)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        tableName = EnvironmentProbe.dgh(-354070496)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.dgh(-354127196)
        AppUtilities.RunConditionalUpdate(tableName)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354131927)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354131041)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354131216)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        tableName = EnvironmentProbe.dgh(-354115606)
        AppUtilities.RunConditionalUpdate(tableName)
        ' FileIndex is inserted as text between two fixed fragments. For example, 5 gives Str "
        ' 5", which Trim turns into "5".
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354131446) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354130494)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354130511)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354130662)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354130733)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' flag is set to 1 only when the table exists. That choice runs a single command in place
        ' of the longer rebuild in the Else branch.
        flag = 0
        tableName = EnvironmentProbe.dgh(-354070405)
        If AppUtilities.TableExists(tableName) Then
            flag = 1
        End If
        If flag = 1 Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354130805)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Else
            tableName = EnvironmentProbe.dgh(-354070345)
            AppUtilities.RunConditionalUpdate(tableName)
            tableName = EnvironmentProbe.dgh(-354069596)
            AppUtilities.RunConditionalUpdate(tableName)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354123193)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354122261)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' The Labels(1) test picks one of two commands here, and the same test at the later
            ' section decides whether the range and column checks run at all.
            If AppUtilities.Labels(1) = EnvironmentProbe.dgh(-354065183) Then
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354122726)
            Else
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354121874)
            End If
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354121991)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354130906)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354130119)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If

        ' FileSizeBytes is reset to 0 before every scalar read in this method because the same
        ' field is reused for each count.
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354122175)
        AppUtilities.FileSizeBytes = 0L
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        count = CInt(AppUtilities.FileSizeBytes)
        ' When the count is below 3, the method reruns the update on the -354069596 table and the
        ' -354121874 and -354121991 commands, the same steps the Else branch above runs when
        ' Labels(1) does not match.
        If count < 3 Then
            tableName = EnvironmentProbe.dgh(-354069596)
            AppUtilities.RunConditionalUpdate(tableName)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354121874)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354121991)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If

        tableName = EnvironmentProbe.dgh(-354131740)
        AppUtilities.RunConditionalUpdate(tableName)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354130348)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        tableName = EnvironmentProbe.dgh(-354068779)
        AppUtilities.RunConditionalUpdate(tableName)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354129555)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        emptyText = String.Empty
        ' LoadColumnValues is given FooterText and an empty string, and FooterText is then used as
        ' the query text for FillDataTable.
        AppUtilities.LoadColumnValues(AppUtilities.FooterText, emptyText)
        sourceTable = AppUtilities.FillDataTable(AppUtilities.FooterText)
        ' The same table that was updated just before the fill is updated again after it, so the
        ' fill sees its state between the two updates.
        tableName = EnvironmentProbe.dgh(-354068779)
        AppUtilities.RunConditionalUpdate(tableName)

        ' Every DBNull from column 1 onward becomes 0 before the bulk copy, and column 0 is left
        ' as it is. A row (A, null, 3) becomes (A, 0, 3).
        For _rowIndex = 0 To sourceTable.Rows.Count - 1
            For _columnIndex = 1 To sourceTable.Columns.Count - 1
                If IsDBNull(sourceTable.Rows(_rowIndex)(_columnIndex)) Then
                    sourceTable.Rows(_rowIndex)(_columnIndex) = 0
                End If
            Next
        Next

        ' The column-list text is built from the source table's own column names, so the target
        ' definition follows whatever columns the fill returned. Column 0 is not added by these
        ' lines.
        columnList = EnvironmentProbe.dgh(-354129920)
        For _rowIndex = 1 To sourceTable.Columns.Count - 2
            columnList = columnList & EnvironmentProbe.dgh(-354077902) & Trim(sourceTable.Columns(_rowIndex).ColumnName.ToString) & EnvironmentProbe.dgh(-354077894)
        Next
        ' After the loop, _rowIndex is one past its end value (Columns.Count - 1), so this line
        ' adds the last column with a different closing string. With 4 columns, the loop adds
        ' columns 1 and 2 and this line adds column 3.
        columnList = columnList & EnvironmentProbe.dgh(-354077902) & Trim(sourceTable.Columns(_rowIndex).ColumnName.ToString) & EnvironmentProbe.dgh(-354025791)
        targetTable = EnvironmentProbe.dgh(-354131716)
        ' The command runs on the target table name first, and the bulk copy then loads
        ' sourceTable into that table. This is the same name that gets a conditional update at the
        ' start of the method.
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354025770) & targetTable & columnList
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        tableObject = sourceTable
        AppUtilities.BulkCopyValue(tableObject, targetTable)
        sourceTable = CType(tableObject, DataTable)

        ' Labels(11) gets a marker value here. The Yes branch below may replace it, and the end of
        ' the method picks its message by comparing against this same marker.
        AppUtilities.Labels(11) = EnvironmentProbe.dgh(-354129888)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354129866)
        AppUtilities.FileSizeBytes = 0L
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        count = CInt(AppUtilities.FileSizeBytes)
        ' A count of 5 or more sets LastErrorCode to 45 for other code to read. Processing
        ' continues regardless.
        If count >= 5 Then
            AppUtilities.LastErrorCode = 45
        End If

        ' The whole optional section runs only when Labels(1) differs from the value that selected
        ' the first command at the earlier branch.
        If AppUtilities.Labels(1) <> EnvironmentProbe.dgh(-354065183) Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354128930)
            AppUtilities.FileSizeBytes = 0L
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            rowTotal = CInt(AppUtilities.FileSizeBytes)
            inRange = 0
            ' Both bounds are inclusive, so totals from 20 to 30000 qualify. A total of 19 or
            ' 30001 skips the section and leaves proceed unset.
            If rowTotal >= 20 And rowTotal <= 30000L Then
                inRange = 1
            End If
            If inRange = 1 Then
                proceed = 1
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354040668)
                columnsTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                found = 0
                ' found becomes 1 if any column in the query result has the name from
                ' dgh(-354029256). The loop keeps scanning after a match.
                For _rowIndex = 0 To columnsTable.Columns.Count - 1
                    If columnsTable.Columns(_rowIndex).ColumnName.ToString = EnvironmentProbe.dgh(-354029256) Then
                        found = 1
                    End If
                Next
                If found = 1 Then
                    ' ProgressForm is closed before the Yes/No question. It is closed again at the
                    ' end of the method.
                    My.Forms.ProgressForm.Close()
                    answer = CShort(MsgBox(AppUtilities.Messages(1133) & EnvironmentProbe.dgh(-354026867) & AppUtilities.Messages(1209), MsgBoxStyle.YesNo Or MsgBoxStyle.Question))
                    ' Yes runs three extra commands and changes Labels(11) to a non-marker value.
                    ' No sets proceed to 0, which skips the whole processing block below.
                    If answer = MsgBoxResult.Yes Then
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-354128901)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-354129063)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-354129111)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        If AppUtilities.Labels(11) <> EnvironmentProbe.dgh(-354129888) Then
                            AppUtilities.Labels(11) = EnvironmentProbe.dgh(-354029256)
                        Else
                            AppUtilities.Labels(11) = EnvironmentProbe.dgh(-354129189)
                        End If
                    Else
                        proceed = 0
                    End If
                End If
                ' proceed is 1 when the column was absent, or when it was present and the user
                ' answered Yes.
                If proceed = 1 Then
                    tableName = EnvironmentProbe.dgh(-354129176)
                    AppUtilities.RunConditionalUpdate(tableName)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354129159)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354129231)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354129311)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354129390)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354128448)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    tableName = EnvironmentProbe.dgh(-354069546)
                    AppUtilities.RunConditionalUpdate(tableName)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354128392)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354128567)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354128723)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    tableName = EnvironmentProbe.dgh(-354128875)
                    AppUtilities.RunConditionalUpdate(tableName)
                    tableName = EnvironmentProbe.dgh(-354128859)
                    AppUtilities.RunConditionalUpdate(tableName)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354128847)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354127894)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354128125)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    tableName = EnvironmentProbe.dgh(-354128186)
                    AppUtilities.RunConditionalUpdate(tableName)
                    tableName = EnvironmentProbe.dgh(-354129176)
                    AppUtilities.RunConditionalUpdate(tableName)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354128181)
                    AppUtilities.FileSizeBytes = 0L
                    ' CountRows writes into FileSizeBytes, and the value is kept in rowCountValue
                    ' for the command built after the existence check.
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    rowCountValue = CInt(AppUtilities.FileSizeBytes)
                    ' exists is 1 only when the table is already there. The command after it runs
                    ' only when the table is missing.
                    exists = 0
                    tableName = EnvironmentProbe.dgh(-354066012)
                    If AppUtilities.TableExists(tableName) Then
                        exists = 1
                    End If
                    If exists = 0 Then
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-354128224)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    End If
                    If exists = 0 Then
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-354128224)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    End If
                    ' The row count is placed between two fixed fragments as plain text. A count
                    ' of 150 gives the digits "150" in the command.
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354128278) & CStr(rowCountValue) & EnvironmentProbe.dgh(-354033111)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354128333)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354135569)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354135644)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
            End If
        End If

        ' The progress form shown by StartButtonClick is closed here. No message appears when
        ' Labels(11) is empty, the marker set earlier gives the short message, and any other value
        ' gives the longer one.
        My.Forms.ProgressForm.Close()
        If AppUtilities.Labels(11) <> String.Empty Then
            If AppUtilities.Labels(11) = EnvironmentProbe.dgh(-354129888) Then
                MsgBox(AppUtilities.Messages(415) & EnvironmentProbe.dgh(-354135722) & AppUtilities.Messages(1438) & EnvironmentProbe.dgh(-354074392) & AppUtilities.Messages(166), MsgBoxStyle.OkOnly)
            Else
                MsgBox(AppUtilities.Messages(415) & EnvironmentProbe.dgh(-354135697) & AppUtilities.Messages(1438) & EnvironmentProbe.dgh(-354135805) & AppUtilities.Messages(24) & EnvironmentProbe.dgh(-354135786) & AppUtilities.Messages(1438) & EnvironmentProbe.dgh(-354135805) & AppUtilities.Messages(30), MsgBoxStyle.OkOnly)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a default file name from the upper-cased DomainName plus a fixed suffix and opens the
    ''' dialog in DataFolderPath.
    ''' </summary>
    Private Sub ExportClick(sender As Object, e As EventArgs)
        Dim txt As String = UCase(AppUtilities.DomainName)
        txt &= EnvironmentProbe.dgh(-354032701)
        Dim m1, x As Integer

        Dim sa As New SaveFileDialog
        sa.FileName = txt
        sa.Filter = EnvironmentProbe.dgh(-354135767)
        sa.Title = EnvironmentProbe.dgh(-354135860)
        sa.InitialDirectory = AppUtilities.DataFolderPath
        Dim Total1 As String

        ' Or does not short-circuit, but the dialog is shown once either way. Cancelling, or an
        ' empty file name, exits without writing anything.
        If sa.ShowDialog <> DialogResult.OK Or sa.FileName = String.Empty Then
            Exit Sub
        Else
            Total1 = sa.FileName
            ' The existing file is removed before the writer opens in append mode, so the export
            ' writes into a new file rather than adding to an old one.
            AppUtilities.DeleteFileIfExists(Total1)

            Try
                Using wrc1 As New System.IO.StreamWriter(sa.FileName, True, System.Text.Encoding.UTF8)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354135834)
                    Dim resultTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    ' When the query returns no rows, the file is created empty and the success
                    ' message is still shown.
                    m1 = resultTable.Rows.Count

                    If m1 > 0 Then
                        For x = 0 To m1 - 1
                            Dim colx As String = Nothing
                            ' The first two fields go through a member of Strings named by dgh,
                            ' called by late binding. Each is trimmed and followed by the same
                            ' separator.
                            colx = Trim(CStr(NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.dgh(-354037125), New Object() {resultTable.Rows(x)(0)}, Nothing, Nothing, Nothing))) & EnvironmentProbe.dgh(-354084397)
                            colx = colx & Trim(CStr(NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.dgh(-354037125), New Object() {resultTable.Rows(x)(1)}, Nothing, Nothing, Nothing))) & EnvironmentProbe.dgh(-354084397)
                            ' The third field is multiplied by 1000 before a late-bound Math
                            ' member is applied; 0.25 becomes 250. Str adds a leading space for
                            ' non-negative values, and Trim removes it.
                            colx &= Trim(Str(NewLateBinding.LateGet(Nothing, GetType(Math), EnvironmentProbe.dgh(-354135942), New Object() {resultTable.Rows(x)(2) * 1000}, Nothing, Nothing, Nothing)))
                            wrc1.WriteLine(colx)
                        Next x
                    End If
                    FileClose(1)
                End Using
                ' This runs only after the whole file has been written.
                MessageBox.Show(AppUtilities.Messages(1709))

            Catch ex As Exception
                ' Any exception while querying or writing shows only its message, and the success
                ' message is skipped.
                MessageBox.Show(ex.Message)

            End Try

        End If
    End Sub

    ''' <summary>
    ''' DeleteButton's text decides the mode. The Messages(1309) text reloads the chart; any other
    ''' text prepares the data and then disables the button.
    ''' </summary>
    Private Sub StartButtonClick(sender As Object, e As EventArgs) Handles DeleteButton.Click
        Dim flag, answer As Short
        Dim lastTable As DataTable
        Dim lastValue As Object

        If DeleteButton.Text = AppUtilities.Messages(1309) Then

            ' Code 878 is cleared, and ClearPending runs before LoadChart under a wait cursor.
            ' Without that code, only the chart is reloaded.
            If AppUtilities.LastErrorCode = 878 Then
                AppUtilities.LastErrorCode = 0

                Cursor.Current = Cursors.WaitCursor

                ClearPending()
                LoadChart()

                Cursor.Current = Cursors.Default
            Else
                LoadChart()
            End If
        Else
            flag = 0
            Dim lastIndex As Integer
            ' This is the same table that PrepareData updates near its start. The confirmation
            ' prompt is asked only when the table already exists.
            Dim tableName As String = EnvironmentProbe.dgh(-354037537)
            If AppUtilities.TableExists(tableName) Then
                flag = 1
            End If

            If flag = 1 Then
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354131617)
                lastTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' lastIndex is Rows.Count - 1, so the check reads column 0 of the final row. The
                ' table is expected to hold at least one row here.
                lastIndex = lastTable.Rows.Count - 1

                lastValue = lastTable.Rows(lastIndex)(0)

                ' The compared string is the same one ClearPending passes on. Its result picks
                ' which prompt is shown, and only the second prompt has a caption.
                If lastValue <> EnvironmentProbe.dgh(-354058697) Then
                    answer = CShort(MsgBox(AppUtilities.Messages(297) & EnvironmentProbe.dgh(-354131773) & AppUtilities.Messages(1086) & EnvironmentProbe.dgh(-354033111), MsgBoxStyle.YesNo))
                Else
                    answer = CShort(MsgBox(AppUtilities.Messages(297) & EnvironmentProbe.dgh(-354131773) & AppUtilities.Messages(1410) & EnvironmentProbe.dgh(-354033111), MsgBoxStyle.YesNo, AppUtilities.Messages(446)))
                End If
                ' Answering No leaves everything untouched. PrepareData does not run and the
                ' button stays enabled.
                If answer = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            ' ProgressForm is closed, reconfigured with a different set of visible controls, and
            ' then shown again.
            My.Forms.ProgressForm.Close()
            My.Forms.ProgressForm.Text = AppUtilities.Messages(1410)
            My.Forms.ProgressForm.Label2.Visible = False
            My.Forms.ProgressForm.Label3.Text = AppUtilities.Messages(422)
            My.Forms.ProgressForm.Label3.Visible = True
            My.Forms.ProgressForm.ListView2.Visible = False
            My.Forms.ProgressForm.Combo_phuongchamAgree.Visible = False
            My.Forms.ProgressForm.SpecialtyBox.Visible = False
            My.Forms.ProgressForm.AxUltraCombo1.Visible = False
            My.Forms.ProgressForm.Command3.Visible = False
            My.Forms.ProgressForm.ManualEntryBox.Visible = True

            My.Forms.ProgressForm.Show()
            ' Refresh paints the form before PrepareData runs synchronously on this thread, which
            ' would otherwise keep it from drawing.
            My.Forms.ProgressForm.Refresh()
            Cursor.Current = Cursors.WaitCursor

            PrepareData()

            ' These lines run only after PrepareData returns. ConnectFailureCode is set to 98 and
            ' the button is disabled, so the preparation cannot be started twice from this form.
            AppUtilities.ConnectFailureCode = 98

            DeleteButton.Enabled = False

            Cursor.Current = Cursors.Default

        End If
    End Sub

    ''' <summary>
    ''' Passes a fixed string from dgh to ReportExporter2.RunScalingAnalysis. It is called only from
    ''' the reload path when LastErrorCode was 878.
    ''' </summary>
    Private Sub ClearPending()
        Dim argument As String = EnvironmentProbe.dgh(-354058697)
        ReportExporter2.RunScalingAnalysis(argument)
    End Sub

End Class
