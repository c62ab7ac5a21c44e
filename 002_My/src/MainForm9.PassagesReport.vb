Imports System.IO
Imports Microsoft.VisualBasic.CompilerServices

Partial Friend NotInheritable Class MainForm9
    Inherits Form

    ''' <summary>
    ''' Builds a passage report for the group named in AppUtilities.Labels(10) and saves it to a
    ''' text file. A chain of database commands fills working tables and a scored term list, then
    ''' the row count and a spread value are checked. Each passage is then written with its terms
    ''' wrapped in markers chosen by a score threshold. The steps hand results to each other through
    ''' the database and the shared AppUtilities fields CommandText, FileSizeBytes, LoadFactor and
    ''' Labels, so their order matters. Unless SingleTableCheck is ticked, Labels(10) switches to
    ''' the other of Fields(1) and Fields(2), and the same chain runs again, appending a second
    ''' section to the same open file before it is opened.
    ''' </summary>
    Friend WithEvents HelpModeCheck As CheckBox
    Friend WithEvents ChiSquareCheck As CheckBox
    Friend WithEvents SingleTableCheck As CheckBox

    ''' <summary>
    ''' Runs on UndoButton.Click. Apart from the help path, the run can stop at five points: fewer
    ''' than three rows after the first build, a spread value below 1, a cancelled or blank save
    ''' dialog, no passages found, or a spread value below 1 in the second pass. Two of these stops
    ''' also disable UndoButton.
    ''' </summary>
    Private Sub ExportReportClick(sender As Object, e As EventArgs) Handles UndoButton.Click
        Dim reportDomain As String
        Dim sqlText, passageText As String
        Dim pos, k As Integer
        Dim resultTable As DataTable
        Dim header As String
        Dim resultTable2 As DataTable
        Dim j As Integer
        Dim stdValue As Double
        Dim saveDialog As SaveFileDialog
        Dim sourceTable As DataTable
        Dim newRow As DataRow
        Dim termTable, sourceTable2 As DataTable
        Dim newRow2 As DataRow
        Dim termTable2 As DataTable
        Dim contextId As Object
        Dim passages, passages2 As DataTable
        Dim levelText As String
        Dim termCount As Integer
        Dim formattedLevel As Object
        Dim threshold As Single
        Dim totalCount As Integer
        Dim fieldCount As Integer
        Dim hasVariables As Short
        Dim passageId, passageKey As Object
        Dim variableTable, variableTable2 As DataTable
        Dim baseName, fileName As String

        ' With HelpModeCheck ticked the handler only shows the level message for
        ' AppUtilities.FileTypeCode. No command runs and no file is written.
        If HelpModeCheck.Checked Then
            ShowLevelMessage()
        Else
            Cursor.Current = Cursors.WaitCursor
            ' The threshold is compared with the second column of each term row when passages are
            ' marked. 3.84 is close to 1.96 squared (3.8416). For example, a term scoring 2.5
            ' passes the 1.96 cut but not the 3.84 one.
            If ChiSquareCheck.Checked Then
                threshold = 3.84F
            Else
                threshold = 1.96F
            End If
            ' The string from this id is both the command run here and the destination name given
            ' to BulkCopyValue below. It is issued before the build and again in each clean-up
            ' sequence.
            sqlText = EnvironmentProbe.DecryptString(-353957599)
            AppUtilities.RunConditionalUpdate(sqlText)
            ' levelText is read here, and read again for the second pass. It goes into every
            ' result row's first column through String.Format, and into the command built just
            ' after the bulk copy through Format.
            levelText = EnvironmentProbe.DecryptString(-354053509)
            sqlText = EnvironmentProbe.DecryptString(-353978272)
            AppUtilities.RunConditionalUpdate(sqlText)
            AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353978242)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' Columns added by name only are String columns, so every value written into
            ' resultTable below, including the computed ratio, is stored as text before the bulk
            ' copy.
            resultTable = New DataTable
            resultTable.Columns.Add(EnvironmentProbe.DecryptString(-353977346))
            resultTable.Columns.Add(EnvironmentProbe.DecryptString(-354079288))
            resultTable.Columns.Add(EnvironmentProbe.DecryptString(-353977470))
            resultTable.Columns.Add(EnvironmentProbe.DecryptString(-353977462))
            resultTable.Columns.Add(EnvironmentProbe.DecryptString(-353931662))
            resultTable.Columns.Add(EnvironmentProbe.DecryptString(-353904405))
            ' The two command variants share their first three fragments and differ only in the
            ' last two. Labels(10) is spliced into all four gaps, so the group name must already
            ' be set before this point.
            If ChiSquareCheck.Checked Then
                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353977454) & AppUtilities.Labels(10) & EnvironmentProbe.DecryptString(-353977516) & AppUtilities.Labels(10) & EnvironmentProbe.DecryptString(-353977495) & AppUtilities.Labels(10) & EnvironmentProbe.DecryptString(-353977677) & AppUtilities.Labels(10) & EnvironmentProbe.DecryptString(-353977763)
            Else
                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353977454) & AppUtilities.Labels(10) & EnvironmentProbe.DecryptString(-353977516) & AppUtilities.Labels(10) & EnvironmentProbe.DecryptString(-353977495) & AppUtilities.Labels(10) & EnvironmentProbe.DecryptString(-353977729) & AppUtilities.Labels(10) & EnvironmentProbe.DecryptString(-353977831)
            End If
            sourceTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' Each source row must have at least four columns. Column 0 and column 3 are copied,
            ' columns 1 and 2 each pass through a Math method, and the last result column is
            ' column 2 divided by column 3.
            For _rowIndex = 0 To sourceTable.Rows.Count - 1
                newRow = resultTable.NewRow
                newRow(EnvironmentProbe.DecryptString(-353977346)) = EnvironmentProbe.DecryptString(-353933069) & String.Format(EnvironmentProbe.DecryptString(-353977797), levelText)
                newRow(EnvironmentProbe.DecryptString(-354079288)) = sourceTable.Rows(_rowIndex)(0)
                ' The Math method is looked up by a name from the string table and bound at run
                ' time, with the cell value as its single argument. A name or argument type that
                ' does not match therefore fails only when this line runs.
                newRow(EnvironmentProbe.DecryptString(-353977470)) = NewLateBinding.LateGet(Nothing, GetType(Math), EnvironmentProbe.DecryptString(-354047922), New Object() {sourceTable.Rows(_rowIndex)(1)}, Nothing, Nothing, Nothing)
                newRow(EnvironmentProbe.DecryptString(-353977462)) = NewLateBinding.LateGet(Nothing, GetType(Math), EnvironmentProbe.DecryptString(-354047922), New Object() {sourceTable.Rows(_rowIndex)(2)}, Nothing, Nothing, Nothing)
                newRow(EnvironmentProbe.DecryptString(-353931662)) = sourceTable.Rows(_rowIndex)(3)
                ' The division is late-bound on the two cell objects, so the result type follows
                ' their runtime types. For 6 and 3 the cell receives 2, stored as text in the
                ' String column.
                newRow(EnvironmentProbe.DecryptString(-353904405)) = sourceTable.Rows(_rowIndex)(2) / sourceTable.Rows(_rowIndex)(3)
                resultTable.Rows.Add(newRow)
            Next
            ' Loads the whole built table in one call, into the object named by the same string
            ' the first clean-up command uses.
            AppUtilities.BulkCopyValue(resultTable, EnvironmentProbe.DecryptString(-353957599))
            formattedLevel = Format(levelText, EnvironmentProbe.DecryptString(-354139403))
            AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353976882) + formattedLevel + EnvironmentProbe.DecryptString(-354095969)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            sqlText = EnvironmentProbe.DecryptString(-354070345)
            AppUtilities.RunConditionalUpdate(sqlText)
            ' The threshold-dependent command differs between the two settings only in its closing
            ' fragment, with Labels(10) spliced in before it.
            If ChiSquareCheck.Checked Then
                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353976951) & AppUtilities.Labels(10) & EnvironmentProbe.DecryptString(-353976977)
            Else
                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353976951) & AppUtilities.Labels(10) & EnvironmentProbe.DecryptString(-353977046)
            End If
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.DecryptString(-354122261)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353977099)
            ' FileSizeBytes is zeroed before the read. If the read sets nothing, the value stays 0
            ' and falls into the stop branch below.
            AppUtilities.FileSizeBytes = 0
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            ' Fewer than three rows ends the run with a message, three clean-up commands and
            ' UndoButton disabled. A count of 2 stops here and 3 goes on. No save dialog appears
            ' in this case.
            If AppUtilities.FileSizeBytes < 3 Then
                MsgBox(EnvironmentProbe.DecryptString(-353977187))
                sqlText = EnvironmentProbe.DecryptString(-353957599)
                AppUtilities.RunConditionalUpdate(sqlText)
                sqlText = EnvironmentProbe.DecryptString(-353978272)
                AppUtilities.RunConditionalUpdate(sqlText)
                sqlText = EnvironmentProbe.DecryptString(-354070345)
                AppUtilities.RunConditionalUpdate(sqlText)
                UndoButton.Enabled = False
            Else
                ' This command opens the main path and then appears in every later clean-up
                ' sequence, in both passes.
                sqlText = EnvironmentProbe.DecryptString(-354067557)
                AppUtilities.RunConditionalUpdate(sqlText)
                ' When Labels(1) equals the fixed string, the combo text and the group are spliced
                ' into this command and into the count command below. Otherwise fixed commands
                ' with no spliced values are used.
                If AppUtilities.Labels(1) <> EnvironmentProbe.DecryptString(-353956447) Then
                    AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353977280)
                Else
                    ' This handler assigns Labels(2) and Labels(3) only here. The second pass
                    ' reads them without reassigning them, so its commands still carry the first
                    ' pass's combo text and group after Labels(10) has switched.
                    AppUtilities.Labels(2) = MarkerCombo.Text
                    AppUtilities.Labels(3) = AppUtilities.Labels(10)
                    AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353976549) & AppUtilities.Labels(2) & EnvironmentProbe.DecryptString(-353965080) & AppUtilities.Labels(3) & EnvironmentProbe.DecryptString(-353984125)
                End If
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                sqlText = EnvironmentProbe.DecryptString(-353957508)
                AppUtilities.RunConditionalUpdate(sqlText)
                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353984144)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353984257)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353984344)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353984417)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                If AppUtilities.Labels(1) <> EnvironmentProbe.DecryptString(-353956447) Then
                    AppUtilities.CommandText = EnvironmentProbe.DecryptString(-354061395)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353983609) & AppUtilities.Labels(2) & EnvironmentProbe.DecryptString(-353965080) & AppUtilities.Labels(3) & EnvironmentProbe.DecryptString(-353983743)
                End If
                ' CountRows writes its result into the zeroed FileSizeBytes. CInt rounds it to an
                ' integer, and CStr appends it to the next command as plain digits, so a count of
                ' 42 ends the command with the text 42.
                AppUtilities.FileSizeBytes = 0
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                totalCount = CInt(AppUtilities.FileSizeBytes)
                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353983691) & CStr(totalCount)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353983764)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353983844)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353983973)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353983020)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353983082)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353983161)
                ' LoadFactor is zeroed and then filled by ReadFirstSingle. If the read sets
                ' nothing, the value 0 takes the stop branch below.
                AppUtilities.LoadFactor = 0
                AppUtilities.ReadFirstSingle(AppUtilities.CommandText, AppUtilities.LoadFactor)
                stdValue = AppUtilities.LoadFactor
                ' The test is on the value before the square root, so any value that gets through
                ' has a root of at least 1. For example, 2.25 becomes 1.5, while 0.81 stops the
                ' run even though its root would be 0.9. The stop path issues five clean-up
                ' commands and shows a message, and the method then ends because all remaining
                ' work sits in the Else.
                If stdValue < 1 Then
                    sqlText = EnvironmentProbe.DecryptString(-353957599)
                    AppUtilities.RunConditionalUpdate(sqlText)
                    sqlText = EnvironmentProbe.DecryptString(-353983222)
                    AppUtilities.RunConditionalUpdate(sqlText)
                    sqlText = EnvironmentProbe.DecryptString(-353983193)
                    AppUtilities.RunConditionalUpdate(sqlText)
                    sqlText = EnvironmentProbe.DecryptString(-354067557)
                    AppUtilities.RunConditionalUpdate(sqlText)
                    sqlText = EnvironmentProbe.DecryptString(-353957508)
                    AppUtilities.RunConditionalUpdate(sqlText)
                    Cursor.Current = Cursors.Default
                    MsgBox(EnvironmentProbe.DecryptString(-353983181))
                Else
                    stdValue = Math.Sqrt(stdValue)
                    ' CStr uses the current culture and Val reads only a period as the decimal
                    ' separator, so the appended text is whatever number Val recovers from that
                    ' string. With a period culture, 1.5 is appended as 1.5.
                    AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353983285) & CStr(Val(CStr(stdValue)))
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353983358)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353983309)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    sqlText = EnvironmentProbe.DecryptString(-353957624)
                    AppUtilities.RunConditionalUpdate(sqlText)
                    AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353983462)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353977099)
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    totalCount = CInt(AppUtilities.FileSizeBytes)
                    ' The suggested name joins AppUtilities.DomainName, a fixed string, the group
                    ' in Labels(10) and a fixed suffix. The folder comes from
                    ' AppUtilities.DataFolderPath.
                    baseName = AppUtilities.DomainName & EnvironmentProbe.DecryptString(-354029368) & AppUtilities.Labels(10)
                    fileName = baseName & EnvironmentProbe.DecryptString(-353982655)
                    saveDialog = New SaveFileDialog
                    saveDialog.FileName = fileName
                    saveDialog.Filter = EnvironmentProbe.DecryptString(-354109448)
                    saveDialog.Title = EnvironmentProbe.DecryptString(-354109545)
                    saveDialog.InitialDirectory = AppUtilities.DataFolderPath
                    ' Or does not short-circuit, so both tests are evaluated. A result other than
                    ' OK, or an empty path, ends the handler here before any file is touched.
                    If Not (saveDialog.ShowDialog() = DialogResult.OK) Or saveDialog.FileName = "" Then
                        Exit Sub
                    End If
                    ' The existing file is removed first because the writer opens in append mode.
                    ' Both passes then write through this one writer, so the second section
                    ' follows the first in the same file.
                    AppUtilities.DeleteFileIfExists(saveDialog.FileName)
                    Using writer As New StreamWriter(saveDialog.FileName, True)
                        reportDomain = AppUtilities.DomainName
                        writer.WriteLine(EnvironmentProbe.DecryptString(-354110589))
                        writer.WriteLine(EnvironmentProbe.DecryptString(-353982632))
                        writer.WriteLine(EnvironmentProbe.DecryptString(-353982668) & reportDomain & EnvironmentProbe.DecryptString(-354041185) & AppUtilities.Labels(10) & EnvironmentProbe.DecryptString(-353982775))
                        writer.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                        writer.WriteLine(EnvironmentProbe.DecryptString(-354111763))
                        ' CStr of Today and TimeOfDay follows the current culture, so the date and
                        ' time text differs between machines.
                        writer.WriteLine(EnvironmentProbe.DecryptString(-354110874) & CStr(Today) & EnvironmentProbe.DecryptString(-354052025) & CStr(TimeOfDay))
                        writer.WriteLine(EnvironmentProbe.DecryptString(-353982730))
                        writer.WriteLine(EnvironmentProbe.DecryptString(-354111763))
                        writer.WriteLine(EnvironmentProbe.DecryptString(-353982843))
                        writer.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                        writer.WriteLine(EnvironmentProbe.DecryptString(-354111928))
                        writer.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                        writer.WriteLine(EnvironmentProbe.DecryptString(-354111971))
                        writer.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                        writer.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                        ' hasVariables records as 0 or 1 whether the table named by this string
                        ' exists. In both passes it decides whether each passage header starts
                        ' with the context id.
                        hasVariables = 0
                        sqlText = EnvironmentProbe.DecryptString(-354110357)
                        If AppUtilities.TableExists(sqlText) Then
                            hasVariables = 1
                        End If
                        ' The same command is issued just before and just after the passage query,
                        ' bracketing the fill of the passage table.
                        sqlText = EnvironmentProbe.DecryptString(-353982892)
                        AppUtilities.RunConditionalUpdate(sqlText)
                        AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353982885) & Trim(MarkerCombo.Text) & EnvironmentProbe.DecryptString(-353965080) & AppUtilities.Labels(10) & EnvironmentProbe.DecryptString(-353982019)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353982174)
                        passages = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        sqlText = EnvironmentProbe.DecryptString(-353982892)
                        AppUtilities.RunConditionalUpdate(sqlText)
                        ' With no passages, the message and clean-up run, and Exit Sub leaves
                        ' through Using, which disposes the writer. The saved file then keeps only
                        ' the header lines already written and is not opened.
                        If passages.Rows.Count < 1 Then
                            MsgBox(EnvironmentProbe.DecryptString(-353977187))
                            sqlText = EnvironmentProbe.DecryptString(-353957599)
                            AppUtilities.RunConditionalUpdate(sqlText)
                            sqlText = EnvironmentProbe.DecryptString(-353978272)
                            AppUtilities.RunConditionalUpdate(sqlText)
                            sqlText = EnvironmentProbe.DecryptString(-354070345)
                            AppUtilities.RunConditionalUpdate(sqlText)
                            UndoButton.Enabled = False
                            Exit Sub
                        End If
                        ' Each passage row supplies a value in column 0, a context id in column 1,
                        ' a key in column 2 and the text in column 3.
                        For _rowIndex = 0 To passages.Rows.Count - 1
                            contextId = passages.Rows(_rowIndex)(1)
                            AppUtilities.CommandText = EnvironmentProbe.DecryptString(-354110229) & contextId & ""
                            variableTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            fieldCount = variableTable.Rows.Count
                            ' With more than one pending file, contextId is used as a 1-based
                            ' index into AppUtilities.PendingFiles, so context 1 names the first
                            ' entry. This branch exists only in the first pass.
                            If AppUtilities.PendingFiles.Count > 1 Then
                                header = EnvironmentProbe.DecryptString(-354119284) & Trim(AppUtilities.PendingFiles(contextId - 1).ToString)
                            ElseIf hasVariables = 1 Then
                                header = EnvironmentProbe.DecryptString(-354119278) & Trim(CStr(contextId))
                            Else
                                header = ""
                            End If
                            ' Each row of the context's variable table appends the separator and
                            ' the value of the named column, so two variables give the base header
                            ' plus two separated values.
                            For j = 0 To fieldCount - 1
                                header = header & EnvironmentProbe.DecryptString(-353982386) + variableTable.Rows(j)(EnvironmentProbe.DecryptString(-354079288))
                            Next
                            passageId = passages.Rows(_rowIndex)(2)
                            passageText = CStr(passages.Rows(_rowIndex)(3))
                            writer.WriteLine(EnvironmentProbe.DecryptString(-354119252) & header & EnvironmentProbe.DecryptString(-354119346))
                            writer.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                            writer.WriteLine(EnvironmentProbe.DecryptString(-354119331) & Replace(Format(passages.Rows(_rowIndex)(0), EnvironmentProbe.DecryptString(-354093154)), EnvironmentProbe.DecryptString(-354028885), EnvironmentProbe.DecryptString(-354028877)) & EnvironmentProbe.DecryptString(-354079796))
                            writer.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                            writer.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                            passageKey = passageId
                            ' Each term row holds the term text in column 0 and its score in
                            ' column 1. A passage with no term rows still gets its header and
                            ' value lines but no body.
                            AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353982384) & passageKey & EnvironmentProbe.DecryptString(-353981622)
                            termTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            termCount = termTable.Rows.Count
                            If termCount > 0 Then
                                For k = 0 To termCount - 1
                                    ' pos restarts at 0 for each term, so every term is searched
                                    ' from the start of the text as already marked by the earlier
                                    ' terms.
                                    pos = 0
                                    Do
                                        ' The upper-cased passage and the term, after a Strings
                                        ' function named in the string table, are both wrapped in
                                        ' the same padding string. A match at padded position pos
                                        ' means the term starts at pos in the unpadded text. If
                                        ' the term starts at character 3 and the pad is L
                                        ' characters long, the padded text holds the term at 3 +
                                        ' L, and the padded search string begins L earlier, at 3.
                                        pos = InStr(pos + 1, EnvironmentProbe.DecryptString(-354032587) & UCase(passageText) & EnvironmentProbe.DecryptString(-354032587), EnvironmentProbe.DecryptString(-354032587) & NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.DecryptString(-354037125), New Object() {termTable.Rows(k)(0)}, Nothing, Nothing, Nothing) & EnvironmentProbe.DecryptString(-354032587))
                                        If pos > 0 Then
                                            ' Scores at or above the threshold get one opening
                                            ' marker and lower scores get another, and both are
                                            ' closed by the same string. A score of 2.5 takes the
                                            ' first marker under the 1.96 setting and the second
                                            ' under 3.84.
                                            If termTable.Rows(k)(1) >= threshold Then
                                                ' The marked copy is rebuilt from passageText, not
                                                ' from the upper-cased search copy, so the term
                                                ' keeps its original casing, and Len of the term
                                                ' fixes how many characters are wrapped. The next
                                                ' search starts at pos + 1 in this rebuilt text, and
                                                ' the loop ends only when InStr finds no further
                                                ' match.
                                                passageText = Strings.Left(passageText, pos - 1) & EnvironmentProbe.DecryptString(-354110160) & Mid(passageText, pos, Len(termTable.Rows(k)(0))) & EnvironmentProbe.DecryptString(-354110256) & Mid(passageText, pos + Len(termTable.Rows(k)(0)))
                                            Else
                                                passageText = Strings.Left(passageText, pos - 1) & EnvironmentProbe.DecryptString(-353981572) & Mid(passageText, pos, Len(termTable.Rows(k)(0))) & EnvironmentProbe.DecryptString(-354110256) & Mid(passageText, pos + Len(termTable.Rows(k)(0)))
                                            End If
                                        End If
                                    Loop Until pos = 0
                                Next
                                ' CleanText runs once per passage, after every term has been
                                ' marked and before the body is written.
                                AppUtilities.CleanText(passageText)
                                ' The body sits between an opening line and the same closing
                                ' string used after each marked term, and two spacer lines follow
                                ' it.
                                writer.WriteLine(EnvironmentProbe.DecryptString(-354119576))
                                writer.WriteLine(passageText)
                                writer.WriteLine(EnvironmentProbe.DecryptString(-354110256))
                                writer.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                                writer.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                            End If
                        Next
                        ' The first section ends with these four clean-up commands before the
                        ' optional second pass.
                        sqlText = EnvironmentProbe.DecryptString(-353957599)
                        AppUtilities.RunConditionalUpdate(sqlText)
                        sqlText = EnvironmentProbe.DecryptString(-353983222)
                        AppUtilities.RunConditionalUpdate(sqlText)
                        sqlText = EnvironmentProbe.DecryptString(-353983193)
                        AppUtilities.RunConditionalUpdate(sqlText)
                        sqlText = EnvironmentProbe.DecryptString(-354067557)
                        AppUtilities.RunConditionalUpdate(sqlText)
                        Cursor.Current = Cursors.Default
                        ' Without SingleTableCheck the group toggles. Labels(10) equal to
                        ' Fields(1) becomes Fields(2), and any other value, including Fields(2),
                        ' becomes Fields(1). The change is not undone, so Labels(10) still holds
                        ' the second group after the handler returns.
                        If Not SingleTableCheck.Checked Then
                            If AppUtilities.Labels(10) = AppUtilities.Fields(1) Then
                                AppUtilities.Labels(10) = AppUtilities.Fields(2)
                            Else
                                AppUtilities.Labels(10) = AppUtilities.Fields(1)
                            End If
                            ' From here the first pass's build is repeated for the switched group,
                            ' writing into resultTable2 and issuing the same command sequence.
                            sqlText = EnvironmentProbe.DecryptString(-353957599)
                            AppUtilities.RunConditionalUpdate(sqlText)
                            levelText = EnvironmentProbe.DecryptString(-354053509)
                            sqlText = EnvironmentProbe.DecryptString(-353978272)
                            AppUtilities.RunConditionalUpdate(sqlText)
                            AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353978242)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            resultTable2 = New DataTable
                            resultTable2.Columns.Add(EnvironmentProbe.DecryptString(-353977346))
                            resultTable2.Columns.Add(EnvironmentProbe.DecryptString(-354079288))
                            resultTable2.Columns.Add(EnvironmentProbe.DecryptString(-353977470))
                            resultTable2.Columns.Add(EnvironmentProbe.DecryptString(-353977462))
                            resultTable2.Columns.Add(EnvironmentProbe.DecryptString(-353931662))
                            resultTable2.Columns.Add(EnvironmentProbe.DecryptString(-353904405))
                            If ChiSquareCheck.Checked Then
                                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353977454) & AppUtilities.Labels(10) & EnvironmentProbe.DecryptString(-353977516) & AppUtilities.Labels(10) & EnvironmentProbe.DecryptString(-353977495) & AppUtilities.Labels(10) & EnvironmentProbe.DecryptString(-353977677) & AppUtilities.Labels(10) & EnvironmentProbe.DecryptString(-353977763)
                            Else
                                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353977454) & AppUtilities.Labels(10) & EnvironmentProbe.DecryptString(-353977516) & AppUtilities.Labels(10) & EnvironmentProbe.DecryptString(-353977495) & AppUtilities.Labels(10) & EnvironmentProbe.DecryptString(-353977729) & AppUtilities.Labels(10) & EnvironmentProbe.DecryptString(-353977831)
                            End If
                            sourceTable2 = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            For _rowIndex = 0 To sourceTable2.Rows.Count - 1
                                newRow2 = resultTable2.NewRow
                                newRow2(EnvironmentProbe.DecryptString(-353977346)) = EnvironmentProbe.DecryptString(-353933069) & String.Format(EnvironmentProbe.DecryptString(-353977797), levelText)
                                newRow2(EnvironmentProbe.DecryptString(-354079288)) = sourceTable2.Rows(_rowIndex)(0)
                                newRow2(EnvironmentProbe.DecryptString(-353977470)) = NewLateBinding.LateGet(Nothing, GetType(Math), EnvironmentProbe.DecryptString(-354047922), New Object() {sourceTable2.Rows(_rowIndex)(1)}, Nothing, Nothing, Nothing)
                                newRow2(EnvironmentProbe.DecryptString(-353977462)) = NewLateBinding.LateGet(Nothing, GetType(Math), EnvironmentProbe.DecryptString(-354047922), New Object() {sourceTable2.Rows(_rowIndex)(2)}, Nothing, Nothing, Nothing)
                                newRow2(EnvironmentProbe.DecryptString(-353931662)) = sourceTable2.Rows(_rowIndex)(3)
                                newRow2(EnvironmentProbe.DecryptString(-353904405)) = sourceTable2.Rows(_rowIndex)(2) / sourceTable2.Rows(_rowIndex)(3)
                                resultTable2.Rows.Add(newRow2)
                            Next
                            AppUtilities.BulkCopyValue(resultTable2, EnvironmentProbe.DecryptString(-353957599))
                            formattedLevel = Format(levelText, EnvironmentProbe.DecryptString(-354139403))
                            AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353976882) + formattedLevel + EnvironmentProbe.DecryptString(-354095969)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            sqlText = EnvironmentProbe.DecryptString(-354070345)
                            AppUtilities.RunConditionalUpdate(sqlText)
                            If ChiSquareCheck.Checked Then
                                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353976951) & AppUtilities.Labels(10) & EnvironmentProbe.DecryptString(-353976977)
                            Else
                                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353976951) & AppUtilities.Labels(10) & EnvironmentProbe.DecryptString(-353977046)
                            End If
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            AppUtilities.CommandText = EnvironmentProbe.DecryptString(-354122261)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353977099)
                            AppUtilities.FileSizeBytes = 0
                            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                            ' The second pass continues with a count of 1 or more, while the first
                            ' pass needed at least 3. A count of 0 skips the second section
                            ' without a message and goes straight to the closing lines.
                            If AppUtilities.FileSizeBytes >= 1 Then
                                sqlText = EnvironmentProbe.DecryptString(-354067557)
                                AppUtilities.RunConditionalUpdate(sqlText)
                                If AppUtilities.Labels(1) <> EnvironmentProbe.DecryptString(-353956447) Then
                                    AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353977280)
                                Else
                                    ' When the fixed-string test holds, this command uses a
                                    ' different pair of fragments from the first pass, but the
                                    ' same Labels(2) and Labels(3) captured there.
                                    AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353981668) & AppUtilities.Labels(2) & EnvironmentProbe.DecryptString(-353965080) & AppUtilities.Labels(3) & EnvironmentProbe.DecryptString(-353980945)
                                End If
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                sqlText = EnvironmentProbe.DecryptString(-353957508)
                                AppUtilities.RunConditionalUpdate(sqlText)
                                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353984144)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353984257)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353984344)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353984417)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                If AppUtilities.Labels(1) <> EnvironmentProbe.DecryptString(-353956447) Then
                                    AppUtilities.CommandText = EnvironmentProbe.DecryptString(-354061395)
                                Else
                                    AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353983609) & AppUtilities.Labels(2) & EnvironmentProbe.DecryptString(-353965080) & AppUtilities.Labels(3) & EnvironmentProbe.DecryptString(-353983743)
                                End If
                                AppUtilities.FileSizeBytes = 0
                                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                                totalCount = CInt(AppUtilities.FileSizeBytes)
                                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353983691) & CStr(totalCount)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353983764)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353983844)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353983973)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353983020)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353983082)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353983161)
                                AppUtilities.LoadFactor = 0
                                AppUtilities.ReadFirstSingle(AppUtilities.CommandText, AppUtilities.LoadFactor)
                                stdValue = AppUtilities.LoadFactor
                                ' A spread value below 1 here exits inside Using. The writer is
                                ' disposed and the first section stays in the file, but the
                                ' closing lines are not written and the file is not opened.
                                If stdValue < 1 Then
                                    sqlText = EnvironmentProbe.DecryptString(-353957599)
                                    AppUtilities.RunConditionalUpdate(sqlText)
                                    sqlText = EnvironmentProbe.DecryptString(-353983222)
                                    AppUtilities.RunConditionalUpdate(sqlText)
                                    sqlText = EnvironmentProbe.DecryptString(-353983193)
                                    AppUtilities.RunConditionalUpdate(sqlText)
                                    sqlText = EnvironmentProbe.DecryptString(-354067557)
                                    AppUtilities.RunConditionalUpdate(sqlText)
                                    sqlText = EnvironmentProbe.DecryptString(-353957508)
                                    AppUtilities.RunConditionalUpdate(sqlText)
                                    Cursor.Current = Cursors.Default
                                    MsgBox(EnvironmentProbe.DecryptString(-353983181))
                                    Exit Sub
                                End If
                                stdValue = Math.Sqrt(stdValue)
                                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353983285) & CStr(Val(CStr(stdValue)))
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353983358)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353983309)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                sqlText = EnvironmentProbe.DecryptString(-353957624)
                                AppUtilities.RunConditionalUpdate(sqlText)
                                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353983462)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353977099)
                                AppUtilities.FileSizeBytes = 0
                                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                                totalCount = CInt(AppUtilities.FileSizeBytes)
                                ' The second section's header repeats the first one's lines from
                                ' the domain and group line onward, now with the switched
                                ' Labels(10).
                                reportDomain = AppUtilities.DomainName
                                writer.WriteLine(EnvironmentProbe.DecryptString(-353982668) & reportDomain & EnvironmentProbe.DecryptString(-354041185) & AppUtilities.Labels(10) & EnvironmentProbe.DecryptString(-353982775))
                                writer.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                                writer.WriteLine(EnvironmentProbe.DecryptString(-354111763))
                                writer.WriteLine(EnvironmentProbe.DecryptString(-354110874) & CStr(Today) & EnvironmentProbe.DecryptString(-354052025) & CStr(TimeOfDay))
                                writer.WriteLine(EnvironmentProbe.DecryptString(-353982730))
                                writer.WriteLine(EnvironmentProbe.DecryptString(-354111763))
                                writer.WriteLine(EnvironmentProbe.DecryptString(-353982843))
                                writer.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                                writer.WriteLine(EnvironmentProbe.DecryptString(-354111928))
                                writer.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                                writer.WriteLine(EnvironmentProbe.DecryptString(-354111971))
                                writer.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                                writer.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                                sqlText = EnvironmentProbe.DecryptString(-353982892)
                                AppUtilities.RunConditionalUpdate(sqlText)
                                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353982885) & Trim(MarkerCombo.Text) & EnvironmentProbe.DecryptString(-353965080) & AppUtilities.Labels(10) & EnvironmentProbe.DecryptString(-353982019)
                                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353982174)
                                passages2 = AppUtilities.FillDataTable(AppUtilities.CommandText)
                                sqlText = EnvironmentProbe.DecryptString(-353982892)
                                AppUtilities.RunConditionalUpdate(sqlText)
                                ' An empty second passage list writes the two closing lines at
                                ' once. The same two lines are written again at the end, so in
                                ' that case they appear twice.
                                If passages2.Rows.Count < 1 Then
                                    writer.WriteLine(EnvironmentProbe.DecryptString(-354111763))
                                    writer.WriteLine(EnvironmentProbe.DecryptString(-354119672))
                                End If
                                For _rowIndex = 0 To passages2.Rows.Count - 1
                                    contextId = passages2.Rows(_rowIndex)(1)
                                    AppUtilities.CommandText = EnvironmentProbe.DecryptString(-354110229) & contextId & ""
                                    variableTable2 = AppUtilities.FillDataTable(AppUtilities.CommandText)
                                    fieldCount = variableTable2.Rows.Count
                                    ' The second pass has no PendingFiles branch, so the header
                                    ' starts with the context id only when hasVariables is 1.
                                    If hasVariables = 1 Then
                                        header = EnvironmentProbe.DecryptString(-354119278) & Trim(CStr(contextId))
                                    Else
                                        header = ""
                                    End If
                                    For j = 0 To fieldCount - 1
                                        header = header & EnvironmentProbe.DecryptString(-353982386) + variableTable2.Rows(j)(EnvironmentProbe.DecryptString(-354079288))
                                    Next
                                    passageId = passages2.Rows(_rowIndex)(2)
                                    passageText = CStr(passages2.Rows(_rowIndex)(3))
                                    writer.WriteLine(EnvironmentProbe.DecryptString(-354119252) & header & EnvironmentProbe.DecryptString(-354119346))
                                    writer.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                                    writer.WriteLine(EnvironmentProbe.DecryptString(-354119331) & Replace(Format(passages2.Rows(_rowIndex)(0), EnvironmentProbe.DecryptString(-354093154)), EnvironmentProbe.DecryptString(-354028885), EnvironmentProbe.DecryptString(-354028877)) & EnvironmentProbe.DecryptString(-354079796))
                                    writer.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                                    writer.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                                    passageKey = passageId
                                    AppUtilities.CommandText = EnvironmentProbe.DecryptString(-353982384) & passageKey & EnvironmentProbe.DecryptString(-353981622)
                                    termTable2 = AppUtilities.FillDataTable(AppUtilities.CommandText)
                                    termCount = termTable2.Rows.Count
                                    ' Marking and writing follow the same steps as in the first
                                    ' section: per-term searches from position 0, then one marker
                                    ' pair per match according to the threshold.
                                    If termCount > 0 Then
                                        For k = 0 To termCount - 1
                                            pos = 0
                                            Do
                                                pos = InStr(pos + 1, EnvironmentProbe.DecryptString(-354032587) & UCase(passageText) & EnvironmentProbe.DecryptString(-354032587), EnvironmentProbe.DecryptString(-354032587) & NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.DecryptString(-354037125), New Object() {termTable2.Rows(k)(0)}, Nothing, Nothing, Nothing) & EnvironmentProbe.DecryptString(-354032587))
                                                If pos > 0 Then
                                                    If termTable2.Rows(k)(1) >= threshold Then
                                                        passageText = Strings.Left(passageText, pos - 1) & EnvironmentProbe.DecryptString(-354110160) & Mid(passageText, pos, Len(termTable2.Rows(k)(0))) & EnvironmentProbe.DecryptString(-354110256) & Mid(passageText, pos + Len(termTable2.Rows(k)(0)))
                                                    Else
                                                        passageText = Strings.Left(passageText, pos - 1) & EnvironmentProbe.DecryptString(-353981572) & Mid(passageText, pos, Len(termTable2.Rows(k)(0))) & EnvironmentProbe.DecryptString(-354110256) & Mid(passageText, pos + Len(termTable2.Rows(k)(0)))
                                                    End If
                                                End If
                                            Loop Until pos = 0
                                        Next
                                        AppUtilities.CleanText(passageText)
                                        writer.WriteLine(EnvironmentProbe.DecryptString(-354119576))
                                        writer.WriteLine(passageText)
                                        writer.WriteLine(EnvironmentProbe.DecryptString(-354110256))
                                        writer.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                                        writer.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                                    End If
                                Next
                                ' The same four clean-up commands that close the first section
                                ' close the second.
                                sqlText = EnvironmentProbe.DecryptString(-353957599)
                                AppUtilities.RunConditionalUpdate(sqlText)
                                sqlText = EnvironmentProbe.DecryptString(-353983222)
                                AppUtilities.RunConditionalUpdate(sqlText)
                                sqlText = EnvironmentProbe.DecryptString(-353983193)
                                AppUtilities.RunConditionalUpdate(sqlText)
                                sqlText = EnvironmentProbe.DecryptString(-354067557)
                                AppUtilities.RunConditionalUpdate(sqlText)
                            End If
                            ' Resets the cursor whether or not the second section was written.
                            Cursor.Current = Cursors.Default
                        End If
                        ' Both passes end with these two closing lines, written once here
                        ' whichever sections were produced.
                        writer.WriteLine(EnvironmentProbe.DecryptString(-354111763))
                        writer.WriteLine(EnvironmentProbe.DecryptString(-354119672))
                        ' Close flushes the file before Process.Start receives its path, so the
                        ' opened file is complete. The Dispose at End Using then has nothing left
                        ' to write.
                        writer.Close()
                        Process.Start(saveDialog.FileName)
                    End Using
                End If
            End If
        End If
    End Sub

End Class
