' Builds co-occurrence data for the chart form in two modes chosen by AppUtilities.IsDirty, and
' runs a matching series of teardown commands for each mode. PrepareCooccurrenceClusters runs
' looked-up commands through AppUtilities and collects qualifying rows for each index from 1 to
' AppUtilities.FileIndex into in-memory DataTables. It bulk-copies those tables out, calls
' Statistics.BuildClusterTables, compares two lengths read back by scalar queries and asks the
' user whether to go on; the answer decides the finishing steps. DropCooccurrenceTables issues its
' own series of commands for each mode. Both methods share AppUtilities state: CommandText is
' overwritten before every call, and each stage rereads IsDirty to pick its commands, so the
' stages follow one mode only while that flag stays unchanged.
Imports System.Math
Imports Microsoft.VisualBasic.CompilerServices

Partial Friend NotInheritable Class ChartForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole preparation in one pass: setup commands, selection of rows per index into
    ''' SelectedWordTable, an optional segment table, a corpus table with a running counter, cluster
    ''' building, then a length comparison shown to the user whose Yes or No decides the final
    ''' steps. The flag non records whether a named table already exists; it picks between the
    ''' per-index word path and the category path, and it also decides whether a segment table is
    ''' written.
    ''' </summary>
    Private Sub PrepareCooccurrenceClusters()

        '-----------------AUXILIARY FUNCTIONS FOR COCURRENCES-------------
        Dim sString As String
        Dim non, nCol As Integer
        Dim SelectedWordTable As DataTable
        'gets the list of selected words
        'Comment : the procedure allows to select words OR categories, but not both
        If Not AppUtilities.IsDirty Then
            sString = EnvironmentProbe.GetString(-354376091)
            AppUtilities.RunConditionalUpdate(sString)
            sString = EnvironmentProbe.GetString(-354376071)
            AppUtilities.RunConditionalUpdate(sString)
            sString = EnvironmentProbe.GetString(-354376164)
            AppUtilities.RunConditionalUpdate(sString)
            sString = EnvironmentProbe.GetString(-354376137)
            AppUtilities.RunConditionalUpdate(sString)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354375212)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354375259)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354375317)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354375367)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            sString = EnvironmentProbe.GetString(-354037537)
            AppUtilities.RunConditionalUpdate(sString)
            sString = EnvironmentProbe.GetString(-354067577)
            AppUtilities.RunConditionalUpdate(sString)
            'gets the cocurrence table

            AppUtilities.CommandText = EnvironmentProbe.GetString(-354375531)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' non stays 0 unless the table named by _filePaths(1) exists; a value of 1 sends the
            ' method down the category path below and skips writing the segment table.
            non = 0
            If AppUtilities.TableExists(_filePaths(1)) Then non = 1
        Else
            sString = EnvironmentProbe.GetString(-354376091)
            AppUtilities.RunConditionalUpdate(sString)
            sString = EnvironmentProbe.GetString(-354375583)
            AppUtilities.RunConditionalUpdate(sString)
            sString = EnvironmentProbe.GetString(-354375674)
            AppUtilities.RunConditionalUpdate(sString)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354375212)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354375643)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354374671)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            sString = EnvironmentProbe.GetString(-354345688)
            AppUtilities.RunConditionalUpdate(sString)
            sString = EnvironmentProbe.GetString(-354067577)
            AppUtilities.RunConditionalUpdate(sString)
            'gets the cocurrence table

            AppUtilities.CommandText = EnvironmentProbe.GetString(-354375531)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' In the dirty mode the existence test uses the same looked-up name that the segment
            ' table is later bulk-copied into, so once a run has written that table, a later run
            ' takes the category path unless TableExists reports otherwise by then.
            ' DropCooccurrenceTables hands this same name to RunConditionalUpdate.
            non = 0
            sString = EnvironmentProbe.GetString(-354347481)
            If AppUtilities.TableExists(sString) Then non = 1
        End If
        '------------------------
        SelectedWordTable = New DataTable()
        SelectedWordTable.Columns.Add(EnvironmentProbe.GetString(-354150267))
        SelectedWordTable.Columns.Add(EnvironmentProbe.GetString(-354114589))
        SelectedWordTable.Columns.Add(EnvironmentProbe.GetString(-354084187))
        '-----------------------------------------
        'keeps only selected words/categories
        '-----------------------------------------

        Dim sTemp, sBuffer, sLabel As String
        Dim dTb As DataTable
        Dim nrow1 As DataRow
        Dim QW As Object
        Dim dTEMP As DataTable
        Dim bn As Short
        Dim ns As String
        If non <> 1 Then
            ' Each index from 1 to FileIndex gets its own query with the index text spliced in
            ' five times. If FileIndex is 0 or less, nothing is read and SelectedWordTable stays
            ' empty. The loop stops at the first index whose query returns no rows, so later
            ' indexes are never read even if they would return rows.
            For i = 1 To AppUtilities.FileIndex
                ' Str puts a leading space before a non-negative number, so Trim is needed: Str(7)
                ' is " 7" and sTemp becomes "7".
                sTemp = Trim(Str(i))
                'Comment : separate cases when multi or single word selection 
                If Not AppUtilities.IsDirty Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354374837) + Trim(sTemp) + EnvironmentProbe.GetString(-354374790) + Trim(sTemp) + EnvironmentProbe.GetString(-354374874) + Trim(sTemp) + EnvironmentProbe.GetString(-354374790) + Trim(sTemp) + EnvironmentProbe.GetString(-354374996) + Trim(sTemp) + EnvironmentProbe.GetString(-354375086)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354374837) & Trim(sTemp) & EnvironmentProbe.GetString(-354375046) & _
                              Trim(sTemp) & EnvironmentProbe.GetString(-354375136) & Trim(sTemp) & EnvironmentProbe.GetString(-354375046) & _
                              Trim(sTemp) & EnvironmentProbe.GetString(-354374231) & Trim(sTemp) & EnvironmentProbe.GetString(-354375086)
                End If
                dTb = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' Indexes below 10 get a fixed looked-up prefix before the number, while indexes
                ' from 10 up use the number alone: 7 becomes prefix plus "7" and 12 stays "12".
                ' The result is then appended to another looked-up string to form the first
                ' column.
                If i < 10 Then sBuffer = EnvironmentProbe.GetString(-354053509) + Format(Trim(Str(i)), String.Empty) Else sBuffer = Format(Trim(Str(i)), String.Empty)
                ' we want to choose the elements that are significative, that is last 4 suggests goodness of the selection
                If dTb.Rows.Count > 0 Then
                    For j = 0 To dTb.Rows.Count - 1
                        ' A row is kept only when its second column, read with Val, is at least
                        ' 3.84 and its third column is greater than 0. Val reads the leading
                        ' numeric part of the text and returns 0 when the text starts with no
                        ' number, so such rows fall below the threshold. VB's And evaluates both
                        ' sides, so the third column is compared even when the first test already
                        ' failed.
                        If Val(dTb.Rows(j)(1)) >= 3.84 And dTb.Rows(j)(2) > 0 Then

                            nrow1 = SelectedWordTable.NewRow()
                            nrow1(EnvironmentProbe.GetString(-354150267)) = EnvironmentProbe.GetString(-354121708) & sBuffer
                            ' Calls a member of Microsoft.VisualBasic.Strings, named by a
                            ' looked-up string, on the first column's value through late binding.
                            ' The member is resolved at run time, so a bad name fails only when a
                            ' row actually qualifies.
                            nrow1(EnvironmentProbe.GetString(-354114589)) = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetString(-354037125), New Object() {dTb.Rows(j)(0)}, Nothing, Nothing, Nothing)
                            ' The score is the second column rounded and capped at 999. Math.Round
                            ' sends halves to the even neighbour, so 4.5 gives 4 and 5.5 gives 6,
                            ' while 4.6 gives 5 and 1234.4 gives 999. Since kept values start at
                            ' 3.84, scores run from 4 to 999.
                            If Int(Round(Val(dTb.Rows(j)(1)))) > 999 Then nCol = 999 Else nCol = Int(Round(Val(dTb.Rows(j)(1))))
                            nrow1(EnvironmentProbe.GetString(-354084187)) = nCol
                            SelectedWordTable.Rows.Add(nrow1)
                        End If
                    Next j
                Else
                    Exit For
                End If
            Next i
        Else
            '------------categories co-occurrencces
            If Not AppUtilities.IsDirty Then
                ' The category list comes from one of two looked-up queries. The text is passed to
                ' QuerySecondColumn first, and dTEMP is then filled from AppUtilities.CommandText
                ' as it stands when that call returns.
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354374311)
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354374409)
            End If
            AppUtilities.QuerySecondColumn(AppUtilities.CommandText, String.Empty)
            dTEMP = AppUtilities.FillDataTable(AppUtilities.CommandText)

            ' Uses the same per-index query and the same stop-at-first-empty rule as the word
            ' path, but the first column of each kept row comes from dTEMP row i - 1. dTEMP must
            ' therefore have a row for every index that yields a qualifying row, in index order,
            ' or that read throws.
            For i = 1 To AppUtilities.FileIndex
                sTemp = Trim(Str(i))

                If Not AppUtilities.IsDirty Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354374837) + Trim(sTemp) + EnvironmentProbe.GetString(-354374790) + Trim(sTemp) + EnvironmentProbe.GetString(-354374874) + Trim(sTemp) + EnvironmentProbe.GetString(-354374790) + Trim(sTemp) + EnvironmentProbe.GetString(-354374996) + Trim(sTemp) + EnvironmentProbe.GetString(-354375086)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354374837) & Trim(sTemp) & EnvironmentProbe.GetString(-354375046) & _
                              Trim(sTemp) & EnvironmentProbe.GetString(-354375136) & Trim(sTemp) & EnvironmentProbe.GetString(-354375046) & _
                              Trim(sTemp) & EnvironmentProbe.GetString(-354374231) & Trim(sTemp) & EnvironmentProbe.GetString(-354375086)
                End If
                dTb = AppUtilities.FillDataTable(AppUtilities.CommandText)

                If i < 10 Then
                    sBuffer = Format(Trim(Str(i)), String.Empty)
                Else
                    sBuffer = Format(Trim(Str(i)), String.Empty)
                End If

                ' we want to choose the elements that are significative, that is last 4 suggests goodness of the selection
                If dTb.Rows.Count > 0 Then
                    ' Counts j from 1 and reads row j - 1, which visits the same rows, 0 to Count
                    ' - 1, as the word path does.
                    For j = 1 To dTb.Rows.Count
                        If Val(dTb.Rows(j - 1)(1)) >= 3.84 And dTb.Rows(j - 1)(2) > 0 Then

                            nrow1 = SelectedWordTable.NewRow()
                            nrow1(EnvironmentProbe.GetString(-354150267)) = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetString(-354037125), New Object() {dTEMP.Rows(i - 1)(1)}, Nothing, Nothing, Nothing)
                            nrow1(EnvironmentProbe.GetString(-354114589)) = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetString(-354037125), New Object() {dTb.Rows(j - 1)(0)}, Nothing, Nothing, Nothing)
                            ' Same rounding and 999 cap as in the word path.
                            If Int(Round(Val(dTb.Rows(j - 1)(1)))) > 999 Then nCol = 999 Else nCol = Int(Round(Val(dTb.Rows(j - 1)(1))))
                            nrow1(EnvironmentProbe.GetString(-354084187)) = nCol
                            SelectedWordTable.Rows.Add(nrow1)
                        End If
                    Next j
                Else
                    Exit For
                End If
            Next i


        End If
        ' SelectedWordTable goes to BulkCopyValue through the Object variable QW under a looked-up
        ' target name, and whatever QW holds afterwards is assigned back, so any table the call
        ' leaves in QW replaces SelectedWordTable. The call is made even when no row qualified.
        ns = EnvironmentProbe.GetString(-354067577)
        QW = SelectedWordTable
        AppUtilities.BulkCopyValue(QW, ns)
        SelectedWordTable = QW
        '------------------------
        If non <> 1 Then
            '---------write table for segments--------
            If Not AppUtilities.IsDirty Then
                ' Reached only when no category table was found; a mode-specific command is
                ' executed before the segment rows are built and copied.
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354373555)
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354373604)
            End If
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            '---------- SegmentTable-----------------
            Dim SegmentTable As DataTable = New DataTable()
            SegmentTable.Columns.Add(EnvironmentProbe.GetString(-354079288))
            SegmentTable.Columns.Add(EnvironmentProbe.GetString(-354025640))
            ' Builds one row per index with both columns holding the same string: a looked-up
            ' prefix plus the index text, using the same below-10 prefix rule as above. Index 3,
            ' for example, puts prefix plus padded "3" in both columns.
            For r = 1 To AppUtilities.FileIndex
                If r < 10 Then
                    sBuffer = EnvironmentProbe.GetString(-354053509) + Format(Trim(Str(r)), String.Empty)
                Else
                    sBuffer = Format(Trim(Str(r)), String.Empty)
                End If
                Dim row As DataRow = SegmentTable.NewRow()
                row(EnvironmentProbe.GetString(-354079288)) = EnvironmentProbe.GetString(-354121708) + sBuffer
                row(EnvironmentProbe.GetString(-354025640)) = EnvironmentProbe.GetString(-354121708) + sBuffer
                SegmentTable.Rows.Add(row)
            Next
            ' The dirty mode copies into the name that its own existence test checks at the start,
            ' which is what makes a later run see non = 1.
            If Not AppUtilities.IsDirty Then
                ns = EnvironmentProbe.GetString(-354131812)
                QW = SegmentTable
                AppUtilities.BulkCopyValue(QW, ns)
                SegmentTable = QW
            Else
                ns = EnvironmentProbe.GetString(-354347481)
                QW = SegmentTable
                AppUtilities.BulkCopyValue(QW, ns)
                SegmentTable = QW
            End If
        End If

        ' The name passed here is the same one IncrementedCorpustable is bulk-copied into below,
        ' so this call always comes before that copy.
        sString = EnvironmentProbe.GetString(-354067596)
        AppUtilities.RunConditionalUpdate(sString)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354150263)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        If Not AppUtilities.IsDirty Then
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354374533)
        Else
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354374616)
        End If
        ' CorpusTable must hold at least FileIndex rows, because row j - 1 is read for each j from
        ' 1 to FileIndex. Extra rows are ignored, and too few rows make the loop throw when it
        ' reaches the missing row.
        Dim CorpusTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        Dim IncrementedCorpustable As DataTable = New DataTable()
        IncrementedCorpustable.Columns.Add(EnvironmentProbe.GetString(-354079288))
        IncrementedCorpustable.Columns.Add(EnvironmentProbe.GetString(-354025640))
        IncrementedCorpustable.Columns.Add(EnvironmentProbe.GetString(-354150289))
        ' Copies the first two columns of each corpus row and adds a 1-based counter: the first
        ' corpus row gets 1 and row FileIndex - 1 gets FileIndex. The counter follows the order in
        ' which CorpusTable was returned.
        For j = 1 To AppUtilities.FileIndex
            Dim row As DataRow = IncrementedCorpustable.NewRow()
            row(EnvironmentProbe.GetString(-354079288)) = CorpusTable.Rows(j - 1)(0)
            row(EnvironmentProbe.GetString(-354025640)) = CorpusTable.Rows(j - 1)(1)
            row(EnvironmentProbe.GetString(-354150289)) = j
            IncrementedCorpustable.Rows.Add(row)
        Next
        ns = EnvironmentProbe.GetString(-354067596)
        QW = IncrementedCorpustable
        AppUtilities.BulkCopyValue(QW, ns)
        IncrementedCorpustable = QW

        '-------------calls procedure to make the cluster tables ------------
        AppUtilities.LeftMargin = 2
        AppUtilities.Fields(1) = String.Empty
        AppUtilities.LastErrorCode = 2
        If Not AppUtilities.IsDirty Then
            AppUtilities.ColumnCount = 1
        Else
            AppUtilities.ColumnCount = 2
        End If
        ' TimestampBuffer(16) is saved as a Short before BuildClusterTables and written back after
        ' it, so whatever that call leaves in slot 16 is discarded. CShort throws if the stored
        ' value cannot fit a Short, and with no Try block the slot is not restored if
        ' BuildClusterTables throws.
        bn = CShort(AppUtilities.TimestampBuffer(16))
        Statistics.BuildClusterTables()
        AppUtilities.TimestampBuffer(16) = bn
        bn = 0

        sString = EnvironmentProbe.GetString(-354067529)
        AppUtilities.RunConditionalUpdate(sString)
        sString = EnvironmentProbe.GetString(-354067636)
        AppUtilities.RunConditionalUpdate(sString)

        ' Mode-specific commands follow; in each mode the last one has FileIndex spliced in once.
        If Not AppUtilities.IsDirty Then
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354373671)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354373976)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            sString = EnvironmentProbe.GetString(-354025721)
            AppUtilities.RunConditionalUpdate(sString)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354381486) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.GetString(-354381541)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Else
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354381729)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354381016)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            sString = EnvironmentProbe.GetString(-354025721)
            AppUtilities.RunConditionalUpdate(sString)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354380333) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.GetString(-354380389)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If

        ' Two scalar queries give the total candidate length and the total final length.
        ' FileSizeBytes is zeroed before each query, so if TryExecuteScalarInt leaves it unset,
        ' that length reads as 0.
        Dim nCandidateLength, nFinalLength As Integer
        Dim oResult As Object
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354357129)
        AppUtilities.FileSizeBytes = 0 'nums the total lenght of candidate context units-----------
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        nCandidateLength = CInt(AppUtilities.FileSizeBytes)
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354380577)
        AppUtilities.FileSizeBytes = 0 'nums the total lenght of final context units---------------
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        nFinalLength = CInt(AppUtilities.FileSizeBytes)

        ' Both modes ask a Yes/No question built from the same numbers: the absolute difference
        ' between the two lengths, the final length, and the difference divided by the final
        ' length, formatted with a looked-up pattern in which one looked-up substring is replaced.
        ' With a candidate length of 1200 and a final length of 1000, the difference is 200 and
        ' the ratio is 0.2. The division is done in Double, so a final length of 0 gives Infinity,
        ' or NaN when both lengths are 0, instead of an exception.
        If Not AppUtilities.IsDirty Then
            oResult = MsgBox(Str(Abs(nFinalLength - nCandidateLength)) + EnvironmentProbe.GetString(-354025432) & Str(nFinalLength) & EnvironmentProbe.GetString(-354044420) & Replace(Format((CDbl(Abs(nFinalLength - nCandidateLength)) / CDbl(nFinalLength)), EnvironmentProbe.GetString(-354341783)), EnvironmentProbe.GetString(-354028885), EnvironmentProbe.GetString(-354028877)) + EnvironmentProbe.GetString(-354341763) + LCase(AppUtilities.Messages(313)) + EnvironmentProbe.GetString(-354032587) + _
                AppUtilities.Messages(1373) + EnvironmentProbe.GetString(-354037057) + AppUtilities.Messages(1519) + EnvironmentProbe.GetString(-354064331) + Str(nCandidateLength) + EnvironmentProbe.GetString(-354037057) + AppUtilities.Messages(920) + EnvironmentProbe.GetString(-354037057) + _
                AppUtilities.Messages(1371), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
            ' In the non-dirty mode, No only calls InitializeLabels and runs no further commands;
            ' Yes runs more commands and then Statistics.BuildCooccurrenceTable.
            If oResult = MsgBoxResult.No Then
                InitializeLabels()
            Else
                sString = EnvironmentProbe.GetString(-354341882)
                AppUtilities.RunConditionalUpdate(sString)
                sString = EnvironmentProbe.GetString(-354380664)
                AppUtilities.RunConditionalUpdate(sString)
                sString = EnvironmentProbe.GetString(-354380637)
                AppUtilities.RunConditionalUpdate(sString)
                ' FileIndex is spliced into this command twice.
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354380615) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354380776) & _
                        Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354379847)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = EnvironmentProbe.GetString(-354379938)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                sString = EnvironmentProbe.GetString(-354131740)
                AppUtilities.RunConditionalUpdate(sString)
                sString = EnvironmentProbe.GetString(-354040577)
                AppUtilities.RunConditionalUpdate(sString)

                AppUtilities.CommandText = EnvironmentProbe.GetString(-354380158)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354380193)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                sString = EnvironmentProbe.GetString(-354380664)
                AppUtilities.RunConditionalUpdate(sString)
                sString = EnvironmentProbe.GetString(-354380637)
                AppUtilities.RunConditionalUpdate(sString)

                '----------CocurrencesTable from Segments&Corpus-------
                Statistics.BuildCooccurrenceTable()
                ' If ColumnCount is 99 after BuildCooccurrenceTable, control goes to
                ' InitializeLabels instead of the finishing steps. This method set ColumnCount to
                ' 1 before cluster building, so a 99 here was written by one of the calls made
                ' since then.
                If AppUtilities.ColumnCount = 99 Then
                    InitializeLabels()
                Else
                    ApplyDefaults()
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354380251)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354379338)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354379406)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    sString = EnvironmentProbe.GetString(-354037537)
                    AppUtilities.RunConditionalUpdate(sString)
                    sString = EnvironmentProbe.GetString(-354131716)
                    AppUtilities.RunConditionalUpdate(sString)
                    sString = EnvironmentProbe.GetString(-354131740)
                    AppUtilities.RunConditionalUpdate(sString)

                    ' Puts the shared fields set before BuildClusterTables back to 0, sets
                    ' TimestampBuffer(13) to 3, refreshes the menu and disables the two buttons.
                    AppUtilities.LeftMargin = 0
                    AppUtilities.Fields(1) = String.Empty
                    AppUtilities.LastErrorCode = 0
                    AppUtilities.ColumnCount = 0
                    AppUtilities.TimestampBuffer(13) = 3
                    UpdateMenuState()
                    GetButton4().Enabled = False
                    GetButton10().Enabled = False

                    ' IsTrialMode is False while the output combo box is cleared and refilled, and
                    ' becomes True only after the combo text and the radio buttons are set, so any
                    ' code that checks it during the refill sees False. The same four message
                    ' entries are always added first.
                    AppUtilities.IsTrialMode = False
                    GetOutputComboBox().Items.Clear()
                    GetOutputComboBox().Items.Add(AppUtilities.Messages(266))
                    GetOutputComboBox().Items.Add(AppUtilities.Messages(1223))
                    GetOutputComboBox().Items.Add(AppUtilities.Messages(672))
                    GetOutputComboBox().Items.Add(AppUtilities.Messages(1248))

                    sString = EnvironmentProbe.GetString(-354341860)
                    AppUtilities.RunConditionalUpdate(sString)

                    ' A fifth entry is added only for small results. In the non-dirty mode that
                    ' means a scalar count of at most 3000 and Labels(1) different from a
                    ' looked-up string; in the dirty mode it means CountRows reports at most 3000.
                    ' The counters are zeroed first, so a query that leaves them untouched counts
                    ' as 0 and adds the entry. nFinalLength is reused here for the new count.
                    If Not AppUtilities.IsDirty Then
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354144532)
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        nFinalLength = CInt(AppUtilities.FileSizeBytes)
                        If nFinalLength <= 3000 And AppUtilities.Labels(1) <> EnvironmentProbe.GetString(-354341835) Then GetOutputComboBox().Items.Add(AppUtilities.Messages(308))
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354340924)
                        AppUtilities.TotalBytes = 0
                        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.TotalBytes)
                        If AppUtilities.TotalBytes <= 3000 Then
                            GetOutputComboBox().Items.Add(AppUtilities.Messages(1360))
                        End If
                    End If
                    ' Selects the first entry by its text and marks the grid option: the grid
                    ' radio is checked and shown in yellow, and the list radio in white.
                    GetOutputComboBox().Text = AppUtilities.Messages(266)
                    GetListViewRadio().ForeColor = Color.White
                    GetGridViewRadio().ForeColor = Color.Yellow
                    GetGridViewRadio().Checked = True
                    AppUtilities.IsTrialMode = True
                End If
            End If

        Else

            ' The dirty mode builds the same question, but uses Messages(1360) and Messages(1587)
            ' in place of Messages(313) and Messages(1519).
            sLabel = AppUtilities.Messages(1587)
            oResult = MsgBox(Str(Abs(nFinalLength - nCandidateLength)) + EnvironmentProbe.GetString(-354025432) & Str(nFinalLength) & EnvironmentProbe.GetString(-354044420) & Replace(Format((CDbl(Abs(nFinalLength - nCandidateLength)) / CDbl(nFinalLength)), EnvironmentProbe.GetString(-354341783)), EnvironmentProbe.GetString(-354028885), EnvironmentProbe.GetString(-354028877)) + EnvironmentProbe.GetString(-354341763) + LCase(AppUtilities.Messages(1360)) + _
                EnvironmentProbe.GetString(-354032587) + AppUtilities.Messages(1373) + EnvironmentProbe.GetString(-354037057) + sLabel + EnvironmentProbe.GetString(-354064331) + Str(nCandidateLength) + EnvironmentProbe.GetString(-354037057) + AppUtilities.Messages(920) + EnvironmentProbe.GetString(-354037057) + _
                AppUtilities.Messages(1371), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
            ' No runs cleanup commands, passes again the three names used at the start of the
            ' dirty branch, and calls ApplyDefaults; unlike No in the non-dirty mode, it does not
            ' call InitializeLabels.
            If oResult = MsgBoxResult.No Then
                sString = EnvironmentProbe.GetString(-354025721)
                AppUtilities.RunConditionalUpdate(sString)
                sString = EnvironmentProbe.GetString(-354345688)
                AppUtilities.RunConditionalUpdate(sString)
                sString = EnvironmentProbe.GetString(-354345792)
                AppUtilities.RunConditionalUpdate(sString)
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354379630)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354379672)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = EnvironmentProbe.GetString(-354378815)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                sString = EnvironmentProbe.GetString(-354040336)
                AppUtilities.RunConditionalUpdate(sString)

                sString = EnvironmentProbe.GetString(-354376091)
                AppUtilities.RunConditionalUpdate(sString)
                sString = EnvironmentProbe.GetString(-354375583)
                AppUtilities.RunConditionalUpdate(sString)
                sString = EnvironmentProbe.GetString(-354375674)
                AppUtilities.RunConditionalUpdate(sString)
                ApplyDefaults()
            Else
                ' Yes in the dirty mode never calls Statistics.BuildCooccurrenceTable. It calls
                ' ApplyDefaults early, sets TopMargin 8 and LeftMargin 99 between passing one
                ' looked-up name and passing it again after another, and later puts LeftMargin
                ' back to 0.
                sString = EnvironmentProbe.GetString(-354341882)
                AppUtilities.RunConditionalUpdate(sString)
                ApplyDefaults()
                sString = EnvironmentProbe.GetString(-354040427)
                AppUtilities.RunConditionalUpdate(sString)
                AppUtilities.TopMargin = 8
                AppUtilities.LeftMargin = 99
                sString = EnvironmentProbe.GetString(-354040357)
                AppUtilities.RunConditionalUpdate(sString)
                sString = EnvironmentProbe.GetString(-354040427)
                AppUtilities.RunConditionalUpdate(sString)

                AppUtilities.CommandText = EnvironmentProbe.GetString(-354378848)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354379338)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354378947)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                sString = EnvironmentProbe.GetString(-354345688)
                AppUtilities.RunConditionalUpdate(sString)
                sString = EnvironmentProbe.GetString(-354345766)
                AppUtilities.RunConditionalUpdate(sString)
                sString = EnvironmentProbe.GetString(-354345792)
                AppUtilities.RunConditionalUpdate(sString)

                AppUtilities.LeftMargin = 0
                AppUtilities.Fields(1) = String.Empty
                AppUtilities.LastErrorCode = 0
                AppUtilities.ColumnCount = 0
                AppUtilities.TimestampBuffer(13) = 3

                ' EndIndex 987 is set only in this branch. The rest mirrors the non-dirty
                ' finishing steps, except that the menu update and button disabling come after the
                ' combo box refill rather than before it.
                AppUtilities.EndIndex = 987
                AppUtilities.IsTrialMode = False
                GetOutputComboBox().Items.Clear()
                GetOutputComboBox().Items.Add(AppUtilities.Messages(266))
                GetOutputComboBox().Items.Add(AppUtilities.Messages(1223))
                GetOutputComboBox().Items.Add(AppUtilities.Messages(672))
                GetOutputComboBox().Items.Add(AppUtilities.Messages(1248))

                sString = EnvironmentProbe.GetString(-354341860)
                AppUtilities.RunConditionalUpdate(sString)

                If Not AppUtilities.IsDirty Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354144532)
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    nFinalLength = CInt(AppUtilities.FileSizeBytes)
                    If nFinalLength <= 3000 And AppUtilities.Labels(1) <> EnvironmentProbe.GetString(-354341835) Then GetOutputComboBox().Items.Add(AppUtilities.Messages(308))

                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354340924)
                    AppUtilities.TotalBytes = 0
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.TotalBytes)
                    If AppUtilities.TotalBytes <= 3000 Then
                        GetOutputComboBox().Items.Add(AppUtilities.Messages(1360))
                    End If
                End If
                GetOutputComboBox().Text = AppUtilities.Messages(266)
                GetListViewRadio().ForeColor = Color.White
                GetGridViewRadio().ForeColor = Color.Yellow
                GetGridViewRadio().Checked = True
                AppUtilities.IsTrialMode = True
                UpdateMenuState()
                GetButton4().Enabled = False
                GetButton10().Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Issues a fixed series of commands for the current mode, with FileIndex spliced twice into
    ''' one of them. The non-dirty mode ends by passing _filePaths(1) to RunConditionalUpdate, and
    ''' the dirty mode passes the looked-up name that PrepareCooccurrenceClusters tests in that
    ''' mode; these are the two names whose existence sends that method down the category path.
    ''' </summary>
    Private Sub DropCooccurrenceTables()
        Dim sString As String
        If Not AppUtilities.IsDirty Then
            sString = EnvironmentProbe.GetString(-354131755)
            AppUtilities.RunConditionalUpdate(sString)
            sString = EnvironmentProbe.GetString(-354379155)
            AppUtilities.RunConditionalUpdate(sString)
            sString = EnvironmentProbe.GetString(-354152612)
            AppUtilities.RunConditionalUpdate(sString)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354379264)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354378288)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            sString = EnvironmentProbe.GetString(-354025721)
            AppUtilities.RunConditionalUpdate(sString)

            sString = EnvironmentProbe.GetString(-354040427)
            AppUtilities.RunConditionalUpdate(sString)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354378331) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.GetString(-354378430) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.GetString(-354378518)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354378597)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354378677)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354377813)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' The same two names passed near the start of this branch are passed again here, after
            ' the commands in between.
            sString = EnvironmentProbe.GetString(-354379155)
            AppUtilities.RunConditionalUpdate(sString)
            sString = EnvironmentProbe.GetString(-354152612)
            AppUtilities.RunConditionalUpdate(sString)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354377888)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354377923)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.RunConditionalUpdate(_filePaths(1))
        Else
            sString = EnvironmentProbe.GetString(-354379155)
            AppUtilities.RunConditionalUpdate(sString)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354379264)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            sString = EnvironmentProbe.GetString(-354025721)
            AppUtilities.RunConditionalUpdate(sString)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354378331) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.GetString(-354378430) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.GetString(-354378518)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354378597)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' In the dirty mode, too, several names are passed more than once, each time separated
            ' by commands.
            sString = EnvironmentProbe.GetString(-354379155)
            AppUtilities.RunConditionalUpdate(sString)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354378091)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            sString = EnvironmentProbe.GetString(-354378185)
            AppUtilities.RunConditionalUpdate(sString)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354385451)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            sString = EnvironmentProbe.GetString(-354345792)
            AppUtilities.RunConditionalUpdate(sString)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354385490)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            sString = EnvironmentProbe.GetString(-354378185)
            AppUtilities.RunConditionalUpdate(sString)
            sString = EnvironmentProbe.GetString(-354347481)
            AppUtilities.RunConditionalUpdate(sString)

            sString = EnvironmentProbe.GetString(-354040427)
            AppUtilities.RunConditionalUpdate(sString)
        End If
    End Sub


End Class
