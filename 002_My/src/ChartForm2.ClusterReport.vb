Imports System.IO
Imports Microsoft.VisualBasic.CompilerServices

Partial Friend NotInheritable Class ChartForm2
    Inherits Form

    ''' <summary>
    ''' Writes the cluster report as a script file and opens it. When the data is not dirty, the
    ''' working tables are rebuilt before the save dialog. When it is dirty, the dialog comes first
    ''' and the tables are rebuilt while the file is open. The two branches use different table
    ''' names and queries and must be kept in step by hand.
    ''' </summary>
    Private Sub ExportReport()

        ' clusterTitle is declared once for the whole method. Every title lookup in both passes
        ' and both branches writes to this one variable, and every cluster heading reads from it.
        Dim clusterTitle As Object = Nothing
        ' formsText starts as column 3 of the current word row. Tags are then spliced around each
        ' matched word, and the result is cleaned and written out as one block.
        Dim formsText As String
        Dim domainText As String
        ' ViewRows and domainText are both set to the domain name. ViewRows only feeds the
        ' suggested file name and domainText only feeds the header line, so either can change
        ' without affecting the other.
        Dim ViewRows As String
        Dim baseFileName As String
        Dim outputFileName As String
        ' clusterNumber drives only the loops that fill the working table. Every other per-cluster
        ' loop uses _rowIndex instead.
        Dim clusterNumber As Integer
        Dim clusterId As Object
        Dim clusterLabel As Object
        ' multiCount, finalCount and totalCount are copied out of the shared FileSizeBytes right
        ' after their query. The next query zeroes and overwrites that field, so reading it later
        ' would give the wrong number.
        Dim multiCount As Integer
        Dim finalCount As Integer
        Dim totalCount As Integer
        ' clusterCount is the row count of the cluster-size query and bounds only the size list.
        ' It can be smaller or larger than FileIndex.
        Dim clusterCount As Integer
        ' hasSummary, hasMultiTable and hasPrefixTable are Short flags that hold 0 or 1. Each is
        ' set only from a TableExists result.
        Dim hasSummary As Short
        Dim clusterIndex As Integer
        ' chiValue is an Object because it takes FileSizeBytes in the first pass and LoadFactor in
        ' the extended pass. Its comparison with 3.84 is therefore resolved at run time.
        Dim chiValue As Object
        Dim hasMultiTable As Short
        ' firstCaption holds the caption of column 0 from the caption query, and its value picks
        ' one of two title queries.
        Dim firstCaption As String
        Dim specificCount As Integer
        Dim rowNumber As Integer
        Dim columnNumber As Integer
        Dim relatedCount As Integer
        ' wordKey, wordValue and wordFilter are Objects taken straight from DataRow cells. They
        ' are joined into command text with &, so the cell's text form goes into the query as it
        ' is.
        Dim wordKey As Object
        Dim formCount As Integer
        Dim formsLine As String
        Dim wordValue As Object
        Dim wordFilter As Object
        ' matchRow walks the match rows one-based. matchPosition is the InStr result inside the
        ' padded text and is reused to splice tags into formsText.
        Dim matchCount As Integer
        Dim matchRow As Integer
        Dim matchPosition As Integer
        ' Unlike the other flags, hasPrefixTable gets its value at the declaration, because the
        ' check that follows only ever sets it to 1.
        Dim hasPrefixTable As Short = 0
        Dim documentCount As Integer

        ' Checked once before any tables are rebuilt. The result only decides the word label
        ' prefix in the extended section.
        If AppUtilities.TableExists(EnvironmentProbe.DecodeString(-354110357)) = True Then hasPrefixTable = 1

        ' Besides the order of rebuild and dialog, the branches differ in several query strings
        ' and in which error codes skip steps. Only this non-dirty branch filters clusters by the
        ' 3.84 threshold and can write the extended word section.
        If Not AppUtilities.IsDirty Then

            ' The wait cursor is set before any table work so the user sees the busy state during
            ' the rebuild.
            Cursor.Current = Cursors.WaitCursor
            ' The caption uses message 1055 here and message 1059 in the dirty branch. The two
            ' labels use the same messages in both branches.
            My.Forms.ProgressForm.Text = AppUtilities.Messages(1055)
            My.Forms.ProgressForm.MessageLabel.Text = AppUtilities.Messages(422)
            My.Forms.ProgressForm.TitleLabel.Text = UCase(AppUtilities.Messages(219))
            My.Forms.ProgressForm.MessageLabel.Visible = True
            My.Forms.ProgressForm.TitleLabel.Visible = True
            ' All six option controls are hidden so only the labels and the progress control show.
            ' The dirty branch hides five of them and does not touch OptionControl5.
            My.Forms.ProgressForm.OptionControl1.Visible = False
            My.Forms.ProgressForm.OptionControl2.Visible = False
            My.Forms.ProgressForm.OptionControl3.Visible = False
            My.Forms.ProgressForm.OptionControl4.Visible = False
            My.Forms.ProgressForm.OptionControl5.Visible = False
            My.Forms.ProgressForm.OptionControl6.Visible = False
            My.Forms.ProgressForm.ProgressControl.Visible = True

            ' Show is followed by Refresh so the form paints at once. The rebuild that follows
            ' runs on the UI thread and would hold back painting until it finished.
            My.Forms.ProgressForm.Show()
            My.Forms.ProgressForm.Refresh()

            ViewRows = AppUtilities.DomainName
            domainText = AppUtilities.DomainName

            ' The order here is RunConditionalUpdate, then a fixed command, and only then the row
            ' building. The dirty branch keeps the same order inside its Using block.
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353957599))

            ' CommandText is a shared field. Each step stores its text there and passes it
            ' straight back, so its value only matters until the next assignment.
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354340956)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' Columns added by name alone are String columns, so every value assigned below is
            ' stored as text, the computed ratio included. The seven names must match the names
            ' used when each row is filled.
            Dim dtWORKINGTAB As New DataTable
            dtWORKINGTAB.Columns.Add(EnvironmentProbe.DecodeString(-353977346))
            dtWORKINGTAB.Columns.Add(EnvironmentProbe.DecodeString(-354341065))
            dtWORKINGTAB.Columns.Add(EnvironmentProbe.DecodeString(-354079288))
            dtWORKINGTAB.Columns.Add(EnvironmentProbe.DecodeString(-353977470))
            dtWORKINGTAB.Columns.Add(EnvironmentProbe.DecodeString(-353977462))
            dtWORKINGTAB.Columns.Add(EnvironmentProbe.DecodeString(-353931662))
            dtWORKINGTAB.Columns.Add(EnvironmentProbe.DecodeString(-353904405))

            ' One pass per cluster from 1 to FileIndex. A FileIndex of 0 leaves the working table
            ' empty.
            For clusterNumber = 1 To AppUtilities.FileIndex
                ' Str puts a leading space before non-negative numbers, for example Str(7) gives "
                ' 7". Trim removes it so the id can be put directly into the query text.
                clusterId = Trim(Str(clusterNumber))

                ' The query takes the cluster id in four places. clusterId is the trimmed text
                ' form, so for cluster 7 each slot gets "7".
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354341063) + clusterId + EnvironmentProbe.DecodeString(-354341134) + clusterId + EnvironmentProbe.DecodeString(-354341211) + clusterId + EnvironmentProbe.DecodeString(-354348577) + clusterId + EnvironmentProbe.DecodeString(-354105510)
                ' There is one query per cluster. An empty result adds no rows for that cluster
                ' and the outer loop moves on.
                Dim dtSYNFULL As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                ' The row loop is zero-based, the opposite of the one-based cluster loop around
                ' it.
                For _rowIndex = 0 To dtSYNFULL.Rows.Count - 1
                    ' NewRow gives a row with the seven columns, but the row only joins the table
                    ' when Rows.Add runs at the end of this pass.
                    Dim dtsyn As DataRow = dtWORKINGTAB.NewRow
                    ' clusterId holds a String, so this comparison converts it to a number. "9"
                    ' counts as below 10, and "12" does not. Clusters 1 to 9 get a different
                    ' prefix from clusters 10 and up.
                    If clusterId < 10 Then
                        ' String.Format places clusterId into the same format string in both
                        ' cases. Only the fixed prefix in front of it changes with the below-10
                        ' test.
                        dtsyn(EnvironmentProbe.DecodeString(-353977346)) = EnvironmentProbe.DecodeString(-354348669) + String.Format(EnvironmentProbe.DecodeString(-353977797), clusterId)
                    Else
                        dtsyn(EnvironmentProbe.DecodeString(-353977346)) = EnvironmentProbe.DecodeString(-353933069) + String.Format(EnvironmentProbe.DecodeString(-353977797), clusterId)
                    End If
                    ' The second column gets the same fixed value for every row of every cluster.
                    dtsyn(EnvironmentProbe.DecodeString(-354341065)) = EnvironmentProbe.DecodeString(-353943629)
                    ' Source columns 0 to 3 are copied in order, so the cluster query must return
                    ' at least four columns. The name given to column 0 here is the one read back
                    ' later when the word forms are listed.
                    dtsyn(EnvironmentProbe.DecodeString(-354079288)) = dtSYNFULL.Rows(_rowIndex)(0)
                    dtsyn(EnvironmentProbe.DecodeString(-353977470)) = dtSYNFULL.Rows(_rowIndex)(1)
                    dtsyn(EnvironmentProbe.DecodeString(-353977462)) = dtSYNFULL.Rows(_rowIndex)(2)
                    dtsyn(EnvironmentProbe.DecodeString(-353931662)) = dtSYNFULL.Rows(_rowIndex)(3)
                    ' The ratio is worked out here from source columns 2 and 3, not read from the
                    ' query. For example, 6 and 4 give 1.5.
                    dtsyn(EnvironmentProbe.DecodeString(-353904405)) = dtSYNFULL.Rows(_rowIndex)(2) / dtSYNFULL.Rows(_rowIndex)(3)
                    ' The row is added only after all seven cells are set. If the ratio division
                    ' throws, the partly filled row is never added.
                    dtWORKINGTAB.Rows.Add(dtsyn)
                Next
            Next

            ' ctableaz names the table that receives every row built for all clusters in one copy.
            Dim ctableaz As String = EnvironmentProbe.DecodeString(-353957599)
            ' This is the same table name passed to RunConditionalUpdate before the rows were
            ' built and again after the report is written.
            AppUtilities.BulkCopyValue(dtWORKINGTAB, ctableaz)

            ' Codes 45 and 1431 skip this step. The same two codes also guard the cluster-title
            ' tables built below.
            If AppUtilities.LastErrorCode <> 45 And AppUtilities.LastErrorCode <> 1431 Then
                ' The target here is _filePaths(1). That is also the table whose existence is
                ' checked before each cluster title lookup.
                AppUtilities.RunConditionalUpdate(_filePaths(1))
            End If

            ' These two commands run whatever the error code. They sit between the working-table
            ' copy and the cluster-title block.
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354387237)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354387298)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' The two nested tests skip the block on either code, 45 or 1431.
            If AppUtilities.LastErrorCode <> 45 Then
                If AppUtilities.LastErrorCode <> 1431 Then

                    ' This name is the same as ctableazMulti below, so the update runs on the
                    ' table that the label rows are then copied into.
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354131812))

                    ' This command runs before the label rows are built. The rebuild pass below
                    ' runs the same text again before its own rows.
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354386472)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    ' dtso has two String columns. The first takes a fixed prefix plus the cluster
                    ' label, and the second takes whatever QueryFirstColumn leaves in stringa. The
                    ' first column's name is later compared with a caption to choose the title
                    ' query.
                    Dim dtso As New DataTable
                    dtso.Columns.Add(EnvironmentProbe.DecodeString(-354028210))
                    dtso.Columns.Add(EnvironmentProbe.DecodeString(-354386518))

                    ' Every block that builds clusterLabel uses the same rule: numbers below 10
                    ' get the same prefix, and 10 and up are used as they are. Rows written here
                    ' are looked up later with labels built the same way, so changing the rule in
                    ' one place breaks the lookups.
                    For _rowIndex = 1 To AppUtilities.FileIndex
                        Dim row As DataRow = dtso.NewRow
                        ' For example, _rowIndex 3 gives the fixed prefix followed by "3", while
                        ' 12 gives "12" with nothing in front.
                        If _rowIndex < 10 Then
                            clusterLabel = EnvironmentProbe.DecodeString(-354053509) + Format(Trim(Str(_rowIndex)), String.Empty)
                        Else
                            clusterLabel = Format(Trim(Str(_rowIndex)), String.Empty)
                        End If
                        ' & joins the fixed prefix with clusterLabel, which is an Object here, so
                        ' the label is turned into text at run time.
                        row(EnvironmentProbe.DecodeString(-354028210)) = EnvironmentProbe.DecodeString(-354121708) & clusterLabel

                        ' The label sits between two fixed parts of the label query. stringa is
                        ' passed in, and its value afterwards is stored in the row.
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354386619) + clusterLabel + EnvironmentProbe.DecodeString(-354029258)
                        Dim stringa As String = String.Empty
                        ' stringa is set to empty for each cluster before the query fills it.
                        AppUtilities.QueryFirstColumn(AppUtilities.CommandText, stringa)
                        row(EnvironmentProbe.DecodeString(-354386518)) = stringa
                        dtso.Rows.Add(row)
                    Next

                    Dim ctableazMulti As String = EnvironmentProbe.DecodeString(-354131812)
                    ' All label rows for every cluster are copied in one call, after the update
                    ' and command above have run on this table.
                    AppUtilities.BulkCopyValue(dtso, ctableazMulti)

                    ' This count's result goes through FileSizeBytes and then CInt, which is why
                    ' the field is cleared just before the call.
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354129866)
                    ' FileSizeBytes is a shared field that holds the result of several unrelated
                    ' queries in this method, so it is set to 0 before each one.
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    multiCount = CInt(AppUtilities.FileSizeBytes)

                    ' When the first query gave fewer rows than there are clusters, the table is
                    ' rebuilt with a second label query. It goes into the same table name.
                    If multiCount < AppUtilities.FileIndex Then
                        ' The rebuild repeats the update-then-command steps before it builds a
                        ' fresh two-column table for the second label query.
                        AppUtilities.RunConditionalUpdate(_filePaths(1))

                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354386472)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                        ' dtso2 uses the same two column names as dtso, so its rows fit the same
                        ' target table.
                        Dim dtso2 As New DataTable
                        dtso2.Columns.Add(EnvironmentProbe.DecodeString(-354028210))
                        dtso2.Columns.Add(EnvironmentProbe.DecodeString(-354386518))

                        For _rowIndex = 1 To AppUtilities.FileIndex
                            Dim row As DataRow = dtso2.NewRow
                            If _rowIndex < 10 Then
                                clusterLabel = EnvironmentProbe.DecodeString(-354053509) + Format(Trim(Str(_rowIndex)), String.Empty)
                            Else
                                clusterLabel = Format(Trim(Str(_rowIndex)), String.Empty)
                            End If
                            row(EnvironmentProbe.DecodeString(-354028210)) = EnvironmentProbe.DecodeString(-354121708) & clusterLabel

                            ' Compared with the first pass, only the two fixed parts around the
                            ' label change. The row layout and the fixed prefix in column one stay
                            ' the same.
                            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354386786) + clusterLabel + EnvironmentProbe.DecodeString(-354061197)
                            Dim stringa As String = String.Empty
                            AppUtilities.QueryFirstColumn(AppUtilities.CommandText, stringa)
                            row(EnvironmentProbe.DecodeString(-354386518)) = stringa
                            dtso2.Rows.Add(row)
                        Next

                        Dim ctableaz2 As String = EnvironmentProbe.DecodeString(-354131812)
                        AppUtilities.BulkCopyValue(dtso2, ctableaz2)
                    End If

                    ' finalCount decides whether a second count runs. Both counts go through
                    ' FileSizeBytes, which is zeroed before each one.
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354385981)
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    finalCount = CInt(AppUtilities.FileSizeBytes)

                    ' A count of zero skips the second count.
                    If finalCount > 0 Then
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354388513)
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    End If
                End If
            End If

            ' This runs in both branches with the same text, after the cluster-title block,
            ' whether or not that block was skipped.
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354386072)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' totalCount is the denominator for each cluster's share in the size list and the
            ' numerator of the coverage percentage.
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354136050)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            totalCount = CInt(AppUtilities.FileSizeBytes)

            ' FileIndex appears five times in the query text, and all five must stay the same
            ' value.
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354386287) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.DecodeString(-354386253) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.DecodeString(-354386338) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.DecodeString(-354386313) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.DecodeString(-354386389) + Trim(Str(AppUtilities.FileIndex)) + ""
            ' Column 1 of each returned row is read as a cluster size, and row n - 1 is taken as
            ' cluster n. The rows are therefore expected in cluster order.
            Dim clusterSizes As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' clusterCount comes from the rows returned, not from FileIndex. The size list loops
            ' over clusterCount, and the per-cluster sections loop over FileIndex.
            clusterCount = clusterSizes.Rows.Count

            ' documentCount is a local variable, not the shared FileSizeBytes, so later queries
            ' that reset that field leave it alone.
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354144532)
            documentCount = 0
            ' documentCount is the divisor for the coverage percentage in the header.
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, documentCount)

            ' For example, FileIndex 12 puts "12" between the two fixed pieces. The dirty branch
            ' uses a different middle piece, so the two branches suggest different names.
            baseFileName = ViewRows + EnvironmentProbe.DecodeString(-354393648) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.DecodeString(-354111582)
            outputFileName = baseFileName
            ' The extension string goes last. The filter and title below use the same strings in
            ' both branches.
            outputFileName = baseFileName + EnvironmentProbe.DecodeString(-354110465)

            ' The dialog opens in DataFolderPath with the suggested name. The name the user
            ' finally picks, not the suggestion, becomes the output path.
            Dim saveDialog As New SaveFileDialog
            saveDialog.FileName = outputFileName
            saveDialog.Filter = EnvironmentProbe.DecodeString(-354109448)
            saveDialog.Title = EnvironmentProbe.DecodeString(-354109545)
            saveDialog.InitialDirectory = AppUtilities.DataFolderPath

            ' Not binds tighter than Or here, so this reads (result is not OK) Or (name is empty).
            ' Both cancel and an empty name close the progress form and write nothing. The tables
            ' rebuilt above stay rebuilt.
            If Not saveDialog.ShowDialog() = DialogResult.OK Or saveDialog.FileName = String.Empty Then

                ' On cancel, closing the progress form is the only cleanup and no file is created.
                My.Forms.ProgressForm.Close()

            Else

                ' outputPath and saveDialog.FileName hold the same string. The delete uses the
                ' first, and the writer and Process.Start use the second.
                Dim outputPath As String = saveDialog.FileName
                ' StreamWriter below opens in append mode, so an older report at the same path is
                ' deleted first. Otherwise a second export to the same name would be added after
                ' the first.
                AppUtilities.DeleteFileIfExists(outputPath)

                ' Passing True opens the file in append mode and creates it if it is missing. If a
                ' query throws partway, the Using block still disposes the writer, so the lines
                ' written so far stay in the file.
                Using outFile As New StreamWriter(saveDialog.FileName, True)

                    ' The first four lines are written whatever the error code. Everything else in
                    ' the header depends on code 1431.
                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354110589))
                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354111568))
                    ' domainText is placed between two fixed strings on the title line.
                    outFile.WriteLine(EnvironmentProbe.DecodeString(-353982668) + domainText + EnvironmentProbe.DecodeString(-354393637))
                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354111763))

                    ' With code 1431, the date, counts, size list, summary and notice lines are
                    ' all left out. The per-cluster sections further down are left out too.
                    If AppUtilities.LastErrorCode <> 1431 Then
                        ' & turns Today and TimeOfDay into text using the current culture, so the
                        ' date format in the report follows the machine's settings.
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354110874) & Today & EnvironmentProbe.DecodeString(-354052025) & TimeOfDay)
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354110956))
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354110956))
                        ' Integer operands with / give a Double. For example, 150 of 200 documents
                        ' gives 75. Str then adds a leading space to each number.
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354393723) + Str(totalCount) + EnvironmentProbe.DecodeString(-354393772) + Str(CDbl(Format(totalCount / documentCount * 100, EnvironmentProbe.DecodeString(-354357201)))) + EnvironmentProbe.DecodeString(-354393762) + Str(documentCount) + EnvironmentProbe.DecodeString(-354033111))
                        ' The header counts and the size table are separated by this same fixed
                        ' line, which recurs throughout the report as a separator.
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354111763))
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354376987))
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354111763))
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354114162))
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-353982730))

                        ' When the size query returns no rows, the list is empty, but the lines
                        ' that open and close it are still written.
                        For _rowIndex = 1 To clusterCount
                            ' Rows are zero-based, so cluster n reads row n - 1. Column 1 is the
                            ' cluster size. Its share of totalCount is 30 / 150 * 100 = 20 for a
                            ' size of 30.
                            outFile.WriteLine(AppUtilities.Messages(266) + Str(_rowIndex) + EnvironmentProbe.DecodeString(-354393742) + Str(clusterSizes.Rows(_rowIndex - 1)(1)) + EnvironmentProbe.DecodeString(-354393832) + Str(CDbl(Format(clusterSizes.Rows(_rowIndex - 1)(1) / totalCount * 100, EnvironmentProbe.DecodeString(-354357201)))) + EnvironmentProbe.DecodeString(-354393911))
                        Next

                        ' These lines close the size table and come before the optional summary.
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354115623))
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354113641))
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354111763))

                        ' hasSummary is reset just before the check, so it reflects only this
                        ' check.
                        hasSummary = 0
                        If AppUtilities.TableExists(EnvironmentProbe.DecodeString(-354033216)) = True Then hasSummary = 1

                        If hasSummary = 1 Then
                            outFile.WriteLine(EnvironmentProbe.DecodeString(-354393879))
                            ' & turns FileIndex into text without the leading space that Str adds,
                            ' so this query needs no Trim.
                            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354394041) & AppUtilities.FileIndex & EnvironmentProbe.DecodeString(-354076082)
                            ' LoadFactor is zeroed before the read, so it does not carry a value
                            ' from an earlier query.
                            AppUtilities.LoadFactor = 0
                            AppUtilities.ReadFirstSingle(AppUtilities.CommandText, AppUtilities.LoadFactor)
                            ' The summary value gets the same marker replacement as the word
                            ' scores in the extended section.
                            outFile.WriteLine(Replace(Format(AppUtilities.LoadFactor, EnvironmentProbe.DecodeString(-354025613)), EnvironmentProbe.DecodeString(-354028885), EnvironmentProbe.DecodeString(-354028877)))
                            outFile.WriteLine(EnvironmentProbe.DecodeString(-354111763))
                        End If

                        ' A BatchSize of 5 adds a notice pair here that matches the extended
                        ' section written after the clusters.
                        If AppUtilities.BatchSize = 5 Then
                            ' These four lines are only the notice. The matching content comes
                            ' from the extended section near the end of the file.
                            outFile.WriteLine(EnvironmentProbe.DecodeString(-354394073))
                            outFile.WriteLine(EnvironmentProbe.DecodeString(-354111763))
                            outFile.WriteLine(EnvironmentProbe.DecodeString(-354393089))
                            outFile.WriteLine(EnvironmentProbe.DecodeString(-354111763))
                        End If
                    End If

                    ' This loop covers FileIndex clusters even when clusterCount differs. Its
                    ' queries still run under code 1431, even though that code suppresses the
                    ' written section.
                    For _rowIndex = 1 To AppUtilities.FileIndex

                        ' clusterIndex is a copy of the loop value and is only used to build the
                        ' query text with &.
                        clusterIndex = _rowIndex
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354393242) & clusterIndex & EnvironmentProbe.DecodeString(-354076082)
                        AppUtilities.FileSizeBytes = 0
                        ' The result comes back through the shared FileSizeBytes. chiValue keeps
                        ' it for the threshold test because the field is reused right after.
                        AppUtilities.ReadSecondColumnLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        chiValue = AppUtilities.FileSizeBytes

                        hasMultiTable = 0
                        ' The table is checked again for every cluster rather than once before the
                        ' loop.
                        If AppUtilities.TableExists(_filePaths(1)) = True Then hasMultiTable = 1

                        ' When the table is missing, clusterTitle is not reset. It keeps the
                        ' previous cluster's value, or Nothing for the first cluster.
                        If hasMultiTable = 1 Then
                            ' This is the same query text as the second count after finalCount.
                            ' Only the column captions of the result are used; no row is read.
                            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354388513)
                            Dim captionTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            ' The caption of the first column picks which of the two title queries
                            ' runs.
                            firstCaption = captionTable.Columns(0).Caption
                            If _rowIndex < 10 Then
                                clusterLabel = EnvironmentProbe.DecodeString(-354053509) + Format(Trim(Str(_rowIndex)), String.Empty)
                            Else
                                clusterLabel = Format(Trim(Str(_rowIndex)), String.Empty)
                            End If
                            ' The caption is compared with the name of the label table's first
                            ' column, so the title query picked depends on which column layout
                            ' that table has.
                            If firstCaption = EnvironmentProbe.DecodeString(-354028210) Then
                                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354393286) + clusterLabel + EnvironmentProbe.DecodeString(-354393453)
                            Else
                                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354393416) + clusterLabel + EnvironmentProbe.DecodeString(-354029474)
                            End If

                            Dim tumultiRows As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            ' The title query must return at least one row. With none, lastRow is
                            ' -1 and the row lookup throws. The title is taken from column 1 of
                            ' the last row.
                            Dim lastRow As Long = tumultiRows.Rows.Count - 1
                            ' Column 1 of the last row is taken, so when a cluster has several
                            ' rows, only the last one's title is used.
                            clusterTitle = tumultiRows.Rows(CInt(lastRow))(1)
                        End If

                        If AppUtilities.LastErrorCode <> 1431 Then

                            ' Each cluster section opens with this line, which also separates the
                            ' rows of the word-score block.
                            outFile.WriteLine(EnvironmentProbe.DecodeString(-354110956))
                            ' A Strings function chosen by name is called through late binding, so
                            ' clusterTitle can hold any type, including Nothing. The same call
                            ' wraps each match word below.
                            outFile.WriteLine(EnvironmentProbe.DecodeString(-354393582) + Str(_rowIndex) + EnvironmentProbe.DecodeString(-354393541) & NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.DecodeString(-354037125), New Object() {clusterTitle}, Nothing, Nothing, Nothing) & EnvironmentProbe.DecodeString(-354392602))
                            outFile.WriteLine(EnvironmentProbe.DecodeString(-354111763))

                            ' 3.84 is the chi-square critical value for one degree of freedom at
                            ' the 5% level. Only clusters at or above it get word tables. The
                            ' others get a short note instead.
                            If chiValue >= 3.84 Then
                                ' These three lines open the first word table. The related-word
                                ' table opens with the same first and third lines and a different
                                ' middle line.
                                outFile.WriteLine(EnvironmentProbe.DecodeString(-354114162))
                                outFile.WriteLine(EnvironmentProbe.DecodeString(-354392577))
                                outFile.WriteLine(EnvironmentProbe.DecodeString(-354117011))

                                ' The label is rebuilt here because the title block that also
                                ' builds it only runs when the table exists.
                                If _rowIndex < 10 Then
                                    clusterLabel = EnvironmentProbe.DecodeString(-354053509) + Format(Trim(Str(_rowIndex)), String.Empty)
                                Else
                                    clusterLabel = Format(Trim(Str(_rowIndex)), String.Empty)
                                End If
                                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354392714) + clusterLabel + EnvironmentProbe.DecodeString(-354392954)
                                ' This table must have at least six columns for the cell loop
                                ' below.
                                Dim specificTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                                specificCount = specificTable.Rows.Count

                                ' Rows are walked one-based and read at rowNumber - 1. With zero
                                ' rows, only the table's opening and closing lines are written.
                                For rowNumber = 1 To specificCount
                                    ' Columns 2 to 5 are written, so the query must return at
                                    ' least six columns.
                                    For columnNumber = 2 To 5
                                        ' Cells that contain the marker string are parsed with
                                        ' CDbl, which follows the current culture. They are
                                        ' written back with Str, which always uses a period and
                                        ' adds a leading space. Other cells are written trimmed,
                                        ' as text.
                                        If InStr(1, CStr(specificTable.Rows(rowNumber - 1)(columnNumber)), EnvironmentProbe.DecodeString(-354028885)) > 0 Then
                                            ' Str always uses a period and a leading space. For
                                            ' example, a parsed value of 2.5 is written as " 2.5"
                                            ' between the cell's opening and closing strings.
                                            outFile.WriteLine(EnvironmentProbe.DecodeString(-354116584) + Str(CDbl(Trim(CStr(specificTable.Rows(rowNumber - 1)(columnNumber))))) + EnvironmentProbe.DecodeString(-354114389))
                                        Else
                                            outFile.WriteLine(EnvironmentProbe.DecodeString(-354116584) + Trim(CStr(specificTable.Rows(rowNumber - 1)(columnNumber))) + EnvironmentProbe.DecodeString(-354114389))
                                        End If
                                    Next
                                    ' One closing string after the four cells ends each table row.
                                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354115639))
                                Next

                                ' These lines close the first table. The separator string is then
                                ' written twice before the related-word table begins.
                                outFile.WriteLine(EnvironmentProbe.DecodeString(-354115623))
                                outFile.WriteLine(EnvironmentProbe.DecodeString(-354113641))
                                outFile.WriteLine(EnvironmentProbe.DecodeString(-354111763))
                                outFile.WriteLine(EnvironmentProbe.DecodeString(-354111763))

                                If _rowIndex < 10 Then
                                    clusterLabel = EnvironmentProbe.DecodeString(-354053509) + Format(Trim(Str(_rowIndex)), String.Empty)
                                Else
                                    clusterLabel = Format(Trim(Str(_rowIndex)), String.Empty)
                                End If
                                ' The query takes the cluster label, FileIndex twice and the
                                ' cluster number. The label and the number must refer to the same
                                ' cluster.
                                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354392919) + clusterLabel + EnvironmentProbe.DecodeString(-354392244) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.DecodeString(-354392268) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.DecodeString(-354349024) + Trim(Str(_rowIndex)) + EnvironmentProbe.DecodeString(-354392366)
                                ' The related-word query takes the same cluster as the
                                ' specific-word query, but the two result sets are written in
                                ' different column ranges.
                                Dim relatedTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                                ' relatedCount can be zero. In that case only the table's frame is
                                ' written.
                                relatedCount = relatedTable.Rows.Count

                                outFile.WriteLine(EnvironmentProbe.DecodeString(-354114162))
                                outFile.WriteLine(EnvironmentProbe.DecodeString(-354392444))
                                outFile.WriteLine(EnvironmentProbe.DecodeString(-354117011))

                                ' Rows are walked one-based like the first table, but the cells
                                ' come from columns 0 to 3 instead of 2 to 5.
                                For rowNumber = 1 To relatedCount
                                    ' Columns 0 to 3 are written, so this query must return at
                                    ' least four columns.
                                    For columnNumber = 0 To 3
                                        If InStr(1, CStr(relatedTable.Rows(rowNumber - 1)(columnNumber)), EnvironmentProbe.DecodeString(-354028885)) > 0 Then
                                            outFile.WriteLine(EnvironmentProbe.DecodeString(-354116584) + Str(CDbl(Trim(CStr(relatedTable.Rows(rowNumber - 1)(columnNumber))))) + EnvironmentProbe.DecodeString(-354114389))
                                        Else
                                            outFile.WriteLine(EnvironmentProbe.DecodeString(-354116584) + Trim(CStr(relatedTable.Rows(rowNumber - 1)(columnNumber))) + EnvironmentProbe.DecodeString(-354114389))
                                        End If
                                    Next
                                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354115639))
                                Next

                                ' These three lines close the related-word table and end the
                                ' cluster section.
                                outFile.WriteLine(EnvironmentProbe.DecodeString(-354115623))
                                outFile.WriteLine(EnvironmentProbe.DecodeString(-354113641))
                                outFile.WriteLine(EnvironmentProbe.DecodeString(-354111763))
                            Else
                                ' Clusters below 3.84 get these two lines in place of both tables.
                                outFile.WriteLine(EnvironmentProbe.DecodeString(-354392545))
                                outFile.WriteLine(EnvironmentProbe.DecodeString(-354111763))
                            End If
                        End If
                    Next

                    ' A 1431 code forces BatchSize to 5 so the extended section below is always
                    ' written. This changes shared state that stays after this method returns.
                    If AppUtilities.LastErrorCode = 1431 Then
                        AppUtilities.BatchSize = 5
                    End If

                    ' The extended section runs when BatchSize is 5, whether the value was set
                    ' before this method or forced just above.
                    If AppUtilities.BatchSize = 5 Then

                        ' The extended section opens with the line that also opens each cluster
                        ' section.
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354110956))

                        ' With code 1431, the header block was skipped, so this introductory line
                        ' is left out as well.
                        If AppUtilities.LastErrorCode <> 1431 Then
                            outFile.WriteLine(EnvironmentProbe.DecodeString(-354391677))
                            outFile.WriteLine(EnvironmentProbe.DecodeString(-354111763))
                        End If

                        ' These six lines are the fixed opening of the extended section and are
                        ' written with or without code 1431.
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354391621))
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354110956))
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354111928))
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354110956))
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354111971))
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354110956))

                        ' BuildReport runs once, after the opening lines and before the per-word
                        ' loop, while the writer is still open.
                        BuildReport()

                        ' This second pass repeats the title lookup because, after the first pass,
                        ' clusterTitle holds only the last cluster's title.
                        For _rowIndex = 1 To AppUtilities.FileIndex

                            ' The check is repeated for every cluster, exactly as in the first
                            ' pass.
                            hasMultiTable = 0
                            If AppUtilities.TableExists(_filePaths(1)) = True Then hasMultiTable = 1

                            If hasMultiTable = 1 Then
                                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354388513)
                                Dim captionTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                                firstCaption = captionTable.Columns(0).Caption
                                If _rowIndex < 10 Then
                                    clusterLabel = EnvironmentProbe.DecodeString(-354053509) + Format(Trim(Str(_rowIndex)), String.Empty)
                                Else
                                    clusterLabel = Format(Trim(Str(_rowIndex)), String.Empty)
                                End If
                                If firstCaption = EnvironmentProbe.DecodeString(-354028210) Then
                                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354393286) + clusterLabel + EnvironmentProbe.DecodeString(-354393453)
                                Else
                                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354393416) + clusterLabel + EnvironmentProbe.DecodeString(-354029474)
                                End If

                                Dim tumultiRows As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                                Dim lastRow As Long = tumultiRows.Rows.Count - 1
                                ' As in the first pass, column 1 of the last returned row becomes
                                ' the title, and an empty result makes this lookup throw.
                                clusterTitle = tumultiRows.Rows(CInt(lastRow))(1)
                            End If

                            ' Each cluster's heading block in the extended section starts with
                            ' this line.
                            outFile.WriteLine(EnvironmentProbe.DecodeString(-354110956))

                            ' formOpen is reset for each cluster, so Application.OpenForms is
                            ' scanned once per cluster.
                            Dim formOpen As Boolean = False
                            ' When the form with this name is open, the cluster heading is written
                            ' without its title.
                            For Each openForm As Form In Application.OpenForms
                                ' Every open form is checked, and the loop does not stop at the
                                ' first match. Once formOpen is True, it stays True for this
                                ' cluster.
                                If openForm.Name = EnvironmentProbe.DecodeString(-354391769) Then
                                    formOpen = True
                                End If
                            Next

                            ' When the named form is not open, the heading carries the late-bound
                            ' title exactly as in the first pass.
                            If Not formOpen Then
                                outFile.WriteLine(EnvironmentProbe.DecodeString(-354393582) + Str(_rowIndex) + EnvironmentProbe.DecodeString(-354393541) & NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.DecodeString(-354037125), New Object() {clusterTitle}, Nothing, Nothing, Nothing) & EnvironmentProbe.DecodeString(-354392602))
                            Else
                                ' The heading without a title ends with a different closing string
                                ' from the titled one.
                                outFile.WriteLine(EnvironmentProbe.DecodeString(-354393582) + Str(_rowIndex) + EnvironmentProbe.DecodeString(-354030526))
                            End If
                            outFile.WriteLine(EnvironmentProbe.DecodeString(-354111763))

                            clusterIndex = _rowIndex
                            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354391758) & clusterIndex & EnvironmentProbe.DecodeString(-354033111)
                            AppUtilities.LoadFactor = 0
                            ' The value comes back through LoadFactor, which is zeroed first.
                            ' chiValue then holds it for the test below.
                            AppUtilities.ReadFirstSingle(AppUtilities.CommandText, AppUtilities.LoadFactor)
                            chiValue = AppUtilities.LoadFactor

                            ' Same 3.84 chi-square test as above. This value is read with
                            ' ReadFirstSingle rather than the second-column read used in the first
                            ' pass.
                            If chiValue >= 3.84 Then
                                ' The word query takes FileIndex twice and the cluster number.
                                ' Unlike the related-word query, it takes no cluster label.
                                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354391828) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.DecodeString(-354391964) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.DecodeString(-354349024) + Trim(Str(_rowIndex)) + EnvironmentProbe.DecodeString(-354391066)
                                Dim wordTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                                ' Each word row produces a heading line, a score line and a tagged
                                ' text block, in that order.
                                For wordRow As Integer = 0 To wordTable.Rows.Count - 1
                                    ' The word row is read by position: column 0 is the score, 1
                                    ' the key, 2 the filter value and 3 the text to tag.
                                    wordKey = wordTable.Rows(wordRow)(1)
                                    ' The key is turned into text by &, and the trailing
                                    ' String.Empty adds nothing.
                                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354110229) & wordKey & String.Empty
                                    ' The form lookup returns one row per form for this key, and
                                    ' the forms are joined into formsLine below.
                                    Dim formTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                                    formCount = formTable.Rows.Count

                                    ' With more than one pending file, the word's label comes from
                                    ' PendingFiles. wordKey is one-based, so it must lie between 1
                                    ' and PendingFiles.Count.
                                    If AppUtilities.PendingFiles.Count > 1 Then
                                        ' For example, wordKey 3 reads PendingFiles(2). The
                                        ' subtraction happens before CInt, so the key must be
                                        ' numeric.
                                        formsLine = EnvironmentProbe.DecodeString(-354119284) + Trim(AppUtilities.PendingFiles(CInt(wordKey - 1)).ToString())
                                    Else
                                        ' hasPrefixTable was checked once at the start. It only
                                        ' matters here, when there are not several pending files.
                                        If hasPrefixTable = 1 Then
                                            ' The key's text follows a fixed prefix that differs
                                            ' from the one used for pending files.
                                            formsLine = EnvironmentProbe.DecodeString(-354119278) + Trim(CStr(wordKey))
                                        Else
                                            ' With neither condition met, formsLine starts empty
                                            ' and holds only the form list added below.
                                            formsLine = String.Empty
                                        End If
                                    End If

                                    ' Here columnNumber walks form rows, not columns. With two
                                    ' forms, a then b, the line becomes its start text, the
                                    ' separator, a, the separator, b.
                                    For columnNumber = 1 To formCount
                                        ' Forms are read by the same column name that the working
                                        ' table uses for source column 0. Renaming that column
                                        ' breaks this lookup.
                                        formsLine = formsLine + EnvironmentProbe.DecodeString(-354099142) + formTable.Rows(columnNumber - 1)(EnvironmentProbe.DecodeString(-354079288)).ToString()
                                    Next

                                    ' wordValue is kept only to be copied into wordFilter for the
                                    ' match query.
                                    wordValue = wordTable.Rows(wordRow)(2)
                                    ' CStr turns the text cell into a String so that the Left, Mid
                                    ' and InStr calls below work on text.
                                    formsText = CStr(wordTable.Rows(wordRow)(3))

                                    ' formsLine is written between a fixed opening string and a
                                    ' fixed closing string.
                                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354119252) + formsLine + EnvironmentProbe.DecodeString(-354119346))
                                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354110956))
                                    ' The word score is formatted and then has one marker replaced
                                    ' by another, the same replacement used for the summary value.
                                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354119331) + Replace(Format(wordTable.Rows(wordRow)(0), EnvironmentProbe.DecodeString(-354093154)), EnvironmentProbe.DecodeString(-354028885), EnvironmentProbe.DecodeString(-354028877)) + EnvironmentProbe.DecodeString(-354079796))
                                    ' The separator line is written twice after the score, before
                                    ' the tagged text.
                                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354110956))
                                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354110956))

                                    ' wordFilter is a copy of column 2 and is joined into the
                                    ' match query with &.
                                    wordFilter = wordValue

                                    ' positionLabel is built with the same below-10 rule as
                                    ' clusterLabel, but it is a String and skips the Format call.
                                    Dim positionLabel As String
                                    If _rowIndex < 10 Then
                                        positionLabel = EnvironmentProbe.DecodeString(-354053509) + Trim(Str(_rowIndex))
                                    Else
                                        positionLabel = Trim(Str(_rowIndex))
                                    End If

                                    ' wordFilter and positionLabel are joined directly into the
                                    ' query text. positionLabel follows the same below-10 rule as
                                    ' clusterLabel.
                                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354391151) + positionLabel + EnvironmentProbe.DecodeString(-354391313) & wordFilter & EnvironmentProbe.DecodeString(-353981622)
                                    ' Each match row gives a word in column 0 and its score in
                                    ' column 1.
                                    Dim matchTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                                    matchCount = matchTable.Rows.Count

                                    ' Match words are handled one after another, so the tags
                                    ' already inserted for earlier words are part of the text when
                                    ' later words are searched.
                                    For matchRow = 1 To matchCount
                                        ' Reset so that each match word's search starts at the
                                        ' beginning of the text.
                                        matchPosition = 0
                                        Do
                                            ' formsText is upper-cased and padded on both sides
                                            ' with the same marker that wraps the searched word,
                                            ' so only whole tokens match.
                                            matchPosition = InStr(matchPosition + 1, EnvironmentProbe.DecodeString(-354032587) + UCase(formsText) + EnvironmentProbe.DecodeString(-354032587), EnvironmentProbe.DecodeString(-354032587) & NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.DecodeString(-354037125), New Object() {matchTable.Rows(matchRow - 1)(0)}, Nothing, Nothing, Nothing) & EnvironmentProbe.DecodeString(-354032587))
                                            ' The padding adds one marker in front, so a match at
                                            ' position p in the padded text marks where the word
                                            ' starts at position p in formsText. For example, with
                                            ' a one-character marker, a word starting at position
                                            ' 5 of formsText sits at 6 in the padded text, and its
                                            ' leading marker is found at 5.
                                            If matchPosition > 0 Then
                                                ' Column 1 of the match row is that word's score.
                                                ' Words at or above 3.84 get the first opening tag
                                                ' and the rest get the second. Both share one
                                                ' closing tag.
                                                If matchTable.Rows(matchRow - 1)(1) >= 3.84 Then
                                                    ' Tags are inserted around the matched text and the
                                                    ' rest is appended after it. The search then
                                                    ' restarts after the found position in the rebuilt
                                                    ' text. The loop ends when no further match is
                                                    ' found.
                                                    formsText = Strings.Left(formsText, matchPosition - 1) + EnvironmentProbe.DecodeString(-354110160) + Mid(formsText, matchPosition, Len(matchTable.Rows(matchRow - 1)(0))) + EnvironmentProbe.DecodeString(-354110256) + Mid(formsText, matchPosition + Len(matchTable.Rows(matchRow - 1)(0)))
                                                Else
                                                    ' Words below 3.84 get the second opening tag. Mid
                                                    ' reads from formsText rather than the upper-cased
                                                    ' copy, so the tagged word keeps its original case.
                                                    formsText = Strings.Left(formsText, matchPosition - 1) + EnvironmentProbe.DecodeString(-353981572) + Mid(formsText, matchPosition, Len(matchTable.Rows(matchRow - 1)(0))) + EnvironmentProbe.DecodeString(-354110256) + Mid(formsText, matchPosition + Len(matchTable.Rows(matchRow - 1)(0)))
                                                End If
                                            End If
                                        Loop Until matchPosition = 0
                                    Next

                                    ' These tables are created once per word, so they are disposed
                                    ' inside the loop rather than after it.
                                    formTable.Dispose()
                                    ' matchTable is disposed together with formTable, once per
                                    ' word row.
                                    matchTable.Dispose()

                                    ' CleanText runs once per word row, after every match word has
                                    ' been tagged and before the text is written.
                                    AppUtilities.CleanText(formsText)

                                    ' The tagged text is written between a fixed opening string
                                    ' and the same string used as the closing tag.
                                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354119576))
                                    outFile.WriteLine(formsText)
                                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354110256))
                                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354110956))
                                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354110956))
                                Next

                                ' wordTable is disposed after all its rows are written, and only
                                ' when the cluster passed the threshold test.
                                wordTable.Dispose()
                            End If
                        Next

                        ' The same table name is passed again once the extended section has been
                        ' written.
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353957599))
                    End If

                    ' These two lines end the file, after the extended section if it was written.
                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354111763))
                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354119672))

                    ' FileClose acts on Visual Basic file number 3 from the FileOpen family, which
                    ' is separate from outFile.
                    FileClose(3)
                    ' Close flushes and closes the writer, so the file is complete before
                    ' Process.Start below. The Dispose at the end of the Using block then finds a
                    ' writer that is already closed.
                    outFile.Close()

                    ' The progress form closes before the finished file is opened.
                    My.Forms.ProgressForm.Close()

                    ' Process.Start opens the file with the program the shell associates with its
                    ' extension.
                    Process.Start(saveDialog.FileName)

                End Using
            End If

        Else

            ' The progress setup matches the non-dirty branch except for the caption message and
            ' the set of hidden controls.
            Cursor.Current = Cursors.WaitCursor
            My.Forms.ProgressForm.Text = AppUtilities.Messages(1059)
            My.Forms.ProgressForm.MessageLabel.Text = AppUtilities.Messages(422)
            My.Forms.ProgressForm.TitleLabel.Text = UCase(AppUtilities.Messages(219))
            My.Forms.ProgressForm.MessageLabel.Visible = True
            My.Forms.ProgressForm.TitleLabel.Visible = True
            My.Forms.ProgressForm.OptionControl1.Visible = False
            My.Forms.ProgressForm.OptionControl2.Visible = False
            My.Forms.ProgressForm.OptionControl3.Visible = False
            My.Forms.ProgressForm.OptionControl4.Visible = False
            ' OptionControl5 is not set in this branch and keeps its current visibility.
            My.Forms.ProgressForm.OptionControl6.Visible = False
            My.Forms.ProgressForm.ProgressControl.Visible = True

            ' Here Show is not followed by Refresh, as it is in the other branch.
            My.Forms.ProgressForm.Show()

            domainText = AppUtilities.DomainName
            ViewRows = AppUtilities.DomainName

            ' For example, FileIndex 4 puts "4" between this branch's own middle piece and the
            ' suffix both branches share.
            baseFileName = ViewRows + EnvironmentProbe.DecodeString(-354391403) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.DecodeString(-354111582)
            outputFileName = baseFileName + EnvironmentProbe.DecodeString(-354110465)

            Dim saveDialog As New SaveFileDialog
            saveDialog.FileName = outputFileName
            saveDialog.Filter = EnvironmentProbe.DecodeString(-354109448)
            saveDialog.Title = EnvironmentProbe.DecodeString(-354109545)
            saveDialog.InitialDirectory = AppUtilities.DataFolderPath

            ' Cancelling here leaves the tables untouched, because in this branch they are only
            ' rebuilt after a file has been chosen.
            If Not saveDialog.ShowDialog() = DialogResult.OK Or saveDialog.FileName = String.Empty Then

                My.Forms.ProgressForm.Close()

            Else

                Dim outputPath As String = saveDialog.FileName
                ' StreamWriter below appends, so the old file is removed first to make each export
                ' start from an empty file.
                AppUtilities.DeleteFileIfExists(outputPath)

                ' Everything from the table rebuild to the last line happens inside this Using
                ' block, so a file exists at the chosen path even if a query throws during the
                ' rebuild.
                Using outFile As New StreamWriter(saveDialog.FileName, True)

                    ' The update, the fixed command and the row building keep the same order as in
                    ' the non-dirty branch.
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353957599))

                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354340956)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    ' This is the same seven-column String layout, with the same names, as in the
                    ' other branch.
                    Dim dtWORKINGTAB As New DataTable
                    dtWORKINGTAB.Columns.Add(EnvironmentProbe.DecodeString(-353977346))
                    dtWORKINGTAB.Columns.Add(EnvironmentProbe.DecodeString(-354341065))
                    dtWORKINGTAB.Columns.Add(EnvironmentProbe.DecodeString(-354079288))
                    dtWORKINGTAB.Columns.Add(EnvironmentProbe.DecodeString(-353977470))
                    dtWORKINGTAB.Columns.Add(EnvironmentProbe.DecodeString(-353977462))
                    dtWORKINGTAB.Columns.Add(EnvironmentProbe.DecodeString(-353931662))
                    dtWORKINGTAB.Columns.Add(EnvironmentProbe.DecodeString(-353904405))

                    For clusterNumber = 1 To AppUtilities.FileIndex
                        clusterId = Trim(Str(clusterNumber))

                        ' This is the same query text, with the same four clusterId slots, as in
                        ' the other branch.
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354341063) + clusterId + EnvironmentProbe.DecodeString(-354341134) + clusterId + EnvironmentProbe.DecodeString(-354341211) + clusterId + EnvironmentProbe.DecodeString(-354348577) + clusterId + EnvironmentProbe.DecodeString(-354105510)
                        Dim dtSYNFULL As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                        For _rowIndex = 0 To dtSYNFULL.Rows.Count - 1
                            Dim dtsyn As DataRow = dtWORKINGTAB.NewRow
                            ' The same below-10 prefix rule as the other branch applies here.
                            If clusterId < 10 Then
                                dtsyn(EnvironmentProbe.DecodeString(-353977346)) = EnvironmentProbe.DecodeString(-354348669) + String.Format(EnvironmentProbe.DecodeString(-353977797), clusterId)
                            Else
                                dtsyn(EnvironmentProbe.DecodeString(-353977346)) = EnvironmentProbe.DecodeString(-353933069) + String.Format(EnvironmentProbe.DecodeString(-353977797), clusterId)
                            End If
                            dtsyn(EnvironmentProbe.DecodeString(-354341065)) = EnvironmentProbe.DecodeString(-353943629)
                            dtsyn(EnvironmentProbe.DecodeString(-354079288)) = dtSYNFULL.Rows(_rowIndex)(0)
                            dtsyn(EnvironmentProbe.DecodeString(-353977470)) = dtSYNFULL.Rows(_rowIndex)(1)
                            dtsyn(EnvironmentProbe.DecodeString(-353977462)) = dtSYNFULL.Rows(_rowIndex)(2)
                            dtsyn(EnvironmentProbe.DecodeString(-353931662)) = dtSYNFULL.Rows(_rowIndex)(3)
                            ' As in the other branch, the ratio is column 2 divided by column 3
                            ' and is stored as text in a String column. For example, 9 and 3 give
                            ' 3.
                            dtsyn(EnvironmentProbe.DecodeString(-353904405)) = dtSYNFULL.Rows(_rowIndex)(2) / dtSYNFULL.Rows(_rowIndex)(3)
                            dtWORKINGTAB.Rows.Add(dtsyn)
                        Next
                    Next

                    Dim ctableaz As String = EnvironmentProbe.DecodeString(-353957599)
                    ' The working table is copied to the same target name as in the other branch.
                    AppUtilities.BulkCopyValue(dtWORKINGTAB, ctableaz)

                    ' Only code 45 skips here, whereas the non-dirty branch also skips on 1431.
                    If AppUtilities.LastErrorCode <> 45 Then
                        ' Here the update target is a DecodeString name rather than _filePaths(1).
                        ' The same name is then used for the label table and for the existence
                        ' check before each title.
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354347481))
                    End If

                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354387237)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354387298)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    ' Only code 45 skips this block in this branch. Code 1431 does not.
                    If AppUtilities.LastErrorCode <> 45 Then

                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354347481))

                        ' This command differs from the one the other branch runs before its label
                        ' rows.
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354391388)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                        ' dtso has the same two column names as in the other branch, so the
                        ' caption check further down compares against the same name.
                        Dim dtso As New DataTable
                        dtso.Columns.Add(EnvironmentProbe.DecodeString(-354028210))
                        dtso.Columns.Add(EnvironmentProbe.DecodeString(-354386518))

                        For _rowIndex = 1 To AppUtilities.FileIndex
                            Dim row As DataRow = dtso.NewRow
                            If _rowIndex < 10 Then
                                clusterLabel = EnvironmentProbe.DecodeString(-354053509) + Format(Trim(Str(_rowIndex)), String.Empty)
                            Else
                                clusterLabel = Format(Trim(Str(_rowIndex)), String.Empty)
                            End If
                            row(EnvironmentProbe.DecodeString(-354028210)) = EnvironmentProbe.DecodeString(-354121708) & clusterLabel

                            ' This is the same first label query as in the other branch.
                            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354386619) + clusterLabel + EnvironmentProbe.DecodeString(-354029258)
                            Dim stringa As String = String.Empty
                            AppUtilities.QueryFirstColumn(AppUtilities.CommandText, stringa)
                            row(EnvironmentProbe.DecodeString(-354386518)) = stringa
                            dtso.Rows.Add(row)
                        Next

                        ' The label rows go to the same table that the update above targeted.
                        Dim ctableazMulti As String = EnvironmentProbe.DecodeString(-354347481)
                        AppUtilities.BulkCopyValue(dtso, ctableazMulti)

                        ' A different count query than in the other branch decides whether the
                        ' rebuild runs.
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354391440)
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        multiCount = CInt(AppUtilities.FileSizeBytes)

                        ' As in the other branch, fewer rows than clusters triggers the rebuild.
                        If multiCount < AppUtilities.FileIndex Then
                            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354347481))

                            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354391388)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                            Dim dtso2 As New DataTable
                            dtso2.Columns.Add(EnvironmentProbe.DecodeString(-354028210))
                            dtso2.Columns.Add(EnvironmentProbe.DecodeString(-354386518))

                            For _rowIndex = 1 To AppUtilities.FileIndex
                                Dim row As DataRow = dtso2.NewRow
                                If _rowIndex < 10 Then
                                    clusterLabel = EnvironmentProbe.DecodeString(-354053509) + Format(Trim(Str(_rowIndex)), String.Empty)
                                Else
                                    clusterLabel = Format(Trim(Str(_rowIndex)), String.Empty)
                                End If
                                row(EnvironmentProbe.DecodeString(-354028210)) = EnvironmentProbe.DecodeString(-354121708) & clusterLabel

                                ' The rebuild pairs the second label query's opening part with the
                                ' first query's closing part.
                                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354386786) + clusterLabel + EnvironmentProbe.DecodeString(-354029258)
                                Dim stringa As String = String.Empty
                                AppUtilities.QueryFirstColumn(AppUtilities.CommandText, stringa)
                                row(EnvironmentProbe.DecodeString(-354386518)) = stringa
                                dtso2.Rows.Add(row)
                            Next

                            ' The rebuilt rows go into the same table as the first pass.
                            AppUtilities.BulkCopyValue(dtso2, ctableazMulti)
                        End If

                        ' finalCount again gates a second count, each read through a zeroed
                        ' FileSizeBytes.
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354391526)
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        finalCount = CInt(AppUtilities.FileSizeBytes)

                        If finalCount > 0 Then
                            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354390717)
                            AppUtilities.FileSizeBytes = 0
                            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        End If
                    End If

                    ' This is the same command text as in the other branch.
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354386072)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    ' A different count query supplies totalCount in this branch.
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354341496)
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    totalCount = CInt(AppUtilities.FileSizeBytes)

                    ' FileIndex appears four times in this branch's size query, against five in
                    ' the other.
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354342013) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.DecodeString(-354390659) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.DecodeString(-354386338) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.DecodeString(-354390758) + Trim(Str(AppUtilities.FileIndex)) + ""
                    ' Column 1 is read as the size for row n - 1, so this query must also return
                    ' clusters in order.
                    Dim clusterSizes As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    clusterCount = clusterSizes.Rows.Count

                    ' Unlike the other branch, this header always includes the date line and has
                    ' no coverage percentage or document count.
                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354110589))
                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354390822))
                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354110956))
                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354110874) & Today & EnvironmentProbe.DecodeString(-354052025) & TimeOfDay)
                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354111763))
                    outFile.WriteLine(EnvironmentProbe.DecodeString(-353982668) + domainText + EnvironmentProbe.DecodeString(-354393637))
                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354111763))
                    ' Str puts a leading space before totalCount.
                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354390886) + Str(totalCount) + EnvironmentProbe.DecodeString(-354030526))
                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354111763))
                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354114162))
                    outFile.WriteLine(EnvironmentProbe.DecodeString(-353982730))

                    ' The size line is the same as in the other branch. Each share is size /
                    ' totalCount * 100; for example, 45 of 180 gives 25.
                    For _rowIndex = 1 To clusterCount
                        outFile.WriteLine(AppUtilities.Messages(266) + Str(_rowIndex) + EnvironmentProbe.DecodeString(-354393742) + Str(clusterSizes.Rows(_rowIndex - 1)(1)) + EnvironmentProbe.DecodeString(-354393832) + Str(CDbl(Format(clusterSizes.Rows(_rowIndex - 1)(1) / totalCount * 100, EnvironmentProbe.DecodeString(-354357201)))) + EnvironmentProbe.DecodeString(-354393911))
                    Next

                    ' Only two closing lines follow the size table here, before the summary check.
                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354115623))
                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354113641))

                    ' hasMultiTable is reused here for a different table check. It is set again
                    ' before each cluster below.
                    hasMultiTable = 0
                    ' This is the same table check that the other branch stores in hasSummary.
                    If AppUtilities.TableExists(EnvironmentProbe.DecodeString(-354033216)) = True Then hasMultiTable = 1

                    ' This uses the same summary query and the same marker replacement as the
                    ' other branch.
                    If hasMultiTable = 1 Then
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354111763))
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354390954))
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354394041) & AppUtilities.FileIndex & EnvironmentProbe.DecodeString(-354076082)
                        AppUtilities.LoadFactor = 0
                        AppUtilities.ReadFirstSingle(AppUtilities.CommandText, AppUtilities.LoadFactor)
                        outFile.WriteLine(Replace(Format(AppUtilities.LoadFactor, EnvironmentProbe.DecodeString(-354025613)), EnvironmentProbe.DecodeString(-354028885), EnvironmentProbe.DecodeString(-354028877)))
                    End If

                    ' These three lines are written whether or not the summary table exists.
                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354111763))
                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354390995))
                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354111763))

                    ' In this branch every cluster gets both tables, with no chi-square threshold
                    ' test.
                    For _rowIndex = 1 To AppUtilities.FileIndex

                        ' Each cluster section opens with this line, and no error-code check wraps
                        ' it.
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354110956))

                        hasMultiTable = 0
                        ' TableExists runs again for each cluster, against the name used by this
                        ' branch.
                        If AppUtilities.TableExists(EnvironmentProbe.DecodeString(-354347481)) = True Then hasMultiTable = 1

                        If hasMultiTable = 1 Then
                            ' The caption query differs from the one in the other branch.
                            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354390717)
                            Dim captionTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            firstCaption = captionTable.Columns(0).Caption
                            If _rowIndex < 10 Then
                                clusterLabel = EnvironmentProbe.DecodeString(-354053509) + Format(Trim(Str(_rowIndex)), String.Empty)
                            Else
                                clusterLabel = Format(Trim(Str(_rowIndex)), String.Empty)
                            End If
                            If firstCaption = EnvironmentProbe.DecodeString(-354028210) Then
                                ' Both title queries used in this branch differ from those in the
                                ' other branch.
                                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354390029) + clusterLabel + EnvironmentProbe.DecodeString(-354390190)
                            Else
                                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354390151) + clusterLabel + EnvironmentProbe.DecodeString(-354390311)
                            End If

                            Dim tumultiRows As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            Dim lastRow As Long = tumultiRows.Rows.Count - 1
                            ' Column 1 of the last row is taken here too, so an empty result makes
                            ' this lookup throw.
                            clusterTitle = tumultiRows.Rows(CInt(lastRow))(1)
                        End If

                        ' The heading is written for every cluster, with no 1431 check and no
                        ' open-form check.
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354393582) + Str(_rowIndex) + EnvironmentProbe.DecodeString(-354393541) & NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.DecodeString(-354037125), New Object() {clusterTitle}, Nothing, Nothing, Nothing) & EnvironmentProbe.DecodeString(-354392602))
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354111763))
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354114162))
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354392577))
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354117011))

                        ' The label is rebuilt because the title block above only sets it when the
                        ' table exists.
                        If _rowIndex < 10 Then
                            clusterLabel = EnvironmentProbe.DecodeString(-354053509) + Format(Trim(Str(_rowIndex)), String.Empty)
                        Else
                            clusterLabel = Format(Trim(Str(_rowIndex)), String.Empty)
                        End If
                        ' This is the same specific-word query as in the other branch.
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354392714) + clusterLabel + EnvironmentProbe.DecodeString(-354392954)
                        Dim specificTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        specificCount = specificTable.Rows.Count

                        ' The same one-based row walk over columns 2 to 5 applies here, with no
                        ' threshold test in front of it.
                        For rowNumber = 1 To specificCount
                            For columnNumber = 2 To 5
                                If InStr(1, CStr(specificTable.Rows(rowNumber - 1)(columnNumber)), EnvironmentProbe.DecodeString(-354028885)) > 0 Then
                                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354116584) + Str(CDbl(Trim(CStr(specificTable.Rows(rowNumber - 1)(columnNumber))))) + EnvironmentProbe.DecodeString(-354114389))
                                Else
                                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354116584) + Trim(CStr(specificTable.Rows(rowNumber - 1)(columnNumber))) + EnvironmentProbe.DecodeString(-354114389))
                                End If
                            Next
                            outFile.WriteLine(EnvironmentProbe.DecodeString(-354115639))
                        Next

                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354115623))
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354113641))
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354111763))

                        If _rowIndex < 10 Then
                            clusterLabel = EnvironmentProbe.DecodeString(-354053509) + Format(Trim(Str(_rowIndex)), String.Empty)
                        Else
                            clusterLabel = Format(Trim(Str(_rowIndex)), String.Empty)
                        End If
                        ' The related-word query starts with a different string from the other
                        ' branch but takes the same pieces: the label, FileIndex twice and the
                        ' cluster number.
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354390399) + clusterLabel + EnvironmentProbe.DecodeString(-354397791) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.DecodeString(-354397941) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.DecodeString(-354349024) + Trim(Str(_rowIndex)) + EnvironmentProbe.DecodeString(-354392366)
                        Dim relatedTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        relatedCount = relatedTable.Rows.Count

                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354114162))
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354392444))
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354117011))

                        ' This uses the same four-column walk and the same marker parsing as in
                        ' the other branch.
                        For rowNumber = 1 To relatedCount
                            For columnNumber = 0 To 3
                                If InStr(1, CStr(relatedTable.Rows(rowNumber - 1)(columnNumber)), EnvironmentProbe.DecodeString(-354028885)) > 0 Then
                                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354116584) + Str(CDbl(Trim(CStr(relatedTable.Rows(rowNumber - 1)(columnNumber))))) + EnvironmentProbe.DecodeString(-354114389))
                                Else
                                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354116584) + Trim(CStr(relatedTable.Rows(rowNumber - 1)(columnNumber))) + EnvironmentProbe.DecodeString(-354114389))
                                End If
                            Next
                            outFile.WriteLine(EnvironmentProbe.DecodeString(-354115639))
                        Next

                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354115623))
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354113641))
                        outFile.WriteLine(EnvironmentProbe.DecodeString(-354111763))
                    Next

                    ' Only one closing line is written here. The other branch writes the separator
                    ' before its final line.
                    outFile.WriteLine(EnvironmentProbe.DecodeString(-354119672))

                End Using

                ' The progress form closes after the Using block has disposed the writer.
                My.Forms.ProgressForm.Close()

                ' The Using block has already closed the file, so its full contents are on disk
                ' when it opens.
                Process.Start(saveDialog.FileName)

            End If

        End If

    End Sub

End Class
