Partial Module DatabaseInstaller
    '------------------------------------------TEXT PREPARATION IN SINGLE CELLS
    Sub ProcessSourceText()
        ' Receives the text cut off the front of the buffer at each cut and becomes the Text value
        ' of the row added for that segment.
        Dim exit_do As String
        ' Upper bound of the cut window in characters. It is Single, so the 80 percent product
        ' computed in the bp3 mode is stored exactly: 2300 * 80 / 100 = 1840.
        Dim bp1 As Single
        Dim bp2 As Single
        ' First and last segment number of the block of 40000 segments read back from the database
        ' on each pass of the token loop.
        Dim rl, rr As Long
        ' Number of 40000-segment blocks needed to cover every segment counted in r3.
        Dim trp As Short
        ' Cutting mode taken from TimestampBuffer(6). It stays 0 when that value is not 1, 2 or 3,
        ' and 0 sends the run down the backward-scan path.
        Dim seg_type As Short
        ' Set to 1 only when TimestampBuffer(2) is not 2 and TimestampBuffer(6) is 3. It then
        ' blocks the early emit of a short buffer ending in punctuation and adds the length check
        ' on each document's tail.
        Dim bp3 As Short
        '----------------------------------------------------------------------------------------------
        Call AppUtilities.ExecuteCommandWithSuffix(AppUtilities.DomainName)
        '----------------------------------------------------------------------------------------------
        Dim i As Long
        ' Text of the current document read so far but not yet cut into segments. After the
        ' cutting stage it is reused to hold the first line of the token file.
        Dim r_line As String
        ' Running segment number across all documents; it is never reset when a new document
        ' starts. It is raised before the blank check, so a cut that trims to nothing still uses
        ' up a number.
        Dim r3 As Integer
        ' In-memory list of segments: ID is the document number, Doc the global segment number and
        ' Text the trimmed segment. It is bulk copied and also appended to AllDocS.txt.
        Dim doc_fi As System.Data.DataTable
        ' Flag set to 1 as soon as any scan finds a cut point; each later scan and the error
        ' branch test it.
        Dim c18 As Integer
        ' wer and wb copy x and r3 just before each row is built, so every row written on one path
        ' takes the same two values.
        Dim wer As Object
        Dim wb As Object
        ' Document number written to the ID column. It starts at 1 or 0 depending on BatchSize and
        ' grows by one at each "<DOC" line. If the file opens with such a line and BatchSize is 1,
        ' the first document's rows get ID 2.
        Dim x As Object
        ' Holds one row per segment with its regex match count, filled after all segments are cut.
        Dim impo As System.Data.DataTable
        ' Table built from the tab-separated token file of one block and flushed into "Words" in
        ' chunks.
        Dim tm As System.Data.DataTable
        ' Row index inside the current block's query result. It also appears as the block-relative
        ' number on the header lines.
        Dim r33 As Long
        ' Tokens of one segment, split either on spaces or on the punctuation set, depending on
        ' mode.
        Dim rr0 As String()
        Dim ch As String
        ' Reader on the prepared input file. It is disposed in the Finally, so it is closed on the
        ' early Exit Sub paths inside the Try as well.
        Dim inpr_txt As System.IO.StreamReader
        ' Result of the block query: column 0 is written beside each token and column 1 is the
        ' segment text.
        Dim res As System.Data.DataTable
        Dim pyk As Short
        ' Each of these rows is created and added on one emit path only. None of them carries
        ' state from one segment to the next.
        Dim sr As System.Data.DataRow
        Dim sr1 As System.Data.DataRow
        Dim sr2 As System.Data.DataRow
        Dim dtr1 As System.Data.DataRow
        Dim dtr2 As System.Data.DataRow
        Dim dtr3 As System.Data.DataRow
        Dim sr5 As System.Data.DataRow
        Dim dam_row As Integer
        Dim dam_col As Integer
        Dim Sr3 As System.IO.StreamReader
        Dim r1 As String()
        ' Rows added to tm since the last flush, compared with 100000 to decide when to bulk copy.
        Dim c28 As Integer
        Dim tdp_row As System.Data.DataRow
        ' Builds one line of AllDocS.txt from the three columns of a segment row.
        Dim hd1 As System.Text.StringBuilder
        ' Separator characters for the punctuation split. ToCharArray turns every character of the
        ' string into its own separator.
        Dim punct As String
        Dim pr As String
        Dim asw As String
        ' Table name passed to RunConditionalUpdate. Each value used here is also the target of a
        ' bulk copy that follows, so each copy is preceded by a call with the same name.
        Dim fread_sep As String
        ' Segment text from column 1 of the block query, split into tokens below.
        Dim RIGNE As String
        Dim str1 As String
        Dim pw1 As String
        Dim r0 As String()
        Dim path3 As String
        Dim del_path As String
        '——————————————————————————————————————————————
        pr = AppUtilities.NetworkTimeText + "\TempT100.txt"
        ' PrepareInputFile is called with the path before the reader below opens it.
        Call Statistics.PrepareInputFile(pr)
        '——————————————————————————————————————————————
        inpr_txt = New System.IO.StreamReader(pr, System.Text.Encoding.UTF8)
        '——————————————————————————————————————
        ' CREATE TEXT TABLE 
        doc_fi = New System.Data.DataTable("AllDoc")
        ' Columns added by name only are String columns, so the Object values x and r3 are stored
        ' as text in ID and Doc.
        doc_fi.Columns.Add("ID")
        doc_fi.Columns.Add("Doc")
        doc_fi.Columns.Add("Text")
        ' With an empty start, the first join gives " " plus the first line. That leading space
        ' counts toward the cut positions and is removed by Trim when the segment is written.
        r_line = String.Empty
        '——————————————————————————————————————————————
        If AppUtilities.BatchSize = 1 Then
            ' x starts at 1 when BatchSize is 1, and at 0 otherwise.
            x = 1
            r3 = 0
        Else
            x = 0
            r3 = 0
        End If
        ' ElapsedSeconds is set to 1 before cutting begins.
        AppUtilities.ElapsedSeconds = 1
        '——————————————————————————————————————————————
        ' Set the intervals
        Select Case AppUtilities.TimestampBuffer(6)
            Case 1 : seg_type = 1
            Case 2 : seg_type = 2
            Case 3 : seg_type = 3
        End Select
        ' seg_type 1 cuts within characters 200–400 and seg_type 3 within 1600–2000, both
        ' searching backwards; seg_type 2 uses 50 and 1000 as the start and end of a forward
        ' search. Values other than 1–3 leave seg_type and both bounds at 0.
        If seg_type = 1 Then
            bp1 = 400
            bp2 = 200
        End If
        If seg_type = 3 Then
            bp1 = 2000
            bp2 = 1600
        End If
        If seg_type = 2 Then
            bp1 = 1000
            bp2 = 50
        End If
        '——————————————————————————————————————————————
        If AppUtilities.TimestampBuffer(2) <> 2 And AppUtilities.TimestampBuffer(6) = 3 Then
            ' Only reachable with seg_type 3, so this replaces the 2000/1600 window with 2300 down
            ' to 1840. Both sides of And are evaluated, since And does not short-circuit.
            bp3 = 1
            bp1 = 2300
            bp2 = bp1 * 80 / 100
        End If
        '——————————————————————————————————————————————
        Try
            ' Modes 1, 3 and 0 use the backward scan that picks the best mark in the window; mode
            ' 2 uses the forward scan.
            If seg_type <> 2 Then
                Do While inpr_txt.EndOfStream = False
                    '—————————————————————————————————————
                    ch = inpr_txt.ReadLine()
                    If Not Left(ch, 4) = "<DOC" Then
                        ' Trims both sides and joins them with a single space, so a line break
                        ' inside a document becomes one space in the buffer.
                        r_line = Trim(r_line) + " " + Trim(ch)
                        ' A cut is attempted only once the buffer is longer than bp1. With
                        ' seg_type 1 and a 450-character buffer, the scans run over positions 400
                        ' down to 200.
                        If Len(r_line) > bp1 Then
                            c18 = 0
' Re-entered through GoTo after each cut while the remaining buffer is still at least bp1 long, so
' one long input line can yield several segments.
Iniz_1:
                            c18 = 0
                            ' Scans backwards from position bp1 to bp2, so the cut lands on the
                            ' last matching character inside that window; with seg_type 1 that is
                            ' characters 400 down to 200. Each later loop runs only if this one
                            ' found nothing, giving the order . ! ? ; : then the GetText
                            ' character, then a space.
                            For i = bp1 To bp2 Step -1
                                If Mid(r_line, i, 1) = "." Then
                                    ' The cut keeps the mark at position i inside the segment; the
                                    ' buffer resumes at the character after it.
                                    exit_do = Left(r_line, i)
                                    r_line = Mid(r_line, i + 1)
                                    c18 = 1
                                    Exit For
                                End If
                            Next
                            '—————————————————————————————————————
                            If c18 = 0 Then
                                For i = bp1 To bp2 Step -1
                                    If Mid(r_line, i, 1) = "!" Then
                                        exit_do = Left(r_line, i)
                                        r_line = Mid(r_line, i + 1)
                                        c18 = 1
                                        Exit For
                                    End If
                                Next
                            End If
                            '—————————————————————————————————————
                            If c18 = 0 Then
                                For i = bp1 To bp2 Step -1
                                    If Mid(r_line, i, 1) = "?" Then
                                        exit_do = Left(r_line, i)
                                        r_line = Mid(r_line, i + 1)
                                        c18 = 1
                                        Exit For
                                    End If
                                Next
                            End If
                            '—————————————————————————————————————
                            If c18 = 0 Then
                                For i = bp1 To bp2 Step -1
                                    If Mid(r_line, i, 1) = ";" Then
                                        exit_do = Left(r_line, i)
                                        r_line = Mid(r_line, i + 1)
                                        c18 = 1
                                        Exit For
                                    End If
                                Next
                            End If
                            '—————————————————————————————————————
                            If c18 = 0 Then
                                For i = bp1 To bp2 Step -1
                                    If Mid(r_line, i, 1) = ":" Then
                                        exit_do = Left(r_line, i)
                                        r_line = Mid(r_line, i + 1)
                                        c18 = 1
                                        Exit For
                                    End If
                                Next
                            End If
                            '—————————————————————————————————————
                            If c18 = 0 Then
                                For i = bp1 To bp2 Step -1
                                    If Mid(r_line, i, 1) = EnvironmentProbe.GetText(-354028885) Then
                                        exit_do = Left(r_line, i)
                                        r_line = Mid(r_line, i + 1)
                                        c18 = 1
                                        Exit For
                                    End If
                                Next
                            End If
                            '—————————————————————————————————————
                            If c18 = 0 Then
                                For i = bp1 To bp2 Step -1
                                    If Mid(r_line, i, 1) = " " Then
                                        ' A space cut leaves the space out of the segment, while
                                        ' the punctuation cuts above keep the mark at the end of
                                        ' the segment.
                                        exit_do = Left(r_line, i - 1)
                                        r_line = Mid(r_line, i + 1)
                                        c18 = 1
                                        Exit For
                                    End If
                                Next
                            End If
                            '—————————————————————————————————————
                            If c18 = 1 Then
                                ' A cut was found, so the segment is counted before its row is
                                ' built.
                                r3 = r3 + 1
                            Else : MsgBox(EnvironmentProbe.GetText(-353474109) + Mid(r_line, 150, 300) + EnvironmentProbe.GetText(-354334667))
                                ' No cut character in the whole window: error code 991 is set and
                                ' the method stops, so nothing collected is bulk copied or written
                                ' to AllDocS.txt.
                                AppUtilities.LastErrorCode = 991
                                ' The error paths call KillProcessAndRunQuery and skip the
                                ' ExecuteCommandWithSuffix call made at the end of a normal run.
                                Call AppUtilities.KillProcessAndRunQuery(AppUtilities.DomainName)
                                Exit Sub
                            End If
                            '—————————————————————————————————————
                            wer = x
                            wb = r3
                            ' Only segments with non-blank text become rows.
                            If Len(Trim(exit_do)) > 0 Then
                                sr = doc_fi.NewRow()
                                sr("ID") = wer
                                sr("Doc") = wb
                                sr("Text") = Trim(exit_do)
                                doc_fi.Rows.Add(sr)
                            End If
                            '—————————————————————————————————————
                            If Not Len(r_line) < bp1 Then GoTo Iniz_1
                        ElseIf bp3 <> 1 And Len(Trim(r_line)) > 1 Then
                            ' A buffer not yet longer than bp1 but ending in . ! or ? is emitted
                            ' whole, so segments here can be shorter than bp2. A buffer of one
                            ' character or less is never emitted this way.
                            If Right(r_line, 1) = "." Or Right(r_line, 1) = "!" Or Right(r_line, 1) = "?" Then
                                c18 = 1
                                exit_do = r_line
                                r_line = String.Empty
                                r3 = r3 + 1
                                wer = x
                                wb = r3
                                If Len(Trim(exit_do)) > 0 Then
                                    sr1 = doc_fi.NewRow()
                                    sr1("ID") = wer
                                    sr1("Doc") = wb
                                    sr1("Text") = Trim(exit_do)
                                    doc_fi.Rows.Add(sr1)
                                End If
                            End If
                        End If
                    Else
                        ' A "<DOC" line closes the previous document: whatever is buffered becomes
                        ' its last segment, then x moves on to the next document ID.
                        If Len(Trim(r_line)) > 0 Then
                            ' The whole remaining buffer becomes the document's last segment,
                            ' whatever its length, unless the bp3 check below stops the run.
                            exit_do = r_line
                            r_line = String.Empty
                            r3 = r3 + 1
                            wer = x
                            wb = r3
                            ' With bp3 = 1, a document tail longer than bp1 characters stops the
                            ' run with code 991.
                            If bp3 = 1 And Len(Trim(exit_do)) > bp1 Then
                                MsgBox(AppUtilities.Messages(690) + Str(wer) + EnvironmentProbe.GetText(-354037057) + AppUtilities.Messages(496) + Str(bp1) + AppUtilities.Messages(237) + EnvironmentProbe.GetText(-354037057) + AppUtilities.Messages(675), MsgBoxStyle.Critical)
                                AppUtilities.LastErrorCode = 991
                                Call AppUtilities.KillProcessAndRunQuery(AppUtilities.DomainName)
                                Exit Sub
                            End If
                            '—————————————————————————————————————
                            If Len(Trim(exit_do)) > 0 Then
                                sr2 = doc_fi.NewRow()
                                sr2("ID") = wer
                                sr2("Doc") = wb
                                sr2("Text") = Trim(exit_do)
                                doc_fi.Rows.Add(sr2)
                            End If
                        End If
                        '—————————————————————————————————————
                        x = x + 1
                        wb = r3
                        ' Checked only at document boundaries, so the count can pass 300000 inside
                        ' one long document before this stops the run.
                        If r3 > 300000 Then
                            MsgBox("More than 300 000 rows......." + Str(r3) + " rows...", MsgBoxStyle.Critical)
                            AppUtilities.LastErrorCode = 991
                            ' doc_fi is disposed before the process is stopped on this path.
                            doc_fi.Dispose()
                            Call AppUtilities.KillProcessAndRunQuery(AppUtilities.DomainName)
                            Exit Sub
                        End If
                    End If ' <DOC
                Loop
            Else
                ' Forward-scan path for seg_type 2, where bp2 = 50 is the earliest cut and bp1 =
                ' 1000 the latest.
                While Not inpr_txt.EndOfStream
                    ch = inpr_txt.ReadLine

                    If Not Left(ch, 4) = "<DOC" Then
                        r_line = Trim(r_line) + " " + Trim(ch)
                        ' Cutting starts once the buffer passes 50 characters. The inner Do keeps
                        ' cutting the same buffer until it gets short or has no mark.
                        If Len(r_line) > bp2 Then
                            Do
                                c18 = 0
                                ' Forward scan from bp2 to bp1, so the segment ends at the first .
                                ' ? or ! at or after character bp2; with bp2 = 50 a segment is at
                                ' least 50 characters unless the document ends first.
                                For i = bp2 To bp1
                                    ' The first of the three marks reached wins, so a "?" at
                                    ' position 60 beats a "." at 70. Marks before position 50 are
                                    ' ignored.
                                    If Mid(r_line, i, 1) = "." Or Mid(r_line, i, 1) = "?" Or Mid(r_line, i, 1) = "!" Then
                                        exit_do = Left(r_line, i)
                                        r_line = Mid(r_line, i + 1)
                                        c18 = 1
                                        Exit For
                                    End If
                                Next
                                '————————————————————————————————————
                                If c18 = 0 And Len(Trim(r_line)) < 1000 Then Exit Do
                                ' Counted only after a cut, so the wait exit above uses no segment
                                ' number.
                                If c18 = 1 Then
                                    r3 = r3 + 1

                                Else : MsgBox(AppUtilities.Messages(480) + Str(bp1) + AppUtilities.Messages(238) + EnvironmentProbe.GetText(-354037057) + AppUtilities.Messages(949) + EnvironmentProbe.GetText(-353474154) + r_line + EnvironmentProbe.GetText(-354236497), MsgBoxStyle.Critical)
                                    AppUtilities.LastErrorCode = 991
                                    '—————————————————————————————————————
                                    Call AppUtilities.KillProcessAndRunQuery(AppUtilities.DomainName)
                                    Exit Sub
                                End If
                                wer = x
                                wb = r3
                                If Len(Trim(exit_do)) > 0 Then
                                    dtr2 = doc_fi.NewRow()
                                    dtr2("ID") = wer
                                    dtr2("Doc") = wb
                                    dtr2("Text") = Trim(exit_do)
                                    doc_fi.Rows.Add(dtr2)
                                End If
                                ' Stops splitting once fewer than 2 * bp2 characters remain (100
                                ' with seg_type 2), leaving the tail to be joined with the next
                                ' line.
                                If Len(r_line) < (bp2 * 2) Then Exit Do
                            Loop
                        ElseIf bp3 <> 1 And Len(Trim(r_line)) > 1 Then
                            ' In this mode a buffer ending in ":" also counts as a finished
                            ' segment.
                            If Right(r_line, 1) = "." Or Right(r_line, 1) = "!" Or Right(r_line, 1) = "?" Or Right(r_line, 1) = ":" Then
                                ' In this mode a buffer ending in ":" also counts as a finished
                                ' segment.
                                c18 = 1
                                exit_do = r_line
                                r_line = String.Empty
                                r3 = r3 + 1
                                wer = x
                                wb = r3
                                If Len(Trim(exit_do)) > 0 Then
                                    dtr3 = doc_fi.NewRow()
                                    dtr3("ID") = wer
                                    dtr3("Doc") = wb
                                    dtr3("Text") = Trim(exit_do)
                                    doc_fi.Rows.Add(dtr3)
                                End If
                            End If
                        End If
                    Else
                        ' Document boundary on the forward path: the buffered tail becomes the
                        ' last segment of the current ID before x advances.
                        If Len(Trim(r_line)) > 0 Then
                            exit_do = r_line
                            r_line = String.Empty
                            r3 = r3 + 1
                            wer = x
                            wb = r3
                            If bp3 = 1 And Len(Trim(exit_do)) > bp1 Then
                                MsgBox(AppUtilities.Messages(690) + wer + EnvironmentProbe.GetText(-354026867) + EnvironmentProbe.GetText(-354026867) + AppUtilities.Messages(496) + Str(bp1) + AppUtilities.Messages(237) + EnvironmentProbe.GetText(-354026867) + EnvironmentProbe.GetText(-354026867) + AppUtilities.Messages(675), MsgBoxStyle.Critical)
                                AppUtilities.LastErrorCode = 991
                                Call AppUtilities.KillProcessAndRunQuery(AppUtilities.DomainName)
                                Exit Sub
                            End If
                            If Len(Trim(exit_do)) > 0 Then
                                dtr1 = doc_fi.NewRow()
                                dtr1("ID") = wer
                                dtr1("Doc") = wb
                                dtr1("Text") = Trim(exit_do)
                                doc_fi.Rows.Add(dtr1)
                            End If
                        End If
                        ' The next document's segments get the next ID, while segment numbering in
                        ' r3 carries on.
                        x = x + 1
                        wb = r3
                        ' Same 300000 limit as on the backward path, checked only when a document
                        ' ends.
                        If r3 > 300000 Then
                            MsgBox("More than 300 000 rows......." + Str(r3) + " rows...", MsgBoxStyle.Critical)
                            AppUtilities.LastErrorCode = 991
                            doc_fi.Dispose()
                            Call AppUtilities.KillProcessAndRunQuery(AppUtilities.DomainName)
                            Exit Sub
                        End If
                        '—————————————————————————————————————
                    End If
                End While
            End If
        Catch ex As Exception
            ' After an exception the run continues with the segments collected so far.
            MsgBox(ex.ToString)
        Finally
            ' Runs on the normal end, after a caught exception and on the early Exit Sub paths
            ' inside the Try.
            inpr_txt.Dispose()
        End Try
        '——————————————————————————————————————————————————————————
        r3 = r3 + 1
        If r3 > 300000 Then
            MsgBox("More than 300 000 rows......." + Str(r3) + " rows...", MsgBoxStyle.Critical)
            AppUtilities.LastErrorCode = 991
            doc_fi.Dispose()
            ' The Else below is skipped, so on this path nothing is saved to the database or to
            ' AllDocS.txt.
            Call AppUtilities.KillProcessAndRunQuery(AppUtilities.DomainName)
        Else
            '——————————————————————————————————————
            inpr_txt.Dispose()
            ' The text left after the last line belongs to the current document number x.
            wer = x
            wb = r3
            ' Skipped when the remaining text is blank, even though r3 was already raised for it.
            If Len(Trim(r_line)) > 0 Then
                sr5 = doc_fi.NewRow()
                sr5("ID") = wer
                sr5("Doc") = wb
                sr5("Text") = Trim(r_line)
                doc_fi.Rows.Add(sr5)
            End If
            ' Names the table that later receives the counts in impo; the same key is used as the
            ' bulk copy target below.
            fread_sep = EnvironmentProbe.GetText(-353474140)
            Call AppUtilities.RunConditionalUpdate(fread_sep)
            ' Runs the fixed command text before the counts are computed and copied.
            AppUtilities.CommandText = EnvironmentProbe.GetText(-353474121)
            Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            '—————————————————————————————————————— 
            impo = New System.Data.DataTable("Words_to_Remove")
            ' Untyped columns again: Doc receives the segment number and Freq the count, both as
            ' text.
            impo.Columns.Add("Doc")
            impo.Columns.Add("Freq")
            Dim abv As String
            Dim mc As System.Text.RegularExpressions.MatchCollection
            ' One row per segment: Doc holds the segment number and Freq the regex match count,
            ' stored as text.
            For i = 0 To doc_fi.Rows.Count - 1
                ' Item(2) is the Text column and Item(1) the Doc column holding the segment
                ' number.
                abv = doc_fi.Rows(i).Item(2)
                ' Regex to count words
                mc = System.Text.RegularExpressions.Regex.Matches(abv, EnvironmentProbe.GetText(-353474199))
                tdp_row = impo.NewRow()
                tdp_row("Doc") = doc_fi.Rows(i).Item(1)
                tdp_row("Freq") = mc.Count.ToString
                impo.Rows.Add(tdp_row)
            Next

            '—————————————————
            Call AppUtilities.BulkCopyValue(impo, EnvironmentProbe.GetText(-353474140))
            ' Dispose then Clear; the table is not used again after this point.
            impo.Dispose()
            impo.Clear()
            '—————————————————
            fread_sep = EnvironmentProbe.GetText(-354318575)
            ' Same name as the target of the doc_fi bulk copy that follows, following the
            ' call-then-copy pattern used for impo.
            Call AppUtilities.RunConditionalUpdate(fread_sep)
            AppUtilities.CommandText = EnvironmentProbe.GetText(-353474179)
            Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            '—————————————————
            asw = EnvironmentProbe.GetText(-354318575)
            ' The segments go to the database before they are appended to AllDocS.txt, and that
            ' file is written from the same doc_fi rows.
            Call AppUtilities.BulkCopyValue(doc_fi, asw)
            '—————————————————
            path3 = AppUtilities.NetworkTimeText + AppUtilities.DomainName + "AllDocS.txt"
            ' Opens in append mode, so rows from earlier runs stay in AllDocS.txt; each line holds
            ' the three columns, each followed by a tab, including the last.
            Using dam_ss_write As New System.IO.StreamWriter(path3, True)
                ' Replaced for every row inside the loop, so each line holds only one segment.
                hd1 = New System.Text.StringBuilder
                For dam_row = 0 To doc_fi.Rows.Count - 1
                    hd1 = New System.Text.StringBuilder
                    For dam_col = 0 To doc_fi.Columns.Count - 1
                        ' A written line looks like "1" tab "3" tab "Some text." tab.
                        ' ImportReportData splits on tabs and takes the first three fields.
                        hd1.Append(doc_fi.Rows(dam_row)(dam_col).ToString + vbTab)
                    Next
                    dam_ss_write.WriteLine(hd1.ToString)
                Next
            End Using
            '———————————————————
            doc_fi.Dispose()
            doc_fi.Clear()
            '———————————————————
            fread_sep = "Words"
            ' Uses the call-then-copy pattern for "Words", the table that receives every token
            ' chunk below.
            Call AppUtilities.RunConditionalUpdate(fread_sep)
            ' Fixed command run once before the token blocks are built.
            AppUtilities.CommandText = EnvironmentProbe.GetText(-353474341)
            Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            '———————————————————————————————————————————————
            My.Forms.FormAZ.LabelCount.Text = Str(r3)
            My.Forms.FormAZ.LabelCount.Refresh()
            '———————————————————————————————————————————————
            Select Case r3
                Case Is <= 40000 : trp = 1
                Case 40001 To 80000 : trp = 2
                Case 80001 To 120000 : trp = 3
                Case 120001 To 160000 : trp = 4
                Case 160001 To 200000 : trp = 5
                Case 200001 To 240000 : trp = 6
                Case 240001 To 280000 : trp = 7
                Case 280001 To 320000 : trp = 8
            End Select
            '———————————————————————————————————————————————

            '———————————————————
            For pyk = 1 To trp
                Select Case pyk
                    ' Block bounds are fixed steps of 40000 and do not depend on r3; the last
                    ' block may hold fewer rows.
                    Case 1 : rl = 1 : rr = 40000
                    Case 2 : rl = 40001 : rr = 80000
                    Case 3 : rl = 80001 : rr = 120000
                    Case 4 : rl = 120001 : rr = 160000
                    Case 5 : rl = 160001 : rr = 200000
                    Case 6 : rl = 200001 : rr = 240000
                    Case 7 : rl = 240001 : rr = 280000
                    Case 8 : rl = 280001 : rr = 320000
                End Select
                ' Reset for every block before the mode test picks the separator set.
                punct = String.Empty
                ' Token separators: with IsResizing False the set has no "_", so underscores stay
                ' inside words; with True "_" also splits. Chr(9) is tab, Chr(92) backslash and
                ' Chr(96) backtick.
                If AppUtilities.IsResizing = False Then punct = "[." + Chr(9) + "-" + Chr(96) + "*" + ",-" + Chr(92) + "/;?()'!""]·#%=+:<>@{}$^&|" Else punct = "[." + Chr(9) + "-" + Chr(96) + "*" + ",_" + Chr(92) + "/;?()'!""]·#%=+:<>@{}$^&|"
                ' The temp file is deleted before each block, so the append-mode writer below
                ' always starts from an empty file.
                Call AppUtilities.DeleteFileIfExists(AppUtilities.NetworkTimeText + EnvironmentProbe.GetText(-353474376))
                ' UTF-8 writer for this block's token lines, closed by Using before the same file
                ' is read back.
                Using SR6 As New System.IO.StreamWriter(AppUtilities.NetworkTimeText + EnvironmentProbe.GetText(-353474376), True, System.Text.Encoding.UTF8)
                    Try
                        ' The block bounds rl and rr are placed as numbers between three fixed
                        ' pieces of query text.
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-353474486) & rl & EnvironmentProbe.GetText(-354339733) & rr & EnvironmentProbe.GetText(-353474546)
                        ' Holds only the rows of this block, so memory holds at most one block of
                        ' segments at a time.
                        res = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        For r33 = 0 To res.Rows.Count - 1
                            ' Column 1 of the query result is the segment text that gets split
                            ' into tokens.
                            RIGNE = res.Rows(r33)(1)
                            ' In this mode tokens are split on spaces only and keep their
                            ' punctuation. Each segment is preceded by a line holding its index
                            ' within this block, starting at 0, and its column 0 value.
                            If AppUtilities.TimestampBuffer(1) <= 30000 And AppUtilities.TimestampBuffer(5) = 1 Then
                                ' The space-split mode is chosen only when TimestampBuffer(1) is
                                ' at most 30000 and TimestampBuffer(5) is 1.
                                rr0 = RIGNE.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                                str1 = Nothing
                                ' Str puts a leading space before positive numbers and Trim
                                ' removes it, so r33 = 5 gives "5" tab followed by the column 0
                                ' value.
                                str1 = Trim(Str(r33)) + vbTab & res.Rows(r33)(0)
                                SR6.WriteLine(str1)
                                Try
                                    For i = 0 To rr0.Length - 1
                                        ' Tokens longer than 50 characters are skipped. VB Trim
                                        ' removes only spaces, so a token that still starts with a
                                        ' tab is replaced by ".".
                                        If rr0(i) <> Environment.NewLine And Len(rr0(i)) <= 50 Then
                                            str1 = Nothing
                                            If Left(Trim(rr0(i)), 1) = vbTab Then
                                                rr0(i) = Chr(46)
                                            End If
                                            ' Turning inner tabs into spaces keeps each token line
                                            ' at two fields, which matches the column count that
                                            ' the first line of the file fixes for tm.
                                            rr0(i) = Replace(rr0(i), vbTab, " ")
                                            str1 = Trim(rr0(i)) + vbTab & res.Rows(r33)(0)
                                            SR6.WriteLine(str1)
                                        End If
                                    Next
                                Catch ke As Exception
                                    MsgBox(ke.ToString)
                                End Try
                            Else
                                ' Tab is in the separator set, so tokens from this split hold no
                                ' tab and each line again has two fields.
                                rr0 = RIGNE.Split(punct.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
                                For i = 0 To rr0.Length - 1
                                    If rr0(i) <> Environment.NewLine And Len(rr0(i)) <= 50 Then
                                        pw1 = Nothing
                                        ' Each token line is the trimmed token, a tab, then the
                                        ' segment's column 0 value.
                                        pw1 = Trim(rr0(i)) + vbTab & res.Rows(r33)(0)
                                        SR6.WriteLine(pw1)
                                    End If
                                Next
                            End If
                        Next
                    Catch ex As Exception
                        MsgBox(ex.ToString)
                    End Try
                End Using

                ' Reads back the file just closed by the Using above. StreamReader defaults to
                ' UTF-8, matching the writer.
                Sr3 = New System.IO.StreamReader(AppUtilities.NetworkTimeText + EnvironmentProbe.GetText(-353474376))
                Try
                    ' The first line fixes the column count of tm. Each later line must have no
                    ' more tab-separated fields than that line, or Rows.Add raises and the Catch
                    ' ends this block's import. An empty file makes ReadLine return Nothing and
                    ' Split raise, so nothing is copied for that block.
                    r_line = Sr3.ReadLine
                    ' The first line's field count becomes the column count of tm, typically two.
                    r0 = r_line.Split(New Char() {vbTab})
                    tm = New System.Data.DataTable()
                    For Each column As String In r0
                        tm.Columns.Add(New System.Data.DataColumn())
                    Next
                    ' The first line is stored as a data row as well, not used as a header.
                    tm.Rows.Add(r0)
                    c28 = 0
                    Do While Sr3.EndOfStream = False
                        '—————————————
                        r1 = Sr3.ReadLine.Split(New Char() {vbTab})
                        '—————————————————
                        tm.Rows.Add(r1)
                        ' Counts only the lines read in this loop, which is why the first flush
                        ' carries one extra row.
                        c28 = c28 + 1
                        ' Sends rows to "Words" every 100000 lines, keeping at most 100001 rows in
                        ' memory. The first flush holds 100001 because the first line was added
                        ' before counting began. Rows.Clear keeps the columns for the next chunk.
                        If c28 = 100000 Then
                            asw = "Words"
                            Call AppUtilities.BulkCopyValue(tm, asw)
                            tm.Rows.Clear()
                            c28 = 0
                        End If
                    Loop
                    asw = "Words"
                    ' Copies the rows left after the last full chunk.
                    Call AppUtilities.BulkCopyValue(tm, asw)
                    ' Dispose then Clear after the last copy; a new tm is built for the next
                    ' block.
                    tm.Dispose()
                    tm.Clear()
                Catch ex As Exception : MsgBox(ex.ToString)
                End Try
                ' Reached after the Catch as well, so the reader is closed even when an import
                ' fails.
                Sr3.Dispose()
            Next
            ' The shared token file is removed once all blocks are loaded.
            Call AppUtilities.DeleteFileIfExists(AppUtilities.NetworkTimeText + EnvironmentProbe.GetText(-353474376))
            ' The offer to edit the segment list appears only when TimestampBuffer(1) is at most
            ' 30000 and TimestampBuffer(7) is 1.
            If AppUtilities.TimestampBuffer(1) <= 30000 And AppUtilities.TimestampBuffer(7) = 1 Then
                ' Answer to the Yes/No prompt; only Yes continues to the import and dialog below.
                Dim z As Integer = MsgBox(AppUtilities.Messages(1214) + EnvironmentProbe.GetText(-354037057) + AppUtilities.Messages(717) + EnvironmentProbe.GetText(-354037057) + AppUtilities.Messages(409), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                If z = MsgBoxResult.Yes Then
                    ' AllDocS.txt is opened in append mode above, so the rebuilt table also holds
                    ' rows from earlier runs still in that file.
                    Call ImportReportData()
                    ' The scalar query's result is passed back through TotalBytes and decides
                    ' whether MainForm2 is shown.
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353474534)
                    ' TotalBytes is zeroed and then handed to ExecuteScalarInt with the query; the
                    ' test below reads it after the call.
                    AppUtilities.TotalBytes = 0
                    Call AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
                    ' The dialog opens only when the scalar query returns more than 1.
                    If AppUtilities.TotalBytes > 1 Then
                        Dim w1 As String
                        w1 = AppUtilities.Labels(20)
                        ' Labels(20) is blank only while the modal MainForm2 is open and is
                        ' restored after ShowDialog returns.
                        AppUtilities.Labels(20) = ""

                        Dim form1 As New MainForm2
                        Call form1.ShowDialog()

                        AppUtilities.Labels(20) = w1

                    End If
                End If
            End If
            '——————————————————
            If AppUtilities.LastErrorCode <> 564 Then
                ' Skipped only when LastErrorCode is 564 at this point.
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353473598)
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
            ' Cleared after that check, so a code of 564 only skips the one command and does not
            ' carry past this method.
            AppUtilities.LastErrorCode = 0
            ' The prepared input file is removed at the end of a normal run.
            del_path = AppUtilities.NetworkTimeText + "\TempT100.txt"
            Call AppUtilities.DeleteFileIfExists(del_path)
            ' A second work file under NetworkTimeText is removed as well.
            del_path = AppUtilities.NetworkTimeText + EnvironmentProbe.GetText(-353473619)
            Call AppUtilities.DeleteFileIfExists(del_path)
            ' The same call made at the start of the method runs again to close a normal run.
            Call AppUtilities.ExecuteCommandWithSuffix(AppUtilities.DomainName)
        End If
    End Sub

End Module
