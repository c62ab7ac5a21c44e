' Fits a topic model to word counts stored in database tables, then writes per-topic word lists,
' topic shares and one label per topic group back through SQL. RunSampler first checks that at
' least 50 terms exist and that the cell count stays within 5,000,000, and lets OptionsForm2,
' MainForm17 and SettingsDialog2 adjust settings through AppUtilities shared fields. It then loads
' (unit, word, count) rows and expands them to one entry per token. Next it runs collapsed Gibbs
' sampling for latent Dirichlet allocation, reseeding the random generator so that runs repeat.
' The token-to-topic assignments are bulk-copied out, and a fixed sequence of SQL commands turns
' them into the summary tables. Dialogs and helpers exchange data only through fields such as
' LastErrorCode, RetryCount, Labels, CommandText and FileSizeBytes, so the order in which those
' fields are set and read must be kept.
Imports Microsoft.VisualBasic.CompilerServices

Partial Module ReportExporter2
    ''' <summary>
    ''' Inputs come from database queries and AppUtilities shared fields, and results go out through
    ''' ExecuteNonQuery and BulkCopyValue, so the Sub has no parameters or return value. Several
    ''' locals change meaning along the way: nTok holds the unit count before it holds the token
    ''' count, and nCells and nSmall are reused for different query results.
    ''' </summary>
    Public Sub RunSampler()

        Dim found1 As Integer
        Dim nTerms, nDocs, nTopics, nUnits, nRows, k1, pos, nPairs As Integer
        Dim nTok, nWords, lastRow, r, minDocs As Integer
        Dim answer As Short
        Dim totalCount, topicNo, topicTotal, lastWord As Integer
        Dim grandTotal As Object
        Dim nTopicRows, nGroups As Integer
        Dim groupKey As Object
        Dim nFound, lastLabel, labelRow As Integer
        Dim labelValue As Object
        Dim found2, k2, i As Integer
        Dim dtCount As DataTable
        Dim nCells As Integer
        Dim fieldName As String
        ' These Single arrays store integer ids and counts; Single represents whole numbers
        ' exactly only up to 16,777,216, which bounds the ids and counts that pass through
        ' unchanged.
        Dim wordOf(), countOf(), unitStart() As Single
        Dim segmentType As Integer
        Dim dtCells As DataTable
        Dim cellCount(), cellUnit(), cellWord() As Integer
        Dim src As Integer
        Dim unitOf() As Integer
        Dim tokPos As Long
        Dim nUnitsAll, nWordsAll As Integer
        Dim nCellsL As Long
        Dim beta, alpha As Double
        Dim nIterations As Integer
        ' One row per loaded cell, zero-based; only columns 1, 2 and 3 (unit, word, count) are
        ' filled and column 0 stays zero.
        Dim cells(,) As Double
        Dim tokenSum, limit1, limit2 As Long
        ' Sized to the total token count, with one slot per occurrence rather than per distinct
        ' cell; the ids keep their original one-based values for the final output.
        Dim tokUnit(), tokWord() As Double
        Dim wordIdx(), unitIdx() As Integer
        Dim maxWord As Long
        Dim topicOf() As Long
        Dim sizeWT, sizeDT As Long
        ' wordTopic and unitTopic are flattened two-dimensional tables: slot w*nTopics+k counts
        ' tokens of zero-based word w (or unit d) assigned to topic k, and topicTotalCount(k)
        ' counts all tokens in topic k. Outside the one token being resampled, the three tables
        ' always agree with topicOf.
        Dim wordTopic(), unitTopic(), topicTotalCount() As Long
        Dim w, d As Long
        Dim topic As Integer
        Dim order() As Long
        Dim remaining, pick, swap As Long
        Dim prob() As Double
        Dim vBeta As Double
        Dim wBase, dBase As Long
        Dim probSum As Double
        Dim dtAssign As DataTable
        Dim nSmall As Integer
        Dim dtTopics, dtTopicSizes, dtShares, dtGroups, dtLabels As DataTable
        Dim groupLabels() As String
        Dim fileKind, question, suffix As String
        Dim t As Single
        Dim c As Double
        Dim iter, n, kk, j, lastTotal As Integer
        Dim counted As Long
        Dim cumul, u As Double
        Dim dtTotal, dtWords, dtFound As DataTable
        Dim newRow As DataRow


        ' The same RunConditionalUpdate text is passed again on several of the paths below that
        ' abandon the run, so it runs here before any work and again when those paths stop early.
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354070435))
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353792428)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354105629)
        ' FileSizeBytes is zeroed before each scalar query so that, if TryExecuteScalarInt leaves
        ' it unchanged, the count read back is 0 rather than a value left over from an earlier
        ' call.
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        nTerms = CInt(AppUtilities.FileSizeBytes)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354128930)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        nDocs = CInt(AppUtilities.FileSizeBytes)

        ' The run needs at least 50 terms. With 49, the warning shows the count and IsLocked is
        ' released; with 50, the run continues. No dialog is opened on this path.
        If nTerms < 50 Then
            MsgBox(AppUtilities.Messages(630) & Str(nTerms) & EnvironmentProbe.DecodeString(-353817405) & AppUtilities.Messages(672) & EnvironmentProbe.DecodeString(-353837653) & AppUtilities.Messages(542), MsgBoxStyle.Exclamation, EnvironmentProbe.DecodeString(-354033533))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354070435))
            AppUtilities.IsLocked = False
        Else
            ' Presets LastErrorCode to 4 when that table exists; either branch below may overwrite
            ' it before it is tested.
            If AppUtilities.TableExists(EnvironmentProbe.DecodeString(-354066012)) Then
                AppUtilities.LastErrorCode = 4
            End If
            ' Document and term counts are stored as text through Str, which puts a leading space
            ' before non-negative numbers, so 120 becomes " 120".
            AppUtilities.Labels(5) = Str(nDocs)
            AppUtilities.Labels(6) = Str(nTerms)
            ' Without IsLoggedIn no options dialog appears and defaults are set directly.
            ' RetryCount, which later becomes nTopics, is 10, or 20 when IsPaused, and
            ' LastErrorCode 1 lets the dispatch below proceed to sampling.
            If Not AppUtilities.IsLoggedIn Then
                AppUtilities.EndIndex = 0
                AppUtilities.RetryCount = 10
                If AppUtilities.IsPaused Then
                    AppUtilities.RetryCount = 20
                End If
                AppUtilities.LastErrorCode = 1
            Else
                ' Shown modally, so the code after it reads the LastErrorCode, IsLocked,
                ' RetryCount and Labels values that OptionsForm2 leaves once it returns.
                My.Forms.OptionsForm2.ShowDialog()
                My.Forms.OptionsForm2.Close()
            End If

            ' Dispatches on the dialog outcome. LastErrorCode 3 or a cleared IsLocked abandons the
            ' run, and 122 resets but leaves IsLocked True. Any other code, such as the default 1,
            ' goes on to the work below.
            If AppUtilities.LastErrorCode = 3 Or Not AppUtilities.IsLocked Then
                My.Forms.ProgressForm.Close()
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354070435))
                AppUtilities.IsLocked = False
            ElseIf AppUtilities.LastErrorCode = 122 Then
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354070435))
                AppUtilities.IsLocked = True
            Else
                My.Forms.ProgressForm.Close()
                ' Code 2 sets Labels(1) to a marker text before opening MainForm17, and a
                ' ConnectFailureCode of 3 from that dialog ends the Sub. From here on, every later
                ' test of Labels(1) against that marker selects the alternate query set. Every
                ' other code clears Labels(1), which selects the default set.
                If AppUtilities.LastErrorCode = 2 Then
                    AppUtilities.ConnectFailureCode = 0
                    AppUtilities.Labels(1) = EnvironmentProbe.DecodeString(-354065183)
                    My.Forms.MainForm17.ShowDialog()
                    If AppUtilities.ConnectFailureCode = 3 Then
                        AppUtilities.IsLocked = False
                        Exit Sub
                    End If
                Else
                    AppUtilities.Labels(1) = String.Empty
                End If

                ' Marker mode: Labels(2) is inserted twice and Labels(3) once into the command
                ' text, so their contents become part of the SQL exactly as given.
                If AppUtilities.Labels(1) = EnvironmentProbe.DecodeString(-354065183) Then
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354070391))
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353956431) & AppUtilities.Labels(2) & EnvironmentProbe.DecodeString(-353536538) & AppUtilities.Labels(2) & EnvironmentProbe.DecodeString(-353965080) & AppUtilities.Labels(3) & EnvironmentProbe.DecodeString(-354029258)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If

                ' Marker mode rebuilds its working data. ColumnMode 1 selects one preparation
                ' command and any other value selects the second. nDocs is then recounted through
                ' CountRows, and three more commands follow in fixed order. The default set only
                ' re-reads nDocs with the same scalar query used at the start.
                If AppUtilities.Labels(1) = EnvironmentProbe.DecodeString(-354065183) Then
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354070435))
                    If AppUtilities.ColumnMode = 1 Then
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353837759)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353837997)
                    End If
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353837203)
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    nDocs = CInt(AppUtilities.FileSizeBytes)
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353837360)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353837412)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353837490)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354128930)
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    nDocs = CInt(AppUtilities.FileSizeBytes)
                End If

                ' Terms are recounted because the preparation commands above can change what the
                ' term query returns, and the 50-term minimum is then checked again on the new
                ' figure.
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354105629)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                nTerms = CInt(AppUtilities.FileSizeBytes)

                ' Same 50-term minimum as before; in marker mode the warning names Labels(3) in
                ' capitals instead of using the generic text.
                If nTerms < 50 Then
                    If AppUtilities.Labels(1) <> EnvironmentProbe.DecodeString(-354065183) Then
                        MsgBox(AppUtilities.Messages(630) & Str(nTerms) & EnvironmentProbe.DecodeString(-353817405) & AppUtilities.Messages(672) & EnvironmentProbe.DecodeString(-353837653) & AppUtilities.Messages(542), MsgBoxStyle.Exclamation, EnvironmentProbe.DecodeString(-354033533))
                    Else
                        MsgBox(EnvironmentProbe.DecodeString(-354106222) & UCase(AppUtilities.Labels(3)) & EnvironmentProbe.DecodeString(-353978211) & AppUtilities.Messages(672) & EnvironmentProbe.DecodeString(-353978207) & Str(nTerms) & EnvironmentProbe.DecodeString(-353844758) & AppUtilities.Messages(542), MsgBoxStyle.Exclamation, EnvironmentProbe.DecodeString(-354033533))
                    End If
                    AppUtilities.IsLocked = False
                Else
                    ' The chosen count query must return at least one row, since only the first
                    ' column of the first row is read into nCells.
                    If AppUtilities.Labels(1) = EnvironmentProbe.DecodeString(-354065183) Then
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353844852)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354205022)
                    End If
                    dtCount = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    nCells = CInt(dtCount.Rows(0)(0))

                    ' Caps the work at 5,000,000 cells. A count of 5,000,001 is refused with a
                    ' message naming the file kind from FileTypeCode (codes 1 to 4; any other code
                    ' leaves it empty), while exactly 5,000,000 proceeds. A refusal runs two
                    ' cleanup commands, restores the default cursor and clears IsLocked.
                    If nCells > 5000000L Then
                        fileKind = String.Empty
                        Select Case AppUtilities.FileTypeCode
                            Case 1
                                fileKind = EnvironmentProbe.DecodeString(-354020642)
                            Case 2
                                fileKind = EnvironmentProbe.DecodeString(-354020621)
                            Case 3
                                fileKind = EnvironmentProbe.DecodeString(-354020711)
                            Case 4
                                fileKind = EnvironmentProbe.DecodeString(-354020685)
                        End Select
                        MsgBox(AppUtilities.Messages(852) & EnvironmentProbe.DecodeString(-354037057) & fileKind & EnvironmentProbe.DecodeString(-354020783) & Str(nCells) & EnvironmentProbe.DecodeString(-354020768) & Str(5000000L) & EnvironmentProbe.DecodeString(-354033111))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354070435))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354070391))
                        Cursor.Current = Cursors.Default
                        AppUtilities.IsLocked = False
                    Else
                        ' fieldName depends on ColumnMode in the same way as the marker-mode
                        ' preparation above, and is spliced into the default-set command built
                        ' just below.
                        fieldName = String.Empty
                        If AppUtilities.ColumnMode = 1 Then
                            fieldName = EnvironmentProbe.DecodeString(-353956129)
                        Else
                            fieldName = EnvironmentProbe.DecodeString(-353956114)
                        End If
                        ' Default set only: builds its working table with fieldName, between two
                        ' identical RunConditionalUpdate calls, before the shared steps that
                        ' follow.
                        If AppUtilities.Labels(1) <> EnvironmentProbe.DecodeString(-354065183) Then
                            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353845050))
                            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353845046) & fieldName & EnvironmentProbe.DecodeString(-353845221)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353844256)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353845050))
                        End If
                        AppUtilities.Labels(5) = Str(nDocs)
                        AppUtilities.Labels(6) = Str(nTerms)
                        ' The topic count comes from RetryCount, set either by the defaults above
                        ' or by OptionsForm2. Clearing RetryCount afterwards keeps this value from
                        ' carrying into the next call.
                        nTopics = AppUtilities.RetryCount
                        AppUtilities.RetryCount = 0
                        Cursor.Current = Cursors.WaitCursor
                        My.Forms.ProgressForm.Text = AppUtilities.Messages(1437)
                        My.Forms.ProgressForm.TitleLabel.Text = AppUtilities.Messages(404)
                        My.Forms.ProgressForm.MessageLabel.Text = UCase(AppUtilities.Messages(219))
                        My.Forms.ProgressForm.TitleLabel.Visible = True
                        My.Forms.ProgressForm.MessageLabel.Visible = True
                        My.Forms.ProgressForm.DetailLabel.Visible = False
                        My.Forms.ProgressForm.OptionLabel1.Visible = False
                        My.Forms.ProgressForm.OptionLabel2.Visible = False
                        My.Forms.ProgressForm.OptionLabel3.Visible = False
                        My.Forms.ProgressForm.OptionLabel4.Visible = False
                        My.Forms.ProgressForm.AnimationPicture.Visible = True
                        My.Forms.ProgressForm.Show()
                        My.Forms.ProgressForm.Refresh()
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354040427))

                        ' Only values 1 through 5 in TimestampBuffer(16) are taken as the segment
                        ' type; anything else, such as 7 or 0, gives 0. The slot is then reset to
                        ' 0 so the choice applies to this run only.
                        segmentType = 0
                        Select Case AppUtilities.TimestampBuffer(16)
                            Case 1
                                segmentType = 1
                            Case 2
                                segmentType = 2
                            Case 3
                                segmentType = 3
                            Case 4
                                segmentType = 4
                            Case 5
                                segmentType = 5
                        End Select
                        AppUtilities.TimestampBuffer(16) = 0
                        ' segmentType is appended as digits into the command text. The leading
                        ' part differs in marker mode, and the trailing part is the same in both
                        ' modes.
                        If AppUtilities.Labels(1) = EnvironmentProbe.DecodeString(-354065183) Then
                            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353844360) & CStr(segmentType) & EnvironmentProbe.DecodeString(-353843772)
                        Else
                            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353843742) & CStr(segmentType) & EnvironmentProbe.DecodeString(-353843772)
                        End If
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        ' After segmentation the term count is read again, then the unit count
                        ' through FileSizeBytes and the cell count through nCells. nUnits is taken
                        ' from FileSizeBytes only after the nCells query, which writes to its own
                        ' variable.
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354105629)
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        nTerms = CInt(AppUtilities.FileSizeBytes)
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354047959)
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353844096)
                        nCells = 0
                        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, nCells)
                        nUnits = CInt(AppUtilities.FileSizeBytes)
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353824271)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        ' Each result row gives a unit id in column 0, a word id in column 1 and a
                        ' count in a named column. The three arrays are one-based: row r lands at
                        ' index r+1, because ReDim with upper bound lastRow+1 creates slots 0 to
                        ' lastRow+1 and slot 0 stays 0. With 3 rows, indices 1 to 3 hold data and
                        ' nRows ends at 3.
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353844154)
                        dtCells = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        lastRow = dtCells.Rows.Count - 1
                        ReDim cellCount(lastRow + 1)
                        ReDim cellUnit(lastRow + 1)
                        ReDim cellWord(lastRow + 1)
                        nRows = 0
                        For r = 0 To lastRow
                            cellCount(r + 1) = CInt(dtCells.Rows(r)(EnvironmentProbe.DecodeString(-354020178)))
                            cellUnit(r + 1) = CInt(dtCells.Rows(r)(0))
                            cellWord(r + 1) = CInt(dtCells.Rows(r)(1))
                            nRows = nRows + 1
                        Next
                        FileClose(2)
                        ' wordOf and countOf get slots 0 to nRows. unitStart gets one slot per
                        ' unit plus two, so that unitStart(u+1) exists for the largest unit id
                        ' nUnits.
                        ReDim wordOf(nRows)
                        ReDim countOf(nRows)
                        ReDim unitStart(nUnits + 1)
                        FileClose(2)
                        ' Copies word and count with the same index, because src equals nPairs on
                        ' each pass, so the data stays at positions 1 to nRows. After the pass for
                        ' row r, unitStart(cellUnit(r)+1) equals r+1. For rows grouped by
                        ' ascending unit, that slot ends one past the unit's last row; the final
                        ' slot is then set to nPairs+1. With units 1,1,2 in rows 1 to 3, this
                        ' gives unitStart(1)=1, unitStart(2)=3 and unitStart(3)=5.
                        nPairs = 0
                        src = 0
                        unitStart(0) = 0
                        For r = 0 To nRows
                            wordOf(nPairs) = cellWord(src)
                            countOf(nPairs) = cellCount(src)
                            nPairs = nPairs + 1
                            src = src + 1
                            unitStart(cellUnit(r) + 1) = nPairs
                        Next
                        unitStart(nUnits + 1) = nPairs + 1

                        My.Forms.ProgressForm.Text = AppUtilities.Messages(1437)
                        My.Forms.ProgressForm.TitleLabel.Text = AppUtilities.Messages(407)
                        My.Forms.ProgressForm.MessageLabel.Text = EnvironmentProbe.DecodeString(-353843336) & Str(nCells) & EnvironmentProbe.DecodeString(-354041183)
                        My.Forms.ProgressForm.DetailLabel.Text = UCase(AppUtilities.Messages(219))
                        My.Forms.ProgressForm.TitleLabel.Visible = True
                        My.Forms.ProgressForm.MessageLabel.Visible = True
                        My.Forms.ProgressForm.DetailLabel.Visible = True
                        My.Forms.ProgressForm.OptionLabel1.Visible = False
                        My.Forms.ProgressForm.OptionLabel2.Visible = False
                        My.Forms.ProgressForm.OptionLabel3.Visible = False
                        My.Forms.ProgressForm.OptionLabel4.Visible = False
                        My.Forms.ProgressForm.AnimationPicture.Visible = True
                        My.Forms.ProgressForm.Show()
                        My.Forms.ProgressForm.Refresh()

                        ' Builds unitOf, the unit id for each one-based row position, by giving
                        ' unit i the span unitStart(i+1)-unitStart(i). The tokPos = nRows check
                        ' stops at the last row. With units 1,1,2, unit 1 gets positions 1 and 2,
                        ' and unit 2 gets position 3, where filling stops even though its span
                        ' computes as 2.
                        nTok = nUnits
                        nWords = nTerms
                        ReDim unitOf(nRows)
                        tokPos = 0
                        For i = 1 To nTok
                            For t = 1 To unitStart(i + 1) - unitStart(i)
                                tokPos = tokPos + 1
                                If tokPos = nRows Then
                                    unitOf(tokPos) = i
                                    Exit For
                                End If
                                unitOf(tokPos) = i
                            Next
                        Next

                        ' Model defaults: beta 0.01 smooths the word-per-topic counts, alpha 0.05
                        ' smooths the topic-per-unit counts, and 100 sweeps are used unless the
                        ' size rule below raises the number.
                        nTok = nUnits
                        nWords = nTerms
                        nUnitsAll = nTok
                        nWordsAll = nWords
                        nCellsL = nRows
                        beta = 0.01
                        alpha = 0.05
                        nIterations = 100
                        ' Row i of cells takes one-based position i+1, giving a zero-based table
                        ' of nRows rows with unit, word and count in columns 1 to 3.
                        ReDim cells(nCellsL, 3)
                        For i = 0 To nCellsL - 1
                            cells(i, 1) = unitOf(i + 1)
                            cells(i, 2) = wordOf(i + 1)
                            cells(i, 3) = countOf(i + 1)
                        Next
                        ' tokenSum adds up the counts, so from here nTok is the number of tokens
                        ' rather than units. Smaller jobs get more sweeps: nTok*nTopics under
                        ' 10,000,000 gives 300, under 20,000,000 gives 200, and otherwise 100
                        ' remains. With 20 topics, 400,000 tokens (8,000,000) gives 300, 800,000
                        ' tokens (16,000,000) gives 200, and 2,000,000 tokens gives 100.
                        tokenSum = 0
                        For i = 0 To nCellsL - 1
                            tokenSum = CLng(tokenSum + cells(i, 3))
                        Next
                        nTok = CInt(tokenSum)
                        limit1 = 10000000
                        limit2 = 20000000
                        If nTok * nTopics < limit2 Then
                            nIterations = 200
                        End If
                        If nTok * nTopics < limit1 Then
                            nIterations = 300
                        End If

                        ' LineCount 9999 opens SettingsDialog2 with units, words, tokens, topics,
                        ' beta, alpha and sweeps copied into shared fields. Afterwards beta,
                        ' alpha, sweeps and topics are read back from those fields. nTopics goes
                        ' out in both PixelCount and IterationCount but is read back only from
                        ' IterationCount, and sweeps travel as a Short, so they must fit in
                        ' 32,767. Because LineCount is overwritten here, a later call skips the
                        ' dialog unless 9999 is set again.
                        If AppUtilities.LineCount = 9999 Then
                            My.Forms.ProgressForm.Hide()
                            My.Forms.ProgressForm.Refresh()
                            AppUtilities.LineCount = nUnitsAll
                            AppUtilities.CharCount = nWordsAll
                            AppUtilities.WordCount = nTok
                            AppUtilities.PixelCount = nTopics
                            AppUtilities.StartValue = beta
                            AppUtilities.EndValue = alpha
                            AppUtilities.StepSize = CShort(nIterations)
                            AppUtilities.IterationCount = nTopics
                            AppUtilities.LastErrorCode = 0
                            My.Forms.SettingsDialog2.ShowDialog()
                            My.Forms.SettingsDialog2.Close()
                            ' LastErrorCode 3 from the dialog triggers a yes/no question picked by
                            ' FileTypeCode, with No as the default button. Yes abandons the run
                            ' after four cleanup commands. No falls through, and the dialog's
                            ' values are used as on any other return.
                            If AppUtilities.LastErrorCode = 3 Then
                                question = String.Empty
                                Select Case AppUtilities.FileTypeCode
                                    Case 1
                                        question = EnvironmentProbe.DecodeString(-354070192)
                                    Case 2
                                        question = EnvironmentProbe.DecodeString(-354070268)
                                    Case 3
                                        question = EnvironmentProbe.DecodeString(-354070229)
                                    Case 4
                                        question = EnvironmentProbe.DecodeString(-354070311)
                                End Select
                                answer = MsgBox(question, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2)
                                If answer = MsgBoxResult.Yes Then
                                    My.Forms.ProgressForm.Close()
                                    Cursor.Current = Cursors.Default
                                    AppUtilities.LastErrorCode = 0
                                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354152638))
                                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354069612))
                                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354040427))
                                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354070435))
                                    AppUtilities.IsLocked = False
                                    My.Forms.ProgressForm.Close()
                                    Cursor.Current = Cursors.Default
                                    Exit Sub
                                End If
                            End If
                            AppUtilities.LastErrorCode = 0
                            beta = AppUtilities.StartValue
                            alpha = AppUtilities.EndValue
                            nIterations = AppUtilities.StepSize
                            nTopics = AppUtilities.IterationCount
                            My.Forms.ProgressForm.Show()
                            My.Forms.ProgressForm.Refresh()
                        End If

                        ' Expands each cell into count separate tokens, in cell order. A cell with
                        ' unit 2, word 7 and count 3 adds three (2, 7) entries, and a count of 0
                        ' adds none. pos ends at nTok, so the extra slot from ReDim stays 0.
                        ReDim tokUnit(nTok)
                        ReDim tokWord(nTok)
                        pos = 0
                        For i = 0 To nCellsL - 1
                            For c = 1 To cells(i, 3)
                                tokUnit(pos) = 0
                                tokWord(pos) = 0
                                tokUnit(pos) = cells(i, 1)
                                tokWord(pos) = cells(i, 2)
                                pos = pos + 1
                            Next
                        Next

                        ' Ids become zero-based indexes by subtracting 1, so word 7 maps to 6. The
                        ' flattened tables assume ids start at 1, since an id of 0 would give
                        ' index -1.
                        ReDim wordIdx(nTok)
                        ReDim unitIdx(nTok)
                        For i = 0 To nTok - 1
                            wordIdx(i) = CInt(Int(tokWord(i) - 1))
                            unitIdx(i) = CInt(Int(tokUnit(i) - 1))
                        Next
                        ' maxWord ends as one more than the highest word index among the tokens,
                        ' so indexes up to 499 give 500. It serves as the vocabulary size V in the
                        ' V*beta term of the denominator.
                        maxWord = 0
                        For i = 0 To nTok - 1
                            If wordIdx(i) > maxWord Then
                                maxWord = wordIdx(i)
                            End If
                        Next
                        maxWord = maxWord + 1

                        ' Both tables get (count+1)*nTopics as their upper bound, so slot
                        ' w*nTopics+k exists for any index up to nWordsAll or nUnitsAll. With 500
                        ' words and 10 topics, sizeWT is 5,010.
                        ReDim topicOf(nTok)
                        sizeWT = nWordsAll * nTopics + nTopics
                        sizeDT = nUnitsAll * nTopics + nTopics
                        ReDim wordTopic(sizeWT)
                        ReDim unitTopic(sizeDT)
                        ReDim topicTotalCount(nTopics)
                        For i = 0 To nTopics - 1
                            topicTotalCount(i) = 0
                        Next

                        ' Rnd(-1) followed by Randomize(0) reseeds the Visual Basic generator to
                        ' the same point, so the same input always gets the same starting topics.
                        ' The pair is repeated before the shuffle and before sampling, so each
                        ' phase starts from that same sequence.
                        Rnd(-1)
                        Randomize(0)
                        w = 0
                        d = 0
                        topic = 0
                        ' Each token gets a random starting topic Int(nTopics*Rnd()), which lies
                        ' in 0 to nTopics-1 because Rnd returns values in [0, 1). The three count
                        ' tables are incremented to match.
                        For i = 0 To nTok - 1
                            w = wordIdx(i)
                            d = unitIdx(i)
                            topic = CInt(Int(nTopics * Rnd()))
                            topicOf(i) = topic
                            wordTopic(w * nTopics + topic) = wordTopic(w * nTopics + topic) + 1
                            unitTopic(d * nTopics + topic) = unitTopic(d * nTopics + topic) + 1
                            topicTotalCount(topic) = topicTotalCount(topic) + 1
                        Next

                        ' Fisher-Yates shuffle: step i swaps a random position from i to nTok-1
                        ' into place i, giving a permutation of all token indexes. The sampler
                        ' visits tokens in this same order in every sweep.
                        ReDim order(nTok)
                        For i = 0 To nTok - 1
                            order(i) = i
                        Next
                        Rnd(-1)
                        Randomize(0)
                        remaining = 0
                        pick = 0
                        swap = 0
                        For i = 0 To nTok - 1
                            remaining = nTok - i
                            pick = CLng(i + Int(remaining * Rnd()))
                            swap = order(pick)
                            order(pick) = order(i)
                            order(i) = swap
                        Next

                        ' prob holds one unnormalised weight per topic and is overwritten for each
                        ' token; vBeta is V*beta, taken from maxWord.
                        ReDim prob(nTopics)
                        vBeta = maxWord * beta
                        Rnd(-1)
                        Randomize(0)
                        wBase = 0
                        dBase = 0
                        probSum = 0
                        ' Collapsed Gibbs sampling. Each token's current topic is first removed
                        ' from topicTotalCount, wordTopic and unitTopic, so the weights reflect
                        ' only the other tokens. The weight (n_wk+beta)/(n_k+vBeta)*(n_dk+alpha)
                        ' is then computed for every topic k, a topic is drawn in proportion to
                        ' those weights, and the token is added back under it. Without the
                        ' removal, the token would count toward its own old topic.
                        For iter = 0 To nIterations - 1
                            For n = 0 To nTok - 1
                                i = CInt(order(n))
                                w = wordIdx(i)
                                d = unitIdx(i)
                                topic = CInt(topicOf(i))
                                topicTotalCount(topic) = topicTotalCount(topic) - 1
                                wBase = w * nTopics
                                dBase = d * nTopics
                                wordTopic(wBase + topic) = wordTopic(wBase + topic) - 1
                                unitTopic(dBase + topic) = unitTopic(dBase + topic) - 1
                                probSum = 0
                                counted = 0
                                cumul = 0
                                ' counted only marks the first pass, so that cumul starts at the
                                ' weight of topic 0, the first bucket for the draw below.
                                For kk = 0 To nTopics - 1
                                    counted = counted + 1
                                    prob(kk) = (wordTopic(wBase + kk) + beta) / (topicTotalCount(kk) + vBeta) * (unitTopic(dBase + kk) + alpha)
                                    probSum = probSum + prob(kk)
                                    If counted = 1 Then
                                        cumul = prob(kk)
                                    End If
                                Next
                                ' Draws by walking the running sum: u is uniform over [0,
                                ' probSum), and the loop advances until the cumulative weight
                                ' reaches u. With weights 0.2, 0.5 and 0.3 and Rnd 0.6, u is 0.6;
                                ' topic 0 ends at 0.2 and topic 1 at 0.7, so topic 1 is chosen.
                                u = probSum * Rnd()
                                topic = 0
                                Do While u > cumul
                                    topic = topic + 1
                                    cumul = cumul + prob(topic)
                                Loop
                                ' The chosen topic is added back to all three tables, which
                                ' restores their totals to the full token count before the next
                                ' token.
                                topicOf(i) = topic
                                wordTopic(wBase + topic) = wordTopic(wBase + topic) + 1
                                unitTopic(dBase + topic) = unitTopic(dBase + topic) + 1
                                topicTotalCount(topic) = topicTotalCount(topic) + 1
                            Next
                        Next

                        ' Runs two commands, then writes one row per token with its original unit
                        ' and word ids and a one-based topic (topicOf+1). All three columns take
                        ' the type that Type.GetType returns for DecodeString text. Any exception
                        ' while filling or bulk-copying is shown in a message box, and the method
                        ' carries on to the summary steps.
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354069612))
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354019400)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        dtAssign = New DataTable()
                        dtAssign.Columns.Add(EnvironmentProbe.DecodeString(-354019579), Type.GetType(EnvironmentProbe.DecodeString(-354075031)))
                        dtAssign.Columns.Add(EnvironmentProbe.DecodeString(-354019575), Type.GetType(EnvironmentProbe.DecodeString(-354075031)))
                        dtAssign.Columns.Add(EnvironmentProbe.DecodeString(-354019554), Type.GetType(EnvironmentProbe.DecodeString(-354075031)))
                        Try
                            For j = 0 To nTok - 1
                                newRow = dtAssign.NewRow()
                                newRow(EnvironmentProbe.DecodeString(-354019579)) = tokUnit(j)
                                newRow(EnvironmentProbe.DecodeString(-354019575)) = tokWord(j)
                                newRow(EnvironmentProbe.DecodeString(-354019554)) = topicOf(j) + 1
                                dtAssign.Rows.Add(newRow)
                            Next
                            AppUtilities.BulkCopyValue(dtAssign, EnvironmentProbe.DecodeString(-354069612))
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try

                        ' ReDim without Preserve replaces each large working array with a two-slot
                        ' one, dropping the sampler's buffers before the SQL stage; tokUnit,
                        ' tokWord, topicOf and prob keep their contents.
                        ReDim unitIdx(1)
                        ReDim unitTopic(1)
                        ReDim cells(1, 1)
                        ReDim wordOf(1)
                        ReDim unitStart(1)
                        ReDim countOf(1)
                        ReDim wordIdx(1)
                        ReDim unitOf(1)
                        ReDim cellWord(1)
                        ReDim cellUnit(1)
                        ReDim cellCount(1)
                        ReDim order(1)
                        ReDim wordTopic(1)
                        ReDim topicTotalCount(1)

                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354019550)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353843431)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        FileClose()
                        ' A ReadFirstLong result under 10,000 triggers a check that counts rows
                        ' below minDocs, which is set to 3 and spliced into the SQL. When IsPaused
                        ' is off, IsLoggedIn is on and at least one such row exists, the user is
                        ' asked whether to continue, with nSmall and nTopics shown in the text.
                        ' Any answer except Yes abandons the run after four cleanup commands.
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353843527)
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        nSmall = 0
                        If AppUtilities.FileSizeBytes < 10000 Then
                            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354152638))
                            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354025102)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            nSmall = 0
                            minDocs = 3
                            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354025254) & CStr(minDocs) & EnvironmentProbe.DecodeString(-354025352)
                            AppUtilities.FileSizeBytes = 0
                            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                            nSmall = CInt(AppUtilities.FileSizeBytes)
                            If Not AppUtilities.IsPaused Then
                                If AppUtilities.IsLoggedIn Then
                                    If nSmall >= 1 Then
                                        answer = MsgBox(EnvironmentProbe.DecodeString(-354106222) & Str(nSmall) & EnvironmentProbe.DecodeString(-354025432) & Str(nTopics) & EnvironmentProbe.DecodeString(-354083468) & AppUtilities.Messages(1427) & EnvironmentProbe.DecodeString(-354037057) & AppUtilities.Messages(276) & AppUtilities.Messages(1429) & EnvironmentProbe.DecodeString(-354025423) & LCase(AppUtilities.Messages(800)) & EnvironmentProbe.DecodeString(-354037057) & AppUtilities.Messages(1190), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                                        If answer <> MsgBoxResult.Yes Then
                                            My.Forms.ProgressForm.Close()
                                            Cursor.Current = Cursors.Default
                                            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354152638))
                                            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354069612))
                                            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354040427))
                                            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354070435))
                                            AppUtilities.IsLocked = False
                                            Exit Sub
                                        End If
                                    End If
                                End If
                                AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354152638))
                            End If
                        End If

                        ' A fixed sequence of commands and RunConditionalUpdate calls that runs
                        ' before the per-topic summaries are assembled.
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354019724)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354069612))
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354018897)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354018962))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354069679))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354069651))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354069756))
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354018950)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                        ' dtTopics has nine untyped columns and receives one row per listed word
                        ' of each topic.
                        dtTopics = New DataTable()
                        dtTopics.Columns.Add(EnvironmentProbe.DecodeString(-354058697))
                        dtTopics.Columns.Add(EnvironmentProbe.DecodeString(-354019144))
                        dtTopics.Columns.Add(EnvironmentProbe.DecodeString(-354028207))
                        dtTopics.Columns.Add(EnvironmentProbe.DecodeString(-354028210))
                        dtTopics.Columns.Add(EnvironmentProbe.DecodeString(-354019252))
                        dtTopics.Columns.Add(EnvironmentProbe.DecodeString(-354019248))
                        dtTopics.Columns.Add(EnvironmentProbe.DecodeString(-354085642))
                        dtTopics.Columns.Add(EnvironmentProbe.DecodeString(-353966358))
                        dtTopics.Columns.Add(EnvironmentProbe.DecodeString(-354019227))
                        ' totalCount is the denominator for each topic's share in the loop below.
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354136947)
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        totalCount = CInt(AppUtilities.FileSizeBytes)
                        ' For each topic number, a command carrying that number is run. topicTotal
                        ' then comes from the first column of the last row of one query, and the
                        ' word rows come from another. Words with blank text are skipped. topicNo
                        ' equals i, since the string round trip does not change it.
                        For i = 1 To nTopics
                            topicNo = CInt(Val(CStr(i)))
                            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354069679))
                            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353843599) & CStr(topicNo) & EnvironmentProbe.DecodeString(-354018477)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354018560)
                            dtTotal = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            lastTotal = dtTotal.Rows.Count - 1
                            topicTotal = CInt(dtTotal.Rows(lastTotal)(0))
                            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354018603)
                            dtWords = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            lastWord = dtWords.Rows.Count - 1
                            For j = 0 To lastWord
                                If Trim(CStr(dtWords.Rows(j)(0))) <> String.Empty Then
                                    newRow = dtTopics.NewRow()
                                    ' Topics 1 to 9 get an extra DecodeString prefix in front of
                                    ' the number; topics 10 and up get the number alone.
                                    If i < 10 Then
                                        suffix = EnvironmentProbe.DecodeString(-354053509) & Format(Trim(Str(i)))
                                    Else
                                        suffix = Format(Trim(Str(i)))
                                    End If
                                    newRow(EnvironmentProbe.DecodeString(-354058697)) = EnvironmentProbe.DecodeString(-354121708) & suffix
                                    ' In VB, / gives a Double, so the topic's share is fractional:
                                    ' topicTotal 2,000 out of totalCount 50,000 gives 0.04. A word
                                    ' with count 120 in that topic gets 120/2,000 = 0.06 in the
                                    ' fifth column, and the raw 120 in the seventh.
                                    newRow(EnvironmentProbe.DecodeString(-354019144)) = topicTotal / totalCount
                                    newRow(EnvironmentProbe.DecodeString(-354028207)) = EnvironmentProbe.DecodeString(-354114589)
                                    newRow(EnvironmentProbe.DecodeString(-354028210)) = Trim(CStr(dtWords.Rows(j)(0)))
                                    newRow(EnvironmentProbe.DecodeString(-354019252)) = dtWords.Rows(j)(1) / topicTotal
                                    newRow(EnvironmentProbe.DecodeString(-354019248)) = Trim(CStr(dtWords.Rows(j)(2)))
                                    newRow(EnvironmentProbe.DecodeString(-354085642)) = dtWords.Rows(j)(1)
                                    ' The last two columns hold the constants 100 and 0.125124 on
                                    ' every row.
                                    newRow(EnvironmentProbe.DecodeString(-353966358)) = 100
                                    newRow(EnvironmentProbe.DecodeString(-354019227)) = 0.125124
                                    dtTopics.Rows.Add(newRow)
                                End If
                            Next
                        Next
                        AppUtilities.BulkCopyValue(dtTopics, EnvironmentProbe.DecodeString(-354069756))

                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353842843))
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353842832)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353842989)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-353842843))
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354017886)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354018099)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354018124)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354061042))
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354018288)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354156075)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        ' grandTotal is an Object filled by ReadFirstLong and is the common
                        ' denominator for every share row below.
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354156038)
                        grandTotal = 0
                        AppUtilities.ReadFirstLong(AppUtilities.CommandText, grandTotal)
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354017466)
                        ' dtTopicSizes rows supply three values in columns 0 to 2, and the number
                        ' of rows sets how many share rows are built.
                        dtTopicSizes = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        nTopicRows = dtTopicSizes.Rows.Count
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354017409))
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354017523)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354017487)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                        ' Each share row copies the three columns and adds column 2 divided by
                        ' grandTotal through late-bound division, so a size of 300 out of 12,000
                        ' gives 0.025.
                        dtShares = New DataTable()
                        dtShares.Columns.Add(EnvironmentProbe.DecodeString(-354058697))
                        dtShares.Columns.Add(EnvironmentProbe.DecodeString(-354150267))
                        dtShares.Columns.Add(EnvironmentProbe.DecodeString(-354084187))
                        dtShares.Columns.Add(EnvironmentProbe.DecodeString(-354017589))
                        For i = 0 To nTopicRows - 1
                            newRow = dtShares.NewRow()
                            newRow(EnvironmentProbe.DecodeString(-354058697)) = dtTopicSizes.Rows(i)(0)
                            newRow(EnvironmentProbe.DecodeString(-354150267)) = dtTopicSizes.Rows(i)(1)
                            newRow(EnvironmentProbe.DecodeString(-354084187)) = dtTopicSizes.Rows(i)(2)
                            newRow(EnvironmentProbe.DecodeString(-354017589)) = dtTopicSizes.Rows(i)(2) / grandTotal
                            dtShares.Rows.Add(newRow)
                        Next
                        AppUtilities.BulkCopyValue(dtShares, EnvironmentProbe.DecodeString(-354017409))

                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354061042))
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354017569)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354017409))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354017653))
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354017637)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        ' dtGroups gives one row per group key, and groupLabels is sized so that
                        ' indexes 1 to nGroups can be used.
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354017694)
                        dtGroups = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        nGroups = dtGroups.Rows.Count
                        ReDim groupLabels(nGroups)
                        dtLabels = New DataTable()
                        dtLabels.Columns.Add(EnvironmentProbe.DecodeString(-354019554))
                        dtLabels.Columns.Add(EnvironmentProbe.DecodeString(-353955007))
                        nSmall = 0
                        ' nSmall chooses between two trailing forms of the candidate query: under
                        ' 25 it uses the first form, otherwise the second.
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354025012)
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        nSmall = CInt(AppUtilities.FileSizeBytes)
                        For i = 1 To nGroups
                            groupKey = dtGroups.Rows(i - 1)(0)
                            ' The group key is turned into text by a late-bound call to a
                            ' Microsoft.VisualBasic Strings function whose name comes from
                            ' DecodeString, then spliced into the query. If the chosen form finds
                            ' no rows, the query falls back to the first trailing form.
                            If nSmall < 25 Then
                                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354024505) & NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.DecodeString(-354037125), New Object() {groupKey}, Nothing, Nothing, Nothing) & EnvironmentProbe.DecodeString(-354024678)
                            Else
                                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354024505) & NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.DecodeString(-354037125), New Object() {groupKey}, Nothing, Nothing, Nothing) & EnvironmentProbe.DecodeString(-354024733)
                            End If
                            AppUtilities.FileSizeBytes = 0
                            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                            nFound = CInt(AppUtilities.FileSizeBytes)
                            If nFound < 1 Then
                                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354024505) & NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.DecodeString(-354037125), New Object() {groupKey}, Nothing, Nothing, Nothing) & EnvironmentProbe.DecodeString(-354024678)
                            End If
                            ' The label query must return at least one row, because row 0 is read
                            ' unconditionally.
                            dtFound = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            lastLabel = dtFound.Rows.Count - 1
                            labelRow = 0
                            ' Picks a label not already held by an earlier group. The first
                            ' candidate is used if it is new; otherwise the second candidate is
                            ' used if there is one and it is new. Failing both, the label is the
                            ' candidate's text followed by a DecodeString separator and the group
                            ' number. For example, if group 4's first candidate labels group 2 and
                            ' its second labels group 3, group 4 gets that second candidate plus
                            ' the separator and 4. With only one candidate, labelRow stays 0, the
                            ' same value is rechecked, and the suffixed form is used.
                            labelValue = dtFound.Rows(labelRow)(0)
                            If i = 0 Then
                                groupLabels(i + 1) = CStr(labelValue)
                            Else
                                For k1 = 1 To i
                                    found1 = 0
                                    If labelValue = groupLabels(k1) Then
                                        found1 = 1
                                        Exit For
                                    End If
                                Next
                                If found1 = 0 Then
                                    groupLabels(i) = CStr(labelValue)
                                Else
                                    found2 = 0
                                    If labelRow < lastLabel Then
                                        labelRow = labelRow + 1
                                    End If
                                    labelValue = dtFound.Rows(labelRow)(0)
                                    For k2 = 1 To i
                                        If labelValue = groupLabels(k2) Then
                                            found2 = 1
                                            Exit For
                                        End If
                                    Next
                                    If found2 = 0 Then
                                        groupLabels(i) = CStr(labelValue)
                                    Else
                                        groupLabels(i) = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.DecodeString(-354037125), New Object() {labelValue}, Nothing, Nothing, Nothing) & Trim(EnvironmentProbe.DecodeString(-354024870)) & Trim(Trim(Str(i)))
                                    End If
                                End If
                            End If
                            ' Each group adds one row with its key as text and its label in upper
                            ' case, and all rows are bulk-copied once the loop ends.
                            newRow = dtLabels.NewRow()
                            newRow(EnvironmentProbe.DecodeString(-354019554)) = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.DecodeString(-354037125), New Object() {groupKey}, Nothing, Nothing, Nothing)
                            newRow(EnvironmentProbe.DecodeString(-353955007)) = UCase(groupLabels(i))
                            dtLabels.Rows.Add(newRow)
                        Next
                        AppUtilities.BulkCopyValue(dtLabels, EnvironmentProbe.DecodeString(-354017653))

                        ' Three final commands and a RunConditionalUpdate call complete the
                        ' summary tables, after which the progress form is closed.
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354024861)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354023947)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354024177)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354017653))
                        My.Forms.ProgressForm.Close()
                        Cursor.Current = Cursors.WaitCursor
                    End If
                End If
            End If
        End If

    End Sub
End Module
