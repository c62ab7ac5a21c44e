' Builds up to three export files from database queries, each behind its own save dialog: a
' formatted text report and then two delimited tables. Every query goes through the shared
' AppUtilities.CommandText, which each step overwrites just before CountRows or FillDataTable
' reads it, so a query must be set right before its call. The report has a header, then one
' section per item of a row count k. Each section takes values from two more queries and writes up
' to 30 detail rows. An optional group section follows, where listed words are wrapped in marker
' strings. Once the report is closed it is opened, and then the two table dialogs run in turn.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Data
Imports Microsoft.VisualBasic.FileIO
Imports voyant
Imports NLP
Imports System.Text
Imports stemmer
Imports Nevron.Chart
Imports logger
Imports methods
Imports Newtonsoft.Json
Imports LAMDA


Partial Friend NotInheritable Class ChartForm3
    Inherits System.Windows.Forms.Form

#Region "Save Output"
    Private Sub ExportReport3()
        AppUtilities.EndIndex = 9
        Dim type_of_file As String
        ' DelimiterKind selects the field separator for the two table exports at the end. The
        ' values 0 and 1 and 2 each pick a string, and any other value falls back to the same
        ' string as 0.
        type_of_file = If(AppUtilities.DelimiterKind = 0, EnvironmentProbe.DecryptString(-354084397), If(AppUtilities.DelimiterKind = 1, EnvironmentProbe.DecryptString(-354028885), If(AppUtilities.DelimiterKind = 2, EnvironmentProbe.DecryptString(-354029541), EnvironmentProbe.DecryptString(-354084397))))
        AppUtilities.CommandText = EnvironmentProbe.DecryptString(-354117836)
        ' FileSizeBytes is reset before CountRows so that k holds only this query's count. If the
        ' count is larger than Integer.MaxValue, CInt throws an OverflowException.
        AppUtilities.FileSizeBytes = 0L
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        Dim k As Integer = CInt(AppUtilities.FileSizeBytes)
        Dim vt As String, RowsNo As Integer, dT, dP, dR As DataTable
        Dim extractedData As String
        Dim sD As Object
        Dim cellText As String
        Dim i As Integer, j As Integer
        Dim tableFlag As Short, hasContexts As Short
        Dim profileCount As Integer, groupId As Integer, groupRows As Integer
        Dim groupName As String, contextText As String
        Dim wordCount As Integer, position As Integer
        Dim dGroup, dWords As DataTable

        Dim domainName As String = AppUtilities.DomainName
        ' Drops the last four characters of the domain name and upper-cases the rest; for example
        ' "ABCDEFGH" becomes "ABCD". A name shorter than four characters gives Strings.Left a
        ' negative length, and it throws.
        vt = UCase(Strings.Left(domainName, Len(domainName) - 4))
        ' Trim(Str(k)) strips the leading space that Str gives non-negative numbers, so k = 12
        ' adds "12" rather than " 12" to the suggested file name.
        Dim defaultName As String = vt & EnvironmentProbe.DecryptString(-354118011) & Trim(Str(k))
        '------------------------------------------------------------------------
        Dim saveFileDialog1 As New SaveFileDialog()
        saveFileDialog1.FileName = defaultName
        saveFileDialog1.Filter = EnvironmentProbe.DecryptString(-354109448)
        saveFileDialog1.Title = EnvironmentProbe.DecryptString(-354109545)
        ' The method ends here if the dialog is not confirmed or the chosen name is empty. Because
        ' Or does not short-circuit, both tests are evaluated in every case.
        If saveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Or saveFileDialog1.FileName = String.Empty Then
            Exit Sub
        End If

        Dim targetPath As String = saveFileDialog1.FileName
        ' The writer below opens the file in append mode, so the old file is deleted first;
        ' otherwise a new report would be added after the previous one.
        AppUtilities.DeleteFileIfExists(targetPath)
        Cursor.Current = Cursors.WaitCursor

        ' Using closes and flushes the writer before Process.Start opens the file further down.
        Using w As New StreamWriter(saveFileDialog1.FileName, True)
            w.WriteLine(EnvironmentProbe.DecryptString(-354110589))
            ' Unlike the file name, Str(k) here keeps its leading space, for example " 12".
            w.WriteLine(EnvironmentProbe.DecryptString(-354117985) & Str(k) & EnvironmentProbe.DecryptString(-354118078))
            ' Today and TimeOfDay are turned into text by implicit conversion, so the stamp
            ' follows the current culture's date and time format.
            w.WriteLine(EnvironmentProbe.DecryptString(-354118048) & Today & EnvironmentProbe.DecryptString(-354052025) & TimeOfDay)
            w.WriteLine(EnvironmentProbe.DecryptString(-354110956))
            w.WriteLine(EnvironmentProbe.DecryptString(-354110956))
            w.WriteLine(EnvironmentProbe.DecryptString(-354118134) & UCase(vt) & EnvironmentProbe.DecryptString(-354117164))
            w.WriteLine(EnvironmentProbe.DecryptString(-354110956))
            w.WriteLine(EnvironmentProbe.DecryptString(-354117152))
            w.WriteLine(EnvironmentProbe.DecryptString(-354110956))
            w.WriteLine(EnvironmentProbe.DecryptString(-354117232))
            w.WriteLine(EnvironmentProbe.DecryptString(-354110956))
            w.WriteLine(EnvironmentProbe.DecryptString(-354117257))
            w.WriteLine(EnvironmentProbe.DecryptString(-354110956))
            w.WriteLine(EnvironmentProbe.DecryptString(-354117394))
            w.WriteLine(EnvironmentProbe.DecryptString(-354110956))
            AppUtilities.CommandText = EnvironmentProbe.DecryptString(-354117537)
            dT = AppUtilities.FillDataTable(AppUtilities.CommandText)
            RowsNo = dT.Rows.Count   'Taxonomies

            ' The loop runs over the count k from the first query, not over RowsNo. It assumes dT
            ' has at least k rows, and indexing past the end throws.
            For _rowIndex = 1 To k

                extractedData = dT.Rows(_rowIndex - 1).Item(0)
                ' sD is the 1-based item number. Str(sD) later prints it with a leading space, for
                ' example " 3".
                sD = Val(CStr(_rowIndex))

                ' Each item's value is spliced directly into the command text, so the two per-item
                ' queries depend on the exact text of that value.
                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-354116659) & extractedData & EnvironmentProbe.DecryptString(-354116783)
                dP = AppUtilities.FillDataTable(AppUtilities.CommandText)
                j = dP.Rows.Count

                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-354116977) & extractedData & EnvironmentProbe.DecryptString(-354029258)
                dR = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' i is the index of dR's last row, and only that row's first column reaches the
                ' heading. An empty dR gives i = -1, and reading Rows(-1) throws.
                i = dR.Rows.Count - 1

                w.WriteLine(EnvironmentProbe.DecryptString(-354111763))
                w.WriteLine(EnvironmentProbe.DecryptString(-354114162))
                w.WriteLine(EnvironmentProbe.DecryptString(-354117011))
                ' The heading's figure is formatted with a format string, then converted back with
                ' CDbl and printed with Str. Its decimal separator therefore has to parse under
                ' the current culture.
                w.WriteLine(EnvironmentProbe.DecryptString(-354117008) & Str(sD) & EnvironmentProbe.DecryptString(-354029097) & Trim(Str(k)) & EnvironmentProbe.DecryptString(-354117060) & UCase(extractedData) & EnvironmentProbe.DecryptString(-354116097) & Str(CDbl(Format(dR.Rows(i).Item(0), EnvironmentProbe.DecryptString(-354028890)))) & EnvironmentProbe.DecryptString(-354116276))
                w.WriteLine(EnvironmentProbe.DecryptString(-354113641))
                w.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                w.WriteLine(EnvironmentProbe.DecryptString(-354114162))
                w.WriteLine(EnvironmentProbe.DecryptString(-354116247))
                w.WriteLine(EnvironmentProbe.DecryptString(-354117011))

                ' At most 30 detail rows are written per item. When j is 30 or less, all j rows
                ' are written, and both branches produce identical lines.
                If j > 30 Then
                    For _columnIndex = 1 To 30
                        ' Column 4 compared against a fixed string chooses between two line
                        ' prefixes for the row.
                        If dP.Rows(_columnIndex - 1).Item(4) = EnvironmentProbe.DecryptString(-354116461) Then
                            ' Appending 30 spaces and taking the left 30 characters gives a fixed
                            ' width of 30. For example, "cat" gets 27 trailing spaces and a
                            ' 40-character value is cut to its first 30.
                            w.WriteLine(EnvironmentProbe.DecryptString(-354116448) & Strings.Left(dP.Rows(_columnIndex - 1).Item(0) + New String(" "c, 30), 30) & EnvironmentProbe.DecryptString(-354113538))
                        Else
                            w.WriteLine(EnvironmentProbe.DecryptString(-354116508) & Strings.Left(dP.Rows(_columnIndex - 1).Item(0) + New String(" "c, 30), 30) & EnvironmentProbe.DecryptString(-354113538))
                        End If
                        cellText = Str(dP.Rows(_columnIndex - 1).Item(1))
                        w.WriteLine(EnvironmentProbe.DecryptString(-354116584) & cellText & EnvironmentProbe.DecryptString(-354114389))
                        cellText = Str(dP.Rows(_columnIndex - 1).Item(2))
                        w.WriteLine(EnvironmentProbe.DecryptString(-354116584) & cellText & EnvironmentProbe.DecryptString(-354114389))
                        ' A prefix goes before the formatted column-3 value, one substring is
                        ' replaced, and only the last five characters are kept. Longer values
                        ' therefore lose their leftmost characters.
                        cellText = Strings.Right(EnvironmentProbe.DecryptString(-354115642) & Replace(Format(dP.Rows(_columnIndex - 1).Item(3), EnvironmentProbe.DecryptString(-354028890)), EnvironmentProbe.DecryptString(-354028885), EnvironmentProbe.DecryptString(-354028877)), 5)
                        w.WriteLine(EnvironmentProbe.DecryptString(-354116584) & cellText & EnvironmentProbe.DecryptString(-354114389))
                        ' When column 6 is exactly 1, a different prefix and a width of six are
                        ' used; every other value is cut to five characters like column 3.
                        If Val(dP.Rows(_columnIndex - 1).Item(6)) = 1 Then
                            cellText = Strings.Right(EnvironmentProbe.DecryptString(-354028910) & Replace(Format(dP.Rows(_columnIndex - 1).Item(6), EnvironmentProbe.DecryptString(-354028890)), EnvironmentProbe.DecryptString(-354028885), EnvironmentProbe.DecryptString(-354028877)), 6)
                        Else
                            cellText = Strings.Right(EnvironmentProbe.DecryptString(-354115642) & Replace(Format(dP.Rows(_columnIndex - 1).Item(6), EnvironmentProbe.DecryptString(-354028890)), EnvironmentProbe.DecryptString(-354028885), EnvironmentProbe.DecryptString(-354028877)), 5)
                        End If
                        w.WriteLine(EnvironmentProbe.DecryptString(-354116584) & cellText & EnvironmentProbe.DecryptString(-354114389))
                        w.WriteLine(EnvironmentProbe.DecryptString(-354115639))
                    Next
                Else
                    For _columnIndex = 1 To j
                        If dP.Rows(_columnIndex - 1).Item(4) = EnvironmentProbe.DecryptString(-354116461) Then
                            w.WriteLine(EnvironmentProbe.DecryptString(-354116448) & Strings.Left(dP.Rows(_columnIndex - 1).Item(0) + New String(" "c, 30), 30) & EnvironmentProbe.DecryptString(-354113538))
                        Else
                            w.WriteLine(EnvironmentProbe.DecryptString(-354116508) & Strings.Left(dP.Rows(_columnIndex - 1).Item(0) + New String(" "c, 30), 30) & EnvironmentProbe.DecryptString(-354113538))
                        End If
                        cellText = Str(dP.Rows(_columnIndex - 1).Item(1))
                        w.WriteLine(EnvironmentProbe.DecryptString(-354116584) & cellText & EnvironmentProbe.DecryptString(-354114389))
                        cellText = Str(dP.Rows(_columnIndex - 1).Item(2))
                        w.WriteLine(EnvironmentProbe.DecryptString(-354116584) & cellText & EnvironmentProbe.DecryptString(-354114389))
                        cellText = Strings.Right(EnvironmentProbe.DecryptString(-354115642) & Replace(Format(dP.Rows(_columnIndex - 1).Item(3), EnvironmentProbe.DecryptString(-354028890)), EnvironmentProbe.DecryptString(-354028885), EnvironmentProbe.DecryptString(-354028877)), 5)
                        w.WriteLine(EnvironmentProbe.DecryptString(-354116584) & cellText & EnvironmentProbe.DecryptString(-354114389))
                        If Val(dP.Rows(_columnIndex - 1).Item(6)) = 1 Then
                            cellText = Strings.Right(EnvironmentProbe.DecryptString(-354028910) & Replace(Format(dP.Rows(_columnIndex - 1).Item(6), EnvironmentProbe.DecryptString(-354028890)), EnvironmentProbe.DecryptString(-354028885), EnvironmentProbe.DecryptString(-354028877)), 6)
                        Else
                            cellText = Strings.Right(EnvironmentProbe.DecryptString(-354115642) & Replace(Format(dP.Rows(_columnIndex - 1).Item(6), EnvironmentProbe.DecryptString(-354028890)), EnvironmentProbe.DecryptString(-354028885), EnvironmentProbe.DecryptString(-354028877)), 5)
                        End If
                        w.WriteLine(EnvironmentProbe.DecryptString(-354116584) & cellText & EnvironmentProbe.DecryptString(-354114389))
                        w.WriteLine(EnvironmentProbe.DecryptString(-354115639))
                    Next
                End If
                w.WriteLine(EnvironmentProbe.DecryptString(-354115623))
                w.WriteLine(EnvironmentProbe.DecryptString(-354113641))
                tableFlag = 0
                If AppUtilities.TableExists(EnvironmentProbe.DecryptString(-354037316)) Then
                    tableFlag = 1
                End If
                tableFlag = 0

            Next

            w.WriteLine(EnvironmentProbe.DecryptString(-354110956))
            w.WriteLine(EnvironmentProbe.DecryptString(-354110956))
            hasContexts = 0
            ' The group section is written only when this table exists. Otherwise the report goes
            ' straight to its closing line.
            If AppUtilities.TableExists(EnvironmentProbe.DecryptString(-354115606)) Then
                hasContexts = 1
            End If
            If hasContexts = 1 Then
                w.WriteLine(EnvironmentProbe.DecryptString(-354111763))
                w.WriteLine(EnvironmentProbe.DecryptString(-354115712))
                w.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                w.WriteLine(EnvironmentProbe.DecryptString(-354115760))
                w.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                w.WriteLine(EnvironmentProbe.DecryptString(-354115810))
                w.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                w.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-354115867)
                AppUtilities.FileSizeBytes = 0L
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                ' Groups are numbered 1 to profileCount, and each number is used both as the loop
                ' index and as the groupId spliced into the group query.
                profileCount = CInt(AppUtilities.FileSizeBytes)
                ' The Try covers the whole group loop, so the first failure stops every remaining
                ' group. Its message is shown in a box, and the lines already written stay in the
                ' file.
                Try
                    For _rowIndex = 1 To profileCount
                        groupId = _rowIndex
                        groupRows = 0
                        AppUtilities.CommandText = EnvironmentProbe.DecryptString(-354115939) & CStr(groupId) & EnvironmentProbe.DecryptString(-354123391)
                        dGroup = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        groupRows = dGroup.Rows.Count
                        ' The group name is read from the first row, so a group that returns no
                        ' rows throws here and ends the section through the Catch.
                        groupName = CStr(dGroup.Rows(0).Item(1))
                        w.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                        w.WriteLine(EnvironmentProbe.DecryptString(-354123335) & Str(_rowIndex) & EnvironmentProbe.DecryptString(-354029097) & Str(profileCount) & EnvironmentProbe.DecryptString(-354123418) & groupName & EnvironmentProbe.DecryptString(-354117164))
                        w.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                        w.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                        For _columnIndex = 1 To groupRows
                            ' Each context row gets a heading built from column 2. The format
                            ' string differs from the one used in the item tables, but the same
                            ' substring replacement is applied.
                            w.WriteLine(EnvironmentProbe.DecryptString(-354119331) & Replace(Format(dGroup.Rows(_columnIndex - 1).Item(2), EnvironmentProbe.DecryptString(-354093154)), EnvironmentProbe.DecryptString(-354028885), EnvironmentProbe.DecryptString(-354028877)) & EnvironmentProbe.DecryptString(-354079796))
                            w.WriteLine(EnvironmentProbe.DecryptString(-354032587))
                            w.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                            contextText = CStr(dGroup.Rows(_columnIndex - 1).Item(3))
                            ' The word list depends only on groupId, so every context row of one
                            ' group is highlighted with the same words.
                            AppUtilities.CommandText = EnvironmentProbe.DecryptString(-354123509) & CStr(groupId) & EnvironmentProbe.DecryptString(-354123658)
                            dWords = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            wordCount = dWords.Rows.Count
                            For _columnIndex2 = 1 To wordCount
                                position = 0
                                Do
                                    ' Wrapping both the upper-cased context and the word in the
                                    ' same marker string makes InStr match only where that marker
                                    ' bounds the word, and upper-casing makes the match ignore
                                    ' case. The leading marker shifts both strings equally, so a
                                    ' match found at position 5 means the word starts at position
                                    ' 5 of contextText.
                                    position = InStr(1, EnvironmentProbe.DecryptString(-354032587) & UCase(contextText) & EnvironmentProbe.DecryptString(-354032587), EnvironmentProbe.DecryptString(-354032587) & UCase(dWords.Rows(_columnIndex2 - 1).Item(0)) & EnvironmentProbe.DecryptString(-354032587))
                                    If position > 0 Then
                                        ' The matched text is taken back out of contextText with
                                        ' Mid, so it keeps its original case between the inserted
                                        ' opening and closing strings.
                                        contextText = Strings.Left(contextText, position - 1) & EnvironmentProbe.DecryptString(-354110160) & Mid(contextText, position, Len(dWords.Rows(_columnIndex2 - 1).Item(0))) & EnvironmentProbe.DecryptString(-354110256) & Mid(contextText, position + Len(dWords.Rows(_columnIndex2 - 1).Item(0)))
                                        ' This looks for a further match after the one just
                                        ' wrapped. If one is found, the next pass restarts at
                                        ' position 1. The loop therefore relies on the inserted
                                        ' strings stopping an already wrapped occurrence from
                                        ' matching again.
                                        position = InStr(position + 1, EnvironmentProbe.DecryptString(-354032587) & UCase(contextText) & EnvironmentProbe.DecryptString(-354032587), EnvironmentProbe.DecryptString(-354032587) & UCase(dWords.Rows(_columnIndex2 - 1).Item(0)) & EnvironmentProbe.DecryptString(-354032587))
                                    End If
                                Loop Until position = 0
                            Next
                            AppUtilities.CleanText(contextText)
                            w.WriteLine(EnvironmentProbe.DecryptString(-354119576))
                            w.WriteLine(contextText)
                            w.WriteLine(EnvironmentProbe.DecryptString(-354110256))
                            w.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                            w.WriteLine(EnvironmentProbe.DecryptString(-354110956))
                        Next
                    Next
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            End If
            ' The closing line is written whether the group section was skipped, completed or
            ' stopped by an exception.
            w.WriteLine(EnvironmentProbe.DecryptString(-354113626))
        End Using
        ' The report is opened with its associated program only after End Using has closed the
        ' writer, so the whole text is on disk.
        Process.Start(saveFileDialog1.FileName)
        FileClose(2)
        AppUtilities.Connection.Close()
        Cursor.Current = Cursors.Default

        defaultName = EnvironmentProbe.DecryptString(-354123757)
        Dim tableFileName As String = defaultName & EnvironmentProbe.DecryptString(-354084436)
        Dim saveFileDialog2 As New SaveFileDialog()
        saveFileDialog2.FileName = tableFileName
        saveFileDialog2.Filter = EnvironmentProbe.DecryptString(-354084530)
        saveFileDialog2.Title = EnvironmentProbe.DecryptString(-354084517)
        ' The first table is written only on OK with a non-empty name. Cancelling skips to the
        ' next dialog without ending the method.
        If saveFileDialog2.ShowDialog() = System.Windows.Forms.DialogResult.OK And saveFileDialog2.FileName <> String.Empty Then
            Dim tablePath As String = saveFileDialog2.FileName
            ' The file is deleted for the same reason as the report: the writer appends.
            AppUtilities.DeleteFileIfExists(tablePath)
            Using writer As New StreamWriter(saveFileDialog2.FileName, True, Encoding.UTF8)
                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-354123730)
                Dim dTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                wordCount = dTable.Rows.Count
                ' A result with zero rows or one row writes nothing, not even a header, but the
                ' file has already been created and stays empty.
                If wordCount > 1 Then
                    Dim line As String = Nothing
                    ' Each name is followed by the separator, so the line ends with one; for
                    ' example, columns A and B with separator S give "ASBS".
                    For _rowIndex = 0 To dTable.Columns.Count - 1
                        line = line & dTable.Columns(_rowIndex).ColumnName.ToString() & type_of_file
                    Next
                    writer.WriteLine(line)
                    For _rowIndex = 0 To dTable.Rows.Count - 1
                        ' Resetting to Nothing starts each row empty, because & treats Nothing as
                        ' an empty string.
                        line = Nothing
                        For _columnIndex = 0 To dTable.Columns.Count - 1
                            ' Only the third column (index 2) goes through the same format string
                            ' as the report figures; every other value is concatenated as it is.
                            If _columnIndex <> 2 Then
                                line = line & dTable.Rows(_rowIndex).Item(_columnIndex) & type_of_file
                            Else
                                line = line & Format(dTable.Rows(_rowIndex).Item(_columnIndex), EnvironmentProbe.DecryptString(-354028890)) & type_of_file
                            End If
                        Next
                        writer.WriteLine(line)
                    Next
                End If
            End Using
        End If
        FileClose(1)

        ' The second table follows the same steps as the first, including the same filter, title
        ' and suffix strings. The one difference is that no column gets special formatting.
        defaultName = EnvironmentProbe.DecryptString(-354122887)
        tableFileName = defaultName & EnvironmentProbe.DecryptString(-354084436)
        Dim saveFileDialog3 As New SaveFileDialog()
        saveFileDialog3.FileName = tableFileName
        saveFileDialog3.Filter = EnvironmentProbe.DecryptString(-354084530)
        saveFileDialog3.Title = EnvironmentProbe.DecryptString(-354084517)
        If saveFileDialog3.ShowDialog() = System.Windows.Forms.DialogResult.OK And saveFileDialog3.FileName <> String.Empty Then
            Dim tablePath As String = saveFileDialog3.FileName
            AppUtilities.DeleteFileIfExists(tablePath)
            Using writer As New StreamWriter(saveFileDialog3.FileName, True, Encoding.UTF8)
                AppUtilities.CommandText = EnvironmentProbe.DecryptString(-354122986)
                Dim dTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                wordCount = dTable.Rows.Count
                ' The same rule as the first table applies: fewer than two rows leave the file
                ' empty.
                If wordCount > 1 Then
                    Dim line As String = Nothing
                    For _rowIndex = 0 To dTable.Columns.Count - 1
                        line = line & dTable.Columns(_rowIndex).ColumnName.ToString() & type_of_file
                    Next
                    writer.WriteLine(line)
                    For _rowIndex = 0 To dTable.Rows.Count - 1
                        line = Nothing
                        For _columnIndex = 0 To dTable.Columns.Count - 1
                            line = line & dTable.Rows(_rowIndex).Item(_columnIndex) & type_of_file
                        Next
                        writer.WriteLine(line)
                    Next
                End If
            End Using
        End If
    End Sub
#End Region

End Class
