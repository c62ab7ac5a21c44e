' Rewrites the text file at AppUtilities.DatabaseFilePath and keeps a word list in a database
' table. RunCorpusPipeline sorts the source file into one of three size classes and loads
' replacement pairs, and for smaller files case rules, over a SqlConnection. It applies them to
' the whole file, or to split chunks that MergeTextFiles joins into one output named from
' AppUtilities.NetworkTimeText. SegmentFile and SegmentStoredFile walk a file line by line, copy
' tagged lines through unchanged and send every other line to SegmentLine or SegmentText. Those
' two share the module's PanGu match options and parameters, set up just before. LoadWordList
' fills AppUtilities.PendingFiles from a table, and SaveWordList writes that list back and then
' clears it.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Partial Module DatabaseInstaller
    Public LastOutput As String
    ''' <summary>
    ''' Per-run copies cloned from the PanGu configuration by SegmentFile and SegmentStoredFile and
    ''' then adjusted by ConfigureMatchOptions; SegmentText passes both to DoSegment, so it depends
    ''' on one of those methods having set them first.
    ''' </summary>
    Private _matchOptions As PanGu.Match.MatchOptions
    Private _matchParameter As PanGu.Match.MatchParameter

    ''' <summary>
    ''' Concatenates files(1) through files(fileCount) into one file; slot 0 of the array is never
    ''' read, so callers fill it 1-based. Because each file is appended, any earlier file at the
    ''' output path must be deleted first or its text stays at the front; RunCorpusPipeline does
    ''' this before splitting.
    ''' </summary>
    Sub MergeTextFiles(ByRef files() As String, ByRef fileCount As Short)
        Dim index As Integer
        Dim reader As StreamReader
        Dim content As String
        ' Same path expression that RunCorpusPipeline deletes beforehand and writes for small
        ' files, so every size class ends with its result at this one path.
        Dim outputPath As String = AppUtilities.NetworkTimeText & EnvironmentProbe.DecodeString(-354195534)
        index = 0
        ' With fileCount 0 the loop body never runs and no output file is created.
        For index = 1 To fileCount
            ' Each part is read whole as UTF-8 and appended in index order, so part 1 comes first
            ' in the merged output.
            reader = New StreamReader(CStr(files(index)), Encoding.UTF8)
            content = reader.ReadToEnd
            File.AppendAllText(outputPath, content)
            reader.Close()
        Next
    End Sub

    ''' <summary>
    ''' Replaces the contents of PendingFiles with the first column of every row the query returns.
    ''' When the table does not exist, PendingFiles is left exactly as it was, not cleared.
    ''' </summary>
    Sub LoadWordList()
        Dim rowIndex As Integer
        Dim wordTable As System.Data.DataTable
        Dim tableFound As Boolean
        Dim tableName As String = EnvironmentProbe.DecodeString(-354324402)
        tableFound = AppUtilities.TableExists(tableName)
        If tableFound Then
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353468469)
            wordTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' Cleared only after the query has filled its table, so a failing query leaves the old
            ' list in place.
            AppUtilities.PendingFiles.Clear()
            For rowIndex = 0 To wordTable.Rows.Count - 1
                ' Only column 0 is kept, converted with CStr.
                AppUtilities.PendingFiles.Add(CStr(wordTable.Rows(rowIndex)(0)))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes PendingFiles back only when a scalar count query returns exactly the number of items
    ''' in the list; otherwise nothing is written. The list is cleared in both cases, so callers
    ''' must not expect it to survive this call.
    ''' </summary>
    Sub SaveWordList()
        Dim wordTable As DataTable
        Dim index As Integer
        Dim wordCount As Integer = AppUtilities.PendingFiles.Count
        Dim newRow As DataRow
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354128930)
        ' FileSizeBytes is reset to 0 before the query, so a query that yields no value leaves 0
        ' and matches only an empty list.
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        If AppUtilities.FileSizeBytes = wordCount Then
            ' Same table name that LoadWordList checks for and reads.
            AppUtilities.SecondaryText = EnvironmentProbe.DecodeString(-354324402)
            ' This statement runs before the bulk copy, so it has already run if building or
            ' copying the table throws.
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353468535)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            wordTable = New DataTable
            wordTable.Columns.Add(EnvironmentProbe.DecodeString(-354032785))
            wordTable.Columns.Add(EnvironmentProbe.DecodeString(-354297710))
            ' Numbers rows from 1; for a list of "a", "b", "c" the rows are (1, a), (2, b), (3,
            ' c), keeping list order.
            For index = 0 To wordCount - 1
                newRow = wordTable.NewRow
                newRow(EnvironmentProbe.DecodeString(-354032785)) = index + 1
                newRow(EnvironmentProbe.DecodeString(-354297710)) = AppUtilities.PendingFiles(index).ToString
                wordTable.Rows.Add(newRow)
            Next
            ' With an empty list and a count of 0, the statement at the start of this branch still
            ' runs and an empty table is copied.
            AppUtilities.BulkCopyValue(wordTable, AppUtilities.SecondaryText)
            AppUtilities.PendingFiles.Clear()
        End If
        ' Runs whether or not the counts matched, so a mismatch discards the pending list without
        ' writing it.
        AppUtilities.PendingFiles.Clear()
    End Sub

    ''' <summary>
    ''' Must run after the options have been cloned, so the changes apply to the per-run copy and
    ''' not to the shared PanGu configuration.
    ''' </summary>
    Sub ConfigureMatchOptions()
        _matchOptions.FilterStopWords = True    'If remove stopword

        _matchOptions.MultiDimensionality = True    'multi dimensionality
    End Sub

    ''' <summary>
    ''' Passes text to a new SegmentBuilder, then appends text itself to output. Empty text returns
    ''' early, so output gets nothing for that line and the caller only adds its line suffix.
    ''' </summary>
    Sub SegmentLine(ByRef text As String, ByRef output As String)
        Dim builder As SegmentBuilder
        If text = String.Empty Then
            Exit Sub
        End If
        builder = New SegmentBuilder
        builder.ProcessText(text)
        output = output & text
        Exit Sub

    End Sub

    ''' <summary>
    ''' Segments one line with PanGu and appends the result to output. Six regex passes run on the
    ''' input first. After segmentation, six more passes use the first passes' replacement strings
    ''' as their patterns, so whatever the first passes insert is rewritten once the words have been
    ''' rejoined. Empty text returns early and leaves output unchanged.
    ''' </summary>
    Sub SegmentText(ByRef text As String, ByRef output As String)
        Dim segmented As String
        Dim watch As Stopwatch
        Dim builder As StringBuilder
        Dim word As PanGu.WordInfo
        Dim segmenter As PanGu.Segment
        Dim words As ICollection(Of PanGu.WordInfo)

        If text = String.Empty Then
            Exit Sub
        End If
        ' Patterns here are regular expressions, not literal strings; the order of the six passes
        ' matters when one pass's replacement could match a later pattern.
        text = Regex.Replace(text, EnvironmentProbe.DecodeString(-353468584), EnvironmentProbe.DecodeString(-353468563))
        text = Regex.Replace(text, EnvironmentProbe.DecodeString(-353468557), EnvironmentProbe.DecodeString(-353468672))
        text = Regex.Replace(text, EnvironmentProbe.DecodeString(-353468650), EnvironmentProbe.DecodeString(-353468645))
        text = Regex.Replace(text, EnvironmentProbe.DecodeString(-353468631), EnvironmentProbe.DecodeString(-353468610))
        text = Regex.Replace(text, EnvironmentProbe.DecodeString(-353468724), EnvironmentProbe.DecodeString(-353468719))
        text = Regex.Replace(text, EnvironmentProbe.DecodeString(-353468697), EnvironmentProbe.DecodeString(-353468684))

        watch = Stopwatch.StartNew()
        segmenter = New PanGu.Segment
        ' DoSegment uses the module-level options and parameters, so SegmentFile or
        ' SegmentStoredFile must have set them before this runs.
        words = segmenter.DoSegment(text, _matchOptions, _matchParameter)

        watch.Stop()
        builder = New StringBuilder()
        For Each word In words
            ' Nothing entries in the result are skipped rather than causing a failure.
            If word Is Nothing Then
                Continue For
            End If
            ' Each word is written through the same format string, so separators between words
            ' come only from that format.
            builder.AppendFormat(EnvironmentProbe.DecodeString(-353468678), CType(word, PanGu.WordAttribute).Word)
        Next
        segmented = builder.ToString()
        ' Pattern keys on these six lines are the replacement keys from the input passes above, in
        ' the same order, so each one undoes or remaps one earlier substitution.
        segmented = Regex.Replace(segmented, EnvironmentProbe.DecodeString(-353468563), EnvironmentProbe.DecodeString(-353601654))
        segmented = Regex.Replace(segmented, EnvironmentProbe.DecodeString(-353468672), EnvironmentProbe.DecodeString(-353601618))
        segmented = Regex.Replace(segmented, EnvironmentProbe.DecodeString(-353468645), EnvironmentProbe.DecodeString(-353601607))
        segmented = Regex.Replace(segmented, EnvironmentProbe.DecodeString(-353468610), EnvironmentProbe.DecodeString(-353955344))
        segmented = Regex.Replace(segmented, EnvironmentProbe.DecodeString(-353468719), EnvironmentProbe.DecodeString(-354074392))
        segmented = Regex.Replace(segmented, EnvironmentProbe.DecodeString(-353468684), EnvironmentProbe.DecodeString(-354324627))
        ' Appended, not assigned, so the caller's running output keeps growing line by line.
        output = output & segmented
    End Sub

    ''' <summary>
    ''' Segments the file at filePath and returns the result through filePath itself: on return the
    ''' argument holds the segmented text, not a path. The file is read as code page 1252, split on
    ''' carriage returns and processed line by line.
    ''' </summary>
    Sub SegmentFile(ByRef mode As String, ByRef filePath As String)
        Dim output As String
        Dim reader As StreamReader
        Dim fileText As String
        Dim line As String
        Dim index As Integer
        reader = New StreamReader(filePath, System.Text.Encoding.GetEncoding(1252))
        fileText = Nothing
        fileText = reader.ReadToEnd
        reader.Dispose()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Init runs before the configuration is read so that the options and parameters cloned
        ' below come from a loaded configuration.
        PanGu.Segment.Init()
        Dim cfg = PanGu.Setting.PanGuSettings.Config
        Dim param = cfg.Parameters
        _matchOptions = cfg.MatchOptions.Clone()
        _matchParameter = cfg.Parameters.Clone()
        ConfigureMatchOptions()
        Dim pending As String = ""
        Dim head As String = Microsoft.VisualBasic.Left(fileText, 20)
        head = head.TrimStart()

        Dim lines() As String
        ' Splitting on CR alone leaves each LF at the start of the next piece; the TrimStart below
        ' removes it along with any leading spaces.
        lines = fileText.Split(Chr(13))
        For index = 0 To lines.Length() - 1
            line = lines(index)
            line = line.TrimStart()
            ' A line whose first six characters equal the tag string is copied as is with the line
            ' suffix and skips segmentation; for example, a line that begins with the tag followed
            ' by data is never segmented.
            If Microsoft.VisualBasic.Left(line, 6) = EnvironmentProbe.DecodeString(-353925526) Then
                line = line & EnvironmentProbe.DecodeString(-354026867)
                output = output & line
                GoTo 1
            End If
            pending = line
            ' Only one decoded mode value selects PanGu through SegmentText; every other value,
            ' including an empty string, goes to SegmentLine.
            If mode <> EnvironmentProbe.DecodeString(-354170913) Then
                SegmentLine(pending, output)
            Else
                SegmentText(pending, output)
            End If
            pending = String.Empty
            ' Every non-tag line gets the suffix even when SegmentLine or SegmentText returned
            ' early on an empty line, so blank lines survive as empty entries.
            output = output & EnvironmentProbe.DecodeString(-354026867)
1:
        Next
        filePath = String.Empty
        ' Output is handed back through the ByRef path argument; output starts as Nothing, which
        ' VB concatenation treats as an empty string.
        filePath = output
        output = String.Empty
    End Sub
#Region "TPW"
    ''' <summary>
    ''' Segments the file at DatabaseFilePath in place after saving a copy beside it. The first 20
    ''' characters, with leading whitespace trimmed, decide the mode. If they start with the tag,
    ''' tagged lines pass through and the rest are segmented as in SegmentFile; otherwise every line
    ''' is segmented with no tag check. The original file is then deleted and the result written in
    ''' its place as UTF-8.
    ''' </summary>
    Sub SegmentStoredFile(ByRef mode As String)
        Dim output As String
        Dim pending, line, fileText As String
        Dim index, index2 As Int32
        Dim head, line2 As String
        Dim backupPath As String = AppUtilities.DatabaseFilePath & EnvironmentProbe.DecodeString(-353922063)
        ' File.Copy without overwrite throws when the target exists, so any earlier backup is
        ' deleted first; the backup therefore always holds the file as it was just before this
        ' run.
        AppUtilities.DeleteFileIfExists(backupPath)
        File.Copy(AppUtilities.DatabaseFilePath, backupPath)

        GC.Collect()
        Dim reader As StreamReader
        reader = New StreamReader(AppUtilities.DatabaseFilePath, System.Text.Encoding.GetEncoding(1252))
        fileText = Nothing
        fileText = reader.ReadToEnd
        reader.Dispose()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        PanGu.Segment.Init()
        Dim cfg = PanGu.Setting.PanGuSettings.Config
        Dim param = cfg.Parameters
        _matchOptions = cfg.MatchOptions.Clone()
        _matchParameter = cfg.Parameters.Clone()
        ConfigureMatchOptions()
        pending = String.Empty
        head = Microsoft.VisualBasic.Left(fileText, 20)
        head = head.TrimStart()
        Dim noTag As Boolean = False
        ' The tag test looks only at the start of the file; for example, a file whose first
        ' non-blank text is the tag takes the per-line tag path, while one that starts with
        ' ordinary text takes the untagged path below.
        If Microsoft.VisualBasic.Left(head, 6) <> EnvironmentProbe.DecodeString(-353925526) Then
            noTag = True
            GoTo AAA
        End If
        Dim lines As String()
        lines = fileText.Split(Chr(13))
        For index = 0 To lines.Length() - 1
            line = lines(index)
            line = line.TrimStart()
            If Microsoft.VisualBasic.Left(line, 6) = EnvironmentProbe.DecodeString(-353925526) Then
                ' Tagged lines are copied with the line suffix and bypass SegmentLine and
                ' SegmentText.
                output = output & line & EnvironmentProbe.DecodeString(-354026867)
                GoTo 1
            End If
            pending = line
            If mode <> EnvironmentProbe.DecodeString(-354170913) Then
                SegmentLine(pending, output)

            Else
                SegmentText(pending, output)
            End If
            pending = String.Empty
            output = output & EnvironmentProbe.DecodeString(-354026867)
1:
        Next
AAA:
        ' Untagged path: pending is empty at each step, so each trimmed line is segmented on its
        ' own, and every line gets the suffix, blank ones included.
        If noTag = True Then
            Dim lines2() As String
            lines2 = fileText.Split(Chr(13))
            For index2 = 0 To lines2.Length() - 1
                line2 = lines2(index2)
                line2 = line2.TrimStart()
                pending = pending & line2
                If mode <> EnvironmentProbe.DecodeString(-354170913) Then
                    SegmentLine(pending, output)

                Else
                    SegmentText(pending, output)
                End If
                pending = String.Empty
                output = output & EnvironmentProbe.DecodeString(-354026867)
            Next

        End If

        backupPath = AppUtilities.DatabaseFilePath
        ' The original is deleted before writing, so the StreamWriter opened in append mode starts
        ' a new file rather than adding to the old text; the copy made at the start stays on disk.
        AppUtilities.DeleteFileIfExists(backupPath)
        Try
            Using writer = New StreamWriter(AppUtilities.DatabaseFilePath, True, Encoding.UTF8)
                writer.Write(output)
                ' LastErrorCode is set to 131 only when the write reaches this point; a failure
                ' jumps to the message box and leaves it unchanged.
                AppUtilities.LastErrorCode = 131
                writer.Close()
            End Using
        Catch ex As Exception
            MessageBox.Show(EnvironmentProbe.DecodeString(-353899395) & ex.Message)
        End Try
        ' The cursor is restored whether or not the write failed, since the catch does not leave
        ' the method.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
#End Region
    ''' <summary>
    ''' Looks in the first 1000 characters of text for a piece longer than 50 characters between
    ''' separators; the separator set depends on AppUtilities.IsResizing. On a hit it sets token,
    ''' stores its first 150 characters in LastScriptError, sets found and stops at the first match.
    ''' With no hit, token and found keep whatever the caller passed in.
    ''' </summary>
    Sub FindLongToken(ByRef text As String, ByRef token As String, ByRef found As Boolean)
        Dim separators As String
        Dim parts() As String
        Dim index As Integer

        Dim head As String = Microsoft.VisualBasic.Left(text, 1000)
        Dim tokenCounts As New Dictionary(Of String(), Integer)(New AppUtilities.ArrayComparer(Of String))
        separators = String.Empty
        If AppUtilities.IsResizing = False Then
            separators = EnvironmentProbe.DecodeString(-353468786)
        Else
            separators = EnvironmentProbe.DecodeString(-353468837)
        End If

        ' RemoveEmptyEntries drops empty pieces between adjacent separators; a 60-character run
        ' with no separator in it becomes one piece and is reported.
        parts = head.Split(separators.ToCharArray, StringSplitOptions.RemoveEmptyEntries)

        Try
            For index = 0 To (parts.Length - 1)
                ' Strictly more than 50: a piece of exactly 50 characters is not reported.
                If Len(parts(index)) > 50 Then
                    token = parts(index)
                    AppUtilities.LastScriptError = Microsoft.VisualBasic.Left(token, 150)
                    found = True
                    Exit Sub
                End If
            Next index
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rewrites the source file at DatabaseFilePath with replacement pairs and, when enabled, case
    ''' rules, leaving the result at the NetworkTimeText output path. Files under 5000000 bytes are
    ''' processed whole. Larger files are split into chunks that are processed one by one and merged
    ''' by MergeTextFiles, after which the per-part and chunk files are deleted.
    ''' </summary>
    Sub RunCorpusPipeline()
        Dim content As String
        Dim partCount As Short
        My.Forms.MainWindow.ProgressTimer.Enabled = True
        AppUtilities.AdvanceProgressBar()

        Dim sourceTerms() As String
        Dim targetTerms() As String

        Dim partIndex As Short
        Dim searchText As String
        Dim replacementTable As System.Data.DataTable
        Dim replaceText, sizeClass As String

        Dim caseTable As System.Data.DataTable
        Dim rowIndex, termIndex, caseIndex, chunkRowIndex, occurrences As Integer
        Dim newRow As DataRow
        Dim mergedPath As String
        Dim loadCaseRules As Boolean
        Dim outputPath As String
        Dim chunkPath As String

        Dim termCount As Short

        Dim sourcePath As String = AppUtilities.DatabaseFilePath

        Dim fileLength As Long
        Dim sourceInfo As System.IO.FileInfo
        Dim providerPart, catalogPart, sourcePart As String

        sourceInfo = New System.IO.FileInfo(sourcePath)
        fileLength = sourceInfo.Length()
        ' Three size classes. A length of exactly 5000000 or 30000000 fails the first two tests
        ' and falls into the last class. The small class processes the whole file, while the other
        ' two go through split chunks. Only the middle class applies case rules to chunks, and the
        ' last class never loads them.
        If fileLength < 5000000 Then
            sizeClass = EnvironmentProbe.DecodeString(-353468874)
        ElseIf fileLength > 5000000 And fileLength < 30000000 Then
            sizeClass = EnvironmentProbe.DecodeString(-353468869)
        Else
            sizeClass = EnvironmentProbe.DecodeString(-353476149)
        End If

        If AppUtilities.IsConnectedToNetwork Then
            AppUtilities.CommonDataPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData) & EnvironmentProbe.DecodeString(-353476134)
        Else
            AppUtilities.CommonDataPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData) & EnvironmentProbe.DecodeString(-353587976)
        End If
        ' A known substring in the path is swapped for another before the path goes into the
        ' connection string.
        If AppUtilities.CommonDataPath.Contains(EnvironmentProbe.DecodeString(-354312027)) Then
            AppUtilities.CommonDataPath = AppUtilities.CommonDataPath.Replace(EnvironmentProbe.DecodeString(-354312027), EnvironmentProbe.DecodeString(-354312017))
        End If
        ' The pieces of the connection string differ by network state. Offline, the data path goes
        ' into the source piece with a suffix. Online, it goes into the catalog piece and the
        ' source piece is a fixed value.
        If Not AppUtilities.IsConnectedToNetwork Then
            providerPart = (EnvironmentProbe.DecodeString(-354312016))
            catalogPart = (EnvironmentProbe.DecodeString(-354312106))
            sourcePart = (EnvironmentProbe.DecodeString(-354312074) & AppUtilities.CommonDataPath)
            sourcePart = sourcePart & (EnvironmentProbe.DecodeString(-353476216))
        Else
            providerPart = (EnvironmentProbe.DecodeString(-354312016))
            catalogPart = (EnvironmentProbe.DecodeString(-354312074) & AppUtilities.CommonDataPath)
            sourcePart = (EnvironmentProbe.DecodeString(-353476281))
        End If
        Dim connectionString As String
        connectionString = providerPart & catalogPart & sourcePart
        Dim connection As System.Data.SqlClient.SqlConnection = New System.Data.SqlClient.SqlConnection(connectionString)
        If Not connection.State = ConnectionState.Open Then
            connection.Open()
        End If

        'ACCESSO TABLES
        If System.IO.File.Exists(sourcePath) Then
            Dim mainAdapter As System.Data.SqlClient.SqlDataAdapter
            searchText = String.Empty
            replaceText = String.Empty

            ' When connected, OffsetX is forced to 8 before both query selections, so the online
            ' branch always uses the case-8 queries.
            If AppUtilities.IsConnectedToNetwork Then AppUtilities.OffsetX = 8
            ' OffsetX picks the replacement query; 7 and any value outside 1 to 8 fall to the
            ' default query.
            Select Case AppUtilities.OffsetX
                Case 1
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353476249)
                Case 2
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353476297)
                Case 3
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353476473)
                Case 4
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353476521)
                Case 5
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353476569)
                Case 6
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353475593)
                Case 8
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353475769)
                Case Else
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353475824)
            End Select
            mainAdapter = New System.Data.SqlClient.SqlDataAdapter(AppUtilities.CommandText, connection)

            replacementTable = New System.Data.DataTable
            ' The query result must have at least two columns, because the pairs below are written
            ' into columns 0 and 1.
            mainAdapter.Fill(replacementTable)

            ' Slots 1 to 24 are used and slot 0 is never read, matching the 1-based loop below.
            ReDim sourceTerms(24)
            ReDim targetTerms(24)

            sourceTerms(1) = EnvironmentProbe.DecodeString(-353475857)
            targetTerms(1) = EnvironmentProbe.DecodeString(-353475855)
            sourceTerms(2) = EnvironmentProbe.DecodeString(-353475963)
            targetTerms(2) = EnvironmentProbe.DecodeString(-353475953)
            sourceTerms(3) = EnvironmentProbe.DecodeString(-353475949)
            targetTerms(3) = EnvironmentProbe.DecodeString(-353475931)
            sourceTerms(4) = EnvironmentProbe.DecodeString(-353475927)
            targetTerms(4) = EnvironmentProbe.DecodeString(-353475917)
            sourceTerms(5) = EnvironmentProbe.DecodeString(-353476025)
            targetTerms(5) = EnvironmentProbe.DecodeString(-353476023)
            sourceTerms(6) = EnvironmentProbe.DecodeString(-353476003)
            targetTerms(6) = EnvironmentProbe.DecodeString(-353475993)
            sourceTerms(7) = EnvironmentProbe.DecodeString(-353475989)
            targetTerms(7) = EnvironmentProbe.DecodeString(-353475971)
            sourceTerms(8) = EnvironmentProbe.DecodeString(-353476095)
            targetTerms(8) = EnvironmentProbe.DecodeString(-353476085)
            sourceTerms(9) = EnvironmentProbe.DecodeString(-353476065)
            targetTerms(9) = EnvironmentProbe.DecodeString(-353476063)
            sourceTerms(10) = EnvironmentProbe.DecodeString(-353476043)
            targetTerms(10) = EnvironmentProbe.DecodeString(-353476033)
            sourceTerms(11) = EnvironmentProbe.DecodeString(-353475133)
            targetTerms(11) = EnvironmentProbe.DecodeString(-353475115)
            sourceTerms(12) = EnvironmentProbe.DecodeString(-353475111)
            targetTerms(12) = EnvironmentProbe.DecodeString(-353475101)
            sourceTerms(13) = EnvironmentProbe.DecodeString(-353475081)
            targetTerms(13) = EnvironmentProbe.DecodeString(-353475079)
            sourceTerms(14) = EnvironmentProbe.DecodeString(-353475187)
            targetTerms(14) = EnvironmentProbe.DecodeString(-353475177)
            sourceTerms(15) = EnvironmentProbe.DecodeString(-353475173)
            targetTerms(15) = EnvironmentProbe.DecodeString(-353475154)
            sourceTerms(16) = EnvironmentProbe.DecodeString(-353475150)
            targetTerms(16) = EnvironmentProbe.DecodeString(-353475154)
            sourceTerms(17) = EnvironmentProbe.DecodeString(-353475259)
            targetTerms(17) = EnvironmentProbe.DecodeString(-353475249)
            sourceTerms(18) = EnvironmentProbe.DecodeString(-353475246)
            targetTerms(18) = EnvironmentProbe.DecodeString(-353475228)
            sourceTerms(19) = EnvironmentProbe.DecodeString(-353475218)
            targetTerms(19) = EnvironmentProbe.DecodeString(-353475228)
            sourceTerms(20) = EnvironmentProbe.DecodeString(-353475216)
            targetTerms(20) = EnvironmentProbe.DecodeString(-353475228)
            sourceTerms(21) = EnvironmentProbe.DecodeString(-353475206)
            targetTerms(21) = EnvironmentProbe.DecodeString(-353475313)
            sourceTerms(22) = EnvironmentProbe.DecodeString(-353922969) & Chr(147) & EnvironmentProbe.DecodeString(-353922969)
            targetTerms(22) = EnvironmentProbe.DecodeString(-353475304) & Chr(147) & EnvironmentProbe.DecodeString(-354099142)
            ' Pairs 23 and 24 are only filled for the small size class; termCount below matches
            ' this, so the empty slots are never added.
            If sizeClass = EnvironmentProbe.DecodeString(-353468874) Then
                sourceTerms(23) = EnvironmentProbe.DecodeString(-353475295)
                targetTerms(23) = EnvironmentProbe.DecodeString(-353475285)
                sourceTerms(24) = EnvironmentProbe.DecodeString(-353475266)
                targetTerms(24) = EnvironmentProbe.DecodeString(-353475380)

            End If

            If sizeClass = EnvironmentProbe.DecodeString(-353468874) Then
                termCount = 24
            Else
                termCount = 22
            End If
            ' Built-in pairs are appended after the rows from the query, so they are applied after
            ' all database pairs in the loops below.
            For termIndex = 1 To termCount
                newRow = replacementTable.NewRow       'ROW.NEW

                newRow(0) = sourceTerms(termIndex)
                newRow(1) = targetTerms(termIndex)

                replacementTable.Rows.Add(newRow) 'ROW.ADD
            Next

            loadCaseRules = False
            AppUtilities.AdvanceProgressBar()
            ' Case rules load only when TimestampBuffer(7) is not 3, OffsetX is at most 8 and the
            ' file is not in the largest class.
            If (AppUtilities.TimestampBuffer(7) <> 3) And AppUtilities.OffsetX <= 8 And sizeClass <> EnvironmentProbe.DecodeString(-353476149) Then
                loadCaseRules = True
                AppUtilities.Precision = 2
                AppUtilities.UpdateStatusDisplay(AppUtilities.Precision)

                ' For OffsetX values up to 8 without a case here, such as 0 or 7, CommandText
                ' keeps the replacement query chosen above.
                Select Case AppUtilities.OffsetX
                    Case 1
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353475375)
                    Case 2
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353475396)
                    Case 3
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353475553)
                    Case 4
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353474566)
                    Case 5
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353474715)
                    Case 6
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353474880)
                    Case 8
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353474909)

                End Select
            End If
            Dim caseAdapter As System.Data.SqlClient.SqlDataAdapter
            ' The adapter is built in every case but only fills caseTable when loadCaseRules is
            ' set, so the table stays empty otherwise.
            caseAdapter = New System.Data.SqlClient.SqlDataAdapter(AppUtilities.CommandText, connection)

            caseTable = New System.Data.DataTable
            If loadCaseRules = True Then

                caseAdapter.Fill(caseTable)
            End If

            mergedPath = AppUtilities.NetworkTimeText & EnvironmentProbe.DecodeString(-354195534)
            ' Cleared here because MergeTextFiles appends to this same path and the small-file
            ' path writes it again at the end.
            AppUtilities.DeleteFileIfExists(mergedPath)
            'DEFORMALIZE
            If sizeClass = EnvironmentProbe.DecodeString(-353468874) Then
                Dim reader As StreamReader

                ' The whole file is read as code page 1252 in this branch, while chunks in the
                ' other branch are read as UTF-8.
                reader = New StreamReader(sourcePath, System.Text.Encoding.GetEncoding(1252))
                content = Nothing
                content = reader.ReadToEnd
                reader.Dispose()


                Try
                    For rowIndex = 0 To replacementTable.Rows.Count - 1
                        ' Mid drops the first and last characters of each cell, for rows from the
                        ' query and from the arrays alike: a value of 7 characters yields its
                        ' middle 5. A cell of 2 characters gives an empty search string and
                        ' String.Replace throws; a shorter one makes Mid throw; neither is a
                        ' SqlException, so the catch below does not handle it.
                        searchText = Mid(replacementTable.Rows(rowIndex)(0).ToString, 2, Len(replacementTable.Rows(rowIndex)(0).ToString) - 2)
                        replaceText = Mid(replacementTable.Rows(rowIndex)(1).ToString, 2, Len(replacementTable.Rows(rowIndex)(1).ToString) - 2)
                        ' Pairs are applied in row order on the running text, so a later pair also
                        ' sees text produced by earlier ones.
                        content = content.Replace(searchText, replaceText)
                    Next
                    ' The extra pair is applied only when AppUtilities.IsResizing is False.
                    If Not AppUtilities.IsResizing Then
                        searchText = EnvironmentProbe.DecodeString(-353474947)
                        replaceText = EnvironmentProbe.DecodeString(-353475067)
                        content = content.Replace(searchText, replaceText)
                    End If
                    AppUtilities.AdvanceProgressBar()
                    If loadCaseRules Then
                        For caseIndex = 0 To caseTable.Rows.Count - 1
                            ' Both values are wrapped in the same delimiter. The search side is
                            ' escaped so it matches literally, ignoring case. The replacement is
                            ' not escaped, so a $ in column 1 is read as a regex substitution
                            ' token.
                            searchText = EnvironmentProbe.DecodeString(-354032587) + caseTable.Rows(caseIndex)(0).ToString + EnvironmentProbe.DecodeString(-354032587)
                            replaceText = EnvironmentProbe.DecodeString(-354032587) + caseTable.Rows(caseIndex)(1).ToString + EnvironmentProbe.DecodeString(-354032587)
                            content = System.Text.RegularExpressions.Regex.Replace(content, System.Text.RegularExpressions.Regex.Escape(searchText), replaceText, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                        Next
                    End If

                Catch oErr As SqlClient.SqlException
                    System.Windows.Forms.MessageBox.Show(oErr.Message)
                End Try
            Else
                ' SplitFile receives NetworkTimeText and 5000000 and returns the number of parts
                ' in partCount; the loop then reads chunks named from sourcePath, a suffix and the
                ' formatted part index.
                SplitFile(sourcePath, AppUtilities.NetworkTimeText, 5000000, partCount)
                Dim partFiles() As String
                ' Sized to partCount so slots 1 to partCount hold part paths, the 1-based layout
                ' MergeTextFiles reads.
                ReDim partFiles(partCount)
                For partIndex = 1 To partCount
                    chunkPath = CStr(sourcePath & EnvironmentProbe.DecodeString(-354028877) + Format$(partIndex, EnvironmentProbe.DecodeString(-353903136)))
                    Dim chunkReader As System.IO.StreamReader = New System.IO.StreamReader(chunkPath, System.Text.Encoding.UTF8)
                    content = Nothing
                    content = chunkReader.ReadToEnd
                    chunkReader.Dispose()

                    Try
                        For chunkRowIndex = 0 To replacementTable.Rows.Count - 1
                            searchText = Mid(replacementTable.Rows(chunkRowIndex)(0).ToString, 2, Len(replacementTable.Rows(chunkRowIndex)(0).ToString) - 2)
                            replaceText = Mid(replacementTable.Rows(chunkRowIndex)(1).ToString, 2, Len(replacementTable.Rows(chunkRowIndex)(1).ToString) - 2)
                            occurrences = content.Split(searchText).Length() - 1
                            content = content.Replace(searchText, replaceText)
                        Next
                        If Not AppUtilities.IsResizing Then
                            searchText = EnvironmentProbe.DecodeString(-353474947)
                            replaceText = EnvironmentProbe.DecodeString(-353475067)
                            content = content.Replace(searchText, replaceText)
                        End If
                        AppUtilities.AdvanceProgressBar()
                        ' Chunks get case rules only in the middle size class, even though
                        ' loadCaseRules alone would allow them for any class not excluded above.
                        If loadCaseRules = True And sizeClass = EnvironmentProbe.DecodeString(-353468869) Then
                            For caseIndex = 0 To caseTable.Rows.Count - 1
                                searchText = EnvironmentProbe.DecodeString(-354032587) + caseTable.Rows(caseIndex)(0).ToString + EnvironmentProbe.DecodeString(-354032587)
                                replaceText = EnvironmentProbe.DecodeString(-354032587) + caseTable.Rows(caseIndex)(1).ToString + EnvironmentProbe.DecodeString(-354032587)
                                content = System.Text.RegularExpressions.Regex.Replace(content, System.Text.RegularExpressions.Regex.Escape(searchText), replaceText, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                            Next
                        End If

                    Catch oErr As SqlClient.SqlException
                        System.Windows.Forms.MessageBox.Show(oErr.Message)
                    End Try

                    ' The same name is built three times on these lines; the write, the delete
                    ' before it and the later merge and cleanup all rely on the names matching.
                    partFiles(partIndex) = AppUtilities.NetworkTimeText & EnvironmentProbe.DecodeString(-353475057) + Format$(partIndex, EnvironmentProbe.DecodeString(-353903136))
                    Dim partPath As String
                    partPath = CStr(AppUtilities.NetworkTimeText & EnvironmentProbe.DecodeString(-353475057) + Format$(partIndex, EnvironmentProbe.DecodeString(-353903136)))
                    AppUtilities.DeleteFileIfExists(partPath)
                    System.IO.File.WriteAllText(AppUtilities.NetworkTimeText & EnvironmentProbe.DecodeString(-353475057) + Format$(partIndex, EnvironmentProbe.DecodeString(-353903136)), content)
                Next partIndex
                ' Joins the processed parts in index order into the cleared output path.
                MergeTextFiles(partFiles, partCount)
                For partIndex = 1 To partCount
                    ' Both the processed part and its source chunk are removed, leaving only the
                    ' merged output and the original source.
                    If System.IO.File.Exists(partFiles(partIndex)) Then

                        System.IO.File.Delete(partFiles(partIndex))

                    End If

                    chunkPath = CStr(sourcePath & EnvironmentProbe.DecodeString(-354028877) + Format$(partIndex, EnvironmentProbe.DecodeString(-353903136)))
                    If System.IO.File.Exists(chunkPath) Then
                        System.IO.File.Delete(chunkPath)

                    End If
                Next
            End If
        Else
            ' Without a source file the method returns here, after the connection has already been
            ' opened.
            Call MsgBox(EnvironmentProbe.DecodeString(-353475046))
            Exit Sub
        End If
        'write file
        If sizeClass = EnvironmentProbe.DecodeString(-353468874) Then
            outputPath = CStr(AppUtilities.NetworkTimeText & EnvironmentProbe.DecodeString(-354195534))
            AppUtilities.DeleteFileIfExists(outputPath)
            System.IO.File.WriteAllText(AppUtilities.NetworkTimeText & EnvironmentProbe.DecodeString(-354195534), content)
        End If


    End Sub

End Module
