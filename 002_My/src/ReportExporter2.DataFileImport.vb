' Imports a delimited text file into a database table and then checks the imported data against
' several limits, stopping at the first check that fails. ImportDataFile gets the file from a
' dialog or from Labels(60) and makes sure it has a byte-order mark. It validates every line in
' one pass, then reads the file again into a DataTable that is bulk-copied to the table tested at
' the start. After the copy it runs a fixed series of updates and commands through AppUtilities,
' numbers the distinct names and checks several counts. Failures show a message chosen by
' AppUtilities.FileTypeCode where one applies, and every early exit jumps to endalfa.
Partial Module ReportExporter2

    ''' <summary>
    ''' Runs the whole import as one straight procedure, and each failing check leaves through GoTo
    ''' endalfa rather than Return, so code added after a check runs only when that check passed.
    ''' User cancels and failed checks set AppUtilities.LeftMargin to 99, while a full run keeps the
    ''' value LeftMargin had on entry, so its value after the call tells the two apart.
    ''' </summary>
    Public Sub ImportDataFile()
        Dim separatorPos As Short, markPosB As Short, slashPos As Short
        Dim dialogTitle As String, textLine As String, dialogFilter As String
        Dim folderPath As String, extension As String, extensionText As String
        Dim checkPassed As Short
        Dim markPosA As Short, nextSeparatorPos As Short, markPosC As Short
        Dim reason As String = Nothing, shortVariableName As String = Nothing
        Dim answer As Object = Nothing, selectedFile As Object
        Dim filePath As String
        Dim index As Integer
        Dim found As Short = 0
        ' found records whether this table already exists before anything is imported; the same
        ' name is used again as the bulk-copy target further down.
        Dim tableName As String = EnvironmentProbe.GetText(-354067612)
        If AppUtilities.TableExists(tableName) Then found = 1

        Dim askFirst As Boolean
        ' The question is asked only when the table exists and LeftMargin is 1; in every other
        ' case that table is passed to RunConditionalUpdate and the import goes ahead without
        ' asking.
        askFirst = found = 1 And AppUtilities.LeftMargin = 1
        If askFirst = True Then
            ' With a FileTypeCode outside 1 to 4 no box is shown and answer stays Nothing, which
            ' does not compare equal to MsgBoxResult.No, so the import continues as if Yes had
            ' been chosen.
            Select Case AppUtilities.FileTypeCode
                Case 1 : answer = MsgBox(EnvironmentProbe.GetText(-353549469) + AppUtilities.Messages(1210), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                Case 2 : answer = MsgBox(EnvironmentProbe.GetText(-353549522) + AppUtilities.Messages(1210), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                Case 3 : answer = MsgBox(EnvironmentProbe.GetText(-353549586) + AppUtilities.Messages(1210), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                Case 4 : answer = MsgBox(EnvironmentProbe.GetText(-353549643) + AppUtilities.Messages(1210), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
            End Select

            ' The colons keep both statements inside the single-line If, so LeftMargin is set and
            ' the jump taken only on No.
            If answer = MsgBoxResult.No Then AppUtilities.LeftMargin = 99 : GoTo endalfa
        Else
            tableName = EnvironmentProbe.GetText(-354067612) : AppUtilities.RunConditionalUpdate(tableName)
        End If

        dialogTitle = UCase(AppUtilities.Messages(1516)) : dialogFilter = AppUtilities.Messages(1515)

        Dim openDialog As New OpenFileDialog
        ' When the last seven characters of Labels(60) match the fixed text, Labels(60) itself is
        ' the path and no dialog is shown; the same test later decides whether the 30-line minimum
        ' applies.
        If Right(AppUtilities.Labels(60), 7) <> EnvironmentProbe.GetText(-354032701) Then
            openDialog.Filter = dialogFilter : openDialog.Title = dialogTitle
            If openDialog.ShowDialog <> DialogResult.OK Or openDialog.FileName = String.Empty Then AppUtilities.LeftMargin = 99 : GoTo endalfa
            selectedFile = openDialog.FileName : filePath = openDialog.FileName
        Else : selectedFile = AppUtilities.Labels(60) : filePath = AppUtilities.Labels(60)
        End If

        ' A file without a byte-order mark is converted to UTF-8 first, because both readers below
        ' open it as UTF-8; if the conversion fails the import stops.
        If Not AppUtilities.HasByteOrderMark(selectedFile) Then
            If Not AppUtilities.ConvertFileToUtf8(selectedFile) Then
                checkPassed = 0 : Cursor.Current = Cursors.Default : AppUtilities.LeftMargin = 99 : GoTo endalfa
            End If
        End If

        slashPos = 0
        ' Scans backwards so slashPos ends on the last occurrence of the one-character text.
        ' folderPath takes everything before it and extension everything after it, upper-cased:
        ' with that character at position 10 of a 20-character path, folderPath holds characters 1
        ' to 9 and extension the last 10.
        For index = Len(selectedFile) To 1 Step -1
            If Mid(selectedFile, index, 1) = EnvironmentProbe.GetText(-354318697) Then
                slashPos = index : Exit For
            End If
        Next
        folderPath = Left(selectedFile, slashPos - 1)
        extension = UCase(Right(selectedFile, Len(selectedFile) - Len(folderPath) - 1))
        extensionText = extension

        ' The user confirms the chosen file by its upper-cased trailing part; No cancels.
        answer = MsgBox(AppUtilities.Messages(296) + EnvironmentProbe.GetText(-354108159) + extensionText + EnvironmentProbe.GetText(-353513673), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)

        If answer = MsgBoxResult.No Then AppUtilities.LeftMargin = 99 : GoTo endalfa

        ' ReadAllText loads the whole file only to test for zero length; an empty file gets a
        ' type-specific message and cancels.
        If IO.File.ReadAllText(selectedFile).Length = 0 Then
            Select Case AppUtilities.FileTypeCode
                Case 1 : MsgBox(EnvironmentProbe.GetText(-354328096) + extensionText + EnvironmentProbe.GetText(-354328187))
                Case 2 : MsgBox(EnvironmentProbe.GetText(-353818625) + extensionText + EnvironmentProbe.GetText(-353818741))
                Case 3 : MsgBox(EnvironmentProbe.GetText(-353818716) + extensionText + EnvironmentProbe.GetText(-353818702))
                Case 4 : MsgBox(EnvironmentProbe.GetText(-353818803) + extensionText + EnvironmentProbe.GetText(-353818792))
            End Select

            AppUtilities.LeftMargin = 99
            GoTo endalfa
        End If

        Cursor.Current = Cursors.WaitCursor
        Dim reader As New IO.StreamReader(filePath, System.Text.Encoding.UTF8)
        Dim columnMode As Short = 1
        checkPassed = 1
        Dim lineCount As Integer = 0
        ' First pass, which only validates and writes nothing. The loop ends at the first line
        ' that is empty after trimming, and at end of file too, because Trim turns the Nothing
        ' that ReadLine then returns into an empty string; lines after a blank line are not
        ' checked here.
        Do
            textLine = reader.ReadLine : textLine = Trim(textLine)
            ' A line over 150 characters stops the import at once, and the reader is closed before
            ' the jump; the message shows at most its first 200 characters.
            If Len(textLine) > 150 Then
                checkPassed = 0 : MsgBox(EnvironmentProbe.GetText(-353818764) & Left(textLine, 200), MsgBoxStyle.Critical, EnvironmentProbe.GetText(-354033533)) : reader.Close() : Cursor.Current = Cursors.Default : AppUtilities.LeftMargin = 99 : GoTo endalfa
            End If
            If textLine <> "" Then
                lineCount = lineCount + 1
                ' InStr returns 0 when a text is absent, so separatorPos 0 means the line has no
                ' separator; nextSeparatorPos is the second separator, searched from just after
                ' the first.
                markPosA = InStr(1, textLine, EnvironmentProbe.GetText(-354032587)) : markPosB = InStr(1, textLine, EnvironmentProbe.GetText(-354078516)) : separatorPos = InStr(1, textLine, EnvironmentProbe.GetText(-354084397))
                nextSeparatorPos = InStr(separatorPos + 1, textLine, EnvironmentProbe.GetText(-354084397)) : markPosC = InStr(1, textLine, EnvironmentProbe.GetText(-354095969))
                ' Each test below overwrites reason, so when a line breaks several rules the
                ' message names the last one in this order; a missing separator, tested last,
                ' always wins.
                If separatorPos = 1 Then reason = AppUtilities.Messages(1271)
                If nextSeparatorPos Then columnMode = 2
                If Right(textLine, 1) = EnvironmentProbe.GetText(-354084397) Then reason = AppUtilities.Messages(1273)
                If markPosA Then reason = AppUtilities.Messages(1274)
                If markPosB Then reason = EnvironmentProbe.GetText(-354078516)
                If markPosC Then reason = AppUtilities.Messages(1275)
                ' Each side of the first separator may hold at most 50 characters: separatorPos 51
                ' leaves 50 before it, and a 60-character line with the separator at 5 has 55
                ' after it, which is rejected.
                If separatorPos > 51 Or Len(textLine) - separatorPos > 50 Then reason = AppUtilities.Messages(1276)
                If separatorPos = 0 Then reason = AppUtilities.Messages(1277)
                ' The same conditions are repeated so that any one of them rejects the line; the
                ' message gives lineCount and the chosen reason, and Exit Do leaves the reader to
                ' be closed below.
                If separatorPos = 1 Or Right(textLine, 1) = EnvironmentProbe.GetText(-354084397) Or markPosA <> 0 Or markPosB <> 0 Or markPosC <> 0 Or _
          separatorPos > 51 Or Len(textLine) - separatorPos > 50 Or separatorPos = 0 Then
                    MsgBox(AppUtilities.Messages(618) + Trim(Str(lineCount)) + AppUtilities.Messages(45) + reason + EnvironmentProbe.GetText(-354033111), MsgBoxStyle.Critical, EnvironmentProbe.GetText(-354033533))
                    checkPassed = 0 : Exit Do
                End If
            End If
        Loop While textLine <> ""
        reader.Close()

        If checkPassed = 0 Then Cursor.Current = Cursors.Default : AppUtilities.LeftMargin = 99 : GoTo endalfa

        If Right(AppUtilities.Labels(60), 7) <> EnvironmentProbe.GetText(-354032701) Then
            ' A file chosen in the dialog must contain at least 30 non-empty lines; a path taken
            ' from Labels(60) skips this minimum.
            If lineCount < 30 Then
                checkPassed = 0
                Select Case AppUtilities.FileTypeCode
                    Case 1 : MsgBox(EnvironmentProbe.GetText(-353549699))
                    Case 2 : MsgBox(EnvironmentProbe.GetText(-353549787))
                    Case 3 : MsgBox(EnvironmentProbe.GetText(-353548851))
                    Case 4 : MsgBox(EnvironmentProbe.GetText(-353548812))
                End Select
                Cursor.Current = Cursors.Default : AppUtilities.LeftMargin = 99 : GoTo endalfa
            End If
        End If

        ' While AppUtilities.IsPaused is set these fourteen RunConditionalUpdate calls are
        ' skipped, and the import later stops right after the bulk copy.
        If Not AppUtilities.IsPaused Then                                                                  'v10.8.1.1 
            tableName = EnvironmentProbe.GetText(-354067489) : AppUtilities.RunConditionalUpdate(tableName)
            tableName = EnvironmentProbe.GetText(-354040601) : AppUtilities.RunConditionalUpdate(tableName)
            tableName = EnvironmentProbe.GetText(-354067471) : AppUtilities.RunConditionalUpdate(tableName)
            tableName = EnvironmentProbe.GetText(-354040577) : AppUtilities.RunConditionalUpdate(tableName)
            tableName = EnvironmentProbe.GetText(-354067577) : AppUtilities.RunConditionalUpdate(tableName)
            tableName = EnvironmentProbe.GetText(-354067562) : AppUtilities.RunConditionalUpdate(tableName)
            tableName = EnvironmentProbe.GetText(-354067557) : AppUtilities.RunConditionalUpdate(tableName)
            tableName = EnvironmentProbe.GetText(-354040427) : AppUtilities.RunConditionalUpdate(tableName)
            tableName = EnvironmentProbe.GetText(-354067529) : AppUtilities.RunConditionalUpdate(tableName)
            tableName = EnvironmentProbe.GetText(-354067636) : AppUtilities.RunConditionalUpdate(tableName)
            tableName = EnvironmentProbe.GetText(-354067612) : AppUtilities.RunConditionalUpdate(tableName)
            tableName = EnvironmentProbe.GetText(-354067596) : AppUtilities.RunConditionalUpdate(tableName)
            tableName = EnvironmentProbe.GetText(-354067709) : AppUtilities.RunConditionalUpdate(tableName)
            tableName = EnvironmentProbe.GetText(-354067674) : AppUtilities.RunConditionalUpdate(tableName)
        End If

        ' This command runs whether or not the updates above were skipped, before the import table
        ' is built.
        AppUtilities.CommandText = EnvironmentProbe.GetText(-353818852) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Dim importTable As New DataTable
        importTable.Columns.Add(EnvironmentProbe.GetText(-354150267)) : importTable.Columns.Add(EnvironmentProbe.GetText(-354114589)) : importTable.Columns.Add(EnvironmentProbe.GetText(-354084187))
        Dim fileReader As IO.StreamReader = Nothing
        Try
            ' Second pass over the same file, splitting on semicolons. The first line sets how
            ' many columns rawTable gets and is then added as an ordinary data row too, not used
            ' as a header.
            fileReader = New IO.StreamReader(filePath, System.Text.Encoding.UTF8)
            Dim currentLine As String = fileReader.ReadLine : Dim headerFields() As String = currentLine.Split(";"c)
            Dim rawTable As New DataTable
            For Each field As String In headerFields
                rawTable.Columns.Add(New DataColumn)
            Next
            Dim firstRow As DataRow : firstRow = rawTable.NewRow : firstRow = rawTable.NewRow
            ' Assigning an ItemArray with more values than the table has columns throws, so a
            ' later line with more fields than the first ends in the Catch below; a shorter line
            ' leaves the remaining columns at their defaults.
            firstRow.ItemArray = currentLine.Split(";"c) : rawTable.Rows.Add(firstRow)
            ' Stops at the first empty line or at end of file, since the Nothing from ReadLine
            ' compares equal to "" in Visual Basic.
            Do
                Dim newRow As DataRow : newRow = rawTable.NewRow
                currentLine = fileReader.ReadLine
                If currentLine <> "" Then
                    newRow = rawTable.NewRow : newRow.ItemArray = currentLine.Split(";"c) : rawTable.Rows.Add(newRow)
                End If
            Loop While currentLine <> ""
            For index = 0 To rawTable.Rows.Count - 1
                Dim importRow As DataRow : importRow = importTable.NewRow
                importRow(EnvironmentProbe.GetText(-354150267)) = rawTable.Rows(index)(0)
                importRow(EnvironmentProbe.GetText(-354114589)) = rawTable.Rows(index)(1)
                ' With two columns the third value is always 1; with three or more the third field
                ' is copied and any further fields are ignored. A third field equal to 0 becomes
                ' 0.01 first, so "a;b;0" imports as a, b, 0.01 and "a;b" as a, b, 1.
                If rawTable.Columns.Count = 2 Then
                    importRow(EnvironmentProbe.GetText(-354084187)) = 1
                Else
                    If rawTable.Rows(index)(2) = 0 Then rawTable.Rows(index)(2) = 0.01
                    importRow(EnvironmentProbe.GetText(-354084187)) = rawTable.Rows(index)(2)
                End If
                importTable.Rows.Add(importRow)
            Next
            ' An exception while reading or copying is shown and the import is cancelled.
            Dim targetName As String = EnvironmentProbe.GetText(-354067612) : AppUtilities.BulkCopyValue(importTable, targetName)
        Catch ex As Exception
            MsgBox(ex.ToString)
            Cursor.Current = Cursors.Default : AppUtilities.LeftMargin = 99 : GoTo endalfa
        Finally
            ' Finally runs even when the Catch leaves by GoTo, so the reader is closed on every
            ' path out of the Try.
            If fileReader IsNot Nothing Then fileReader.Close()
        End Try

        ' Leaves after the bulk copy, before any of the follow-up updates and count checks.
        If AppUtilities.IsPaused Then GoTo endalfa                                                         'v10.8.1.1 

        ' The follow-up steps run in this fixed order; the same three tables go through
        ' RunConditionalUpdate both before and after the five commands.
        tableName = EnvironmentProbe.GetText(-353552771) : AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-353552893) : AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-353552877) : AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-354067577) : AppUtilities.RunConditionalUpdate(tableName)
        AppUtilities.CommandText = EnvironmentProbe.GetText(-353818902) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.GetText(-353819095) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.GetText(-353552226) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.GetText(-353552302) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.GetText(-353818261) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        tableName = EnvironmentProbe.GetText(-353552771) : AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-353552893) : AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-353552877) : AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-354067596) : AppUtilities.RunConditionalUpdate(tableName)
        ' After ShowCountWarning, a RetryCount of 99999 stops the import; it is reset to 0 first
        ' so the value does not carry into the next call.
        ShowCountWarning()
        If AppUtilities.RetryCount = 99999 Then
            AppUtilities.RetryCount = 0
            tableName = EnvironmentProbe.GetText(-354067577) : AppUtilities.RunConditionalUpdate(tableName)
            tableName = EnvironmentProbe.GetText(-354067612) : AppUtilities.RunConditionalUpdate(tableName)
            tableName = EnvironmentProbe.GetText(-354124227) : AppUtilities.RunConditionalUpdate(tableName)
            Cursor.Current = Cursors.Default : AppUtilities.LeftMargin = 99 : GoTo endalfa
        End If

        'each variable name must exist just once
        AppUtilities.CommandText = EnvironmentProbe.GetText(-354212003) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        ' variableList is filled after the preceding command has run; each of its rows supplies
        ' one value in column 0 and gets a 1-based number from its position.
        AppUtilities.CommandText = EnvironmentProbe.GetText(-353957041)
        Dim variableList As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim variableTable As New DataTable
        variableTable.Columns.Add(EnvironmentProbe.GetText(-354079288)) : variableTable.Columns.Add(EnvironmentProbe.GetText(-354025640)) : variableTable.Columns.Add(EnvironmentProbe.GetText(-354150289))
        Dim suffix As String
        For index = 0 To variableList.Rows.Count - 1
            suffix = Nothing
            ' Rows 1 to 9 get an extra fixed text before their number, while from 10 on the number
            ' stands alone, so index 8 gives that text followed by 9 and index 9 gives 10.
            If index < 9 Then
                suffix = EnvironmentProbe.GetText(-354053509) + Format(Trim(Str(index + 1)), String.Empty)
            Else
                suffix = Format(Trim(Str(index + 1)), String.Empty)
            End If
            Dim variableRow As DataRow : variableRow = variableTable.NewRow
            ' Each row stores a fixed text plus the suffix, the value from column 0 and the
            ' 1-based number; all rows are then bulk-copied in one call.
            variableRow(EnvironmentProbe.GetText(-354079288)) = EnvironmentProbe.GetText(-354121708) + suffix
            variableRow(EnvironmentProbe.GetText(-354025640)) = variableList.Rows(index)(0) : variableRow(EnvironmentProbe.GetText(-354150289)) = index + 1
            variableTable.Rows.Add(variableRow)
        Next
        Dim variableTableName As String = EnvironmentProbe.GetText(-354067596) : AppUtilities.BulkCopyValue(variableTable, variableTableName)
        ' found is reused from here on as the flag for the per-name minimum.
        found = 0

        'minimum number of variables
        AppUtilities.CommandText = EnvironmentProbe.GetText(-353818436)
        Dim variableCounts As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        For index = 0 To variableCounts.Rows.Count - 1
            ' Column 1 holds a count for the name in column 0, and the first row below 5 is
            ' reported before the loop stops: with counts 7, 3, 2 only the second name appears in
            ' the message.
            If variableCounts.Rows(index)(1) < 5 Then found = 1 : shortVariableName = variableCounts.Rows(index)(0) : Exit For
        Next
        If found = 1 Then
            Select Case AppUtilities.FileTypeCode
                Case 1 : MsgBox(EnvironmentProbe.GetText(-353817611) + UCase(shortVariableName) + EnvironmentProbe.GetText(-353817718) + AppUtilities.Messages(686))
                Case 2 : MsgBox(EnvironmentProbe.GetText(-353817677) + UCase(shortVariableName) + EnvironmentProbe.GetText(-353817770) + AppUtilities.Messages(686))
                Case 3 : MsgBox(EnvironmentProbe.GetText(-353817729) + UCase(shortVariableName) + EnvironmentProbe.GetText(-353817825) + AppUtilities.Messages(686))
                Case 4 : MsgBox(EnvironmentProbe.GetText(-353817920) + UCase(shortVariableName) + EnvironmentProbe.GetText(-353817893) + AppUtilities.Messages(686))
            End Select
            Cursor.Current = Cursors.Default
            ' On this failure the same three tables go through RunConditionalUpdate as in the two
            ' count checks below.
            tableName = EnvironmentProbe.GetText(-354067577) : AppUtilities.RunConditionalUpdate(tableName)
            tableName = EnvironmentProbe.GetText(-354067596) : AppUtilities.RunConditionalUpdate(tableName)
            tableName = EnvironmentProbe.GetText(-354067612) : AppUtilities.RunConditionalUpdate(tableName)
            AppUtilities.LeftMargin = 99 : GoTo endalfa
        End If

        'max 50 documents
        AppUtilities.CommandText = EnvironmentProbe.GetText(-353553032) : AppUtilities.FileSizeBytes = 0 : AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        ' FileSizeBytes is reset to 0 and filled by CountRows; more than 50 cancels, so 50 passes
        ' and 51 fails.
        If AppUtilities.FileSizeBytes > 50 Then
            Select Case AppUtilities.FileTypeCode
                Case 1 : MsgBox(EnvironmentProbe.GetText(-353548902) & AppUtilities.Messages(686))
                Case 2 : MsgBox(EnvironmentProbe.GetText(-353548956) & AppUtilities.Messages(686))
                Case 3 : MsgBox(EnvironmentProbe.GetText(-353549031) & AppUtilities.Messages(686))
                Case 4 : MsgBox(EnvironmentProbe.GetText(-353549081) & AppUtilities.Messages(686))
            End Select
            tableName = EnvironmentProbe.GetText(-354067577) : AppUtilities.RunConditionalUpdate(tableName)
            tableName = EnvironmentProbe.GetText(-354067596) : AppUtilities.RunConditionalUpdate(tableName)
            tableName = EnvironmentProbe.GetText(-354067612) : AppUtilities.RunConditionalUpdate(tableName)
            Cursor.Current = Cursors.Default
            AppUtilities.LeftMargin = 99 : GoTo endalfa
        End If

        ' FileSizeBytes is reused for a second count whose lower limit depends on LeftMargin: with
        ' LeftMargin 1 at least 2 are needed, otherwise at least 3.
        AppUtilities.CommandText = EnvironmentProbe.GetText(-353817975) : AppUtilities.FileSizeBytes = 0 : AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        If AppUtilities.LeftMargin = 1 Then
            If AppUtilities.FileSizeBytes < 2 Then
                Select Case AppUtilities.FileTypeCode
                    Case 1 : MsgBox(EnvironmentProbe.GetText(-353548296) & AppUtilities.Messages(686))
                    Case 2 : MsgBox(EnvironmentProbe.GetText(-353548478) & AppUtilities.Messages(686))
                    Case 3 : MsgBox(EnvironmentProbe.GetText(-353548534) & AppUtilities.Messages(686))
                    Case 4 : MsgBox(EnvironmentProbe.GetText(-353548584) & AppUtilities.Messages(686))
                End Select
                tableName = EnvironmentProbe.GetText(-354067577) : AppUtilities.RunConditionalUpdate(tableName)
                tableName = EnvironmentProbe.GetText(-354067596) : AppUtilities.RunConditionalUpdate(tableName)
                tableName = EnvironmentProbe.GetText(-354067612) : AppUtilities.RunConditionalUpdate(tableName)
                Cursor.Current = Cursors.Default
                AppUtilities.LeftMargin = 99 : GoTo endalfa
            End If
        Else
            If AppUtilities.FileSizeBytes < 3 Then
                Select Case AppUtilities.FileTypeCode
                    Case 1 : MsgBox(EnvironmentProbe.GetText(-353817927) & AppUtilities.Messages(686))
                    Case 2 : MsgBox(EnvironmentProbe.GetText(-353818099) & AppUtilities.Messages(686))
                    Case 3 : MsgBox(EnvironmentProbe.GetText(-353817131) & AppUtilities.Messages(686))
                    Case 4 : MsgBox(EnvironmentProbe.GetText(-353817180) & AppUtilities.Messages(686))
                End Select
                tableName = EnvironmentProbe.GetText(-354067577) : AppUtilities.RunConditionalUpdate(tableName)
                tableName = EnvironmentProbe.GetText(-354067596) : AppUtilities.RunConditionalUpdate(tableName)
                tableName = EnvironmentProbe.GetText(-354067612) : AppUtilities.RunConditionalUpdate(tableName)
                Cursor.Current = Cursors.Default
                AppUtilities.LeftMargin = 99 : GoTo endalfa
            End If
        End If

        ' Only a run with LeftMargin 1 gets a completion message; with any other value the Sub
        ' ends silently after all checks pass.
        If AppUtilities.LeftMargin = 1 Then
            Select Case AppUtilities.FileTypeCode
                Case 1 : MsgBox(EnvironmentProbe.GetText(-353549151))
                Case 2 : MsgBox(EnvironmentProbe.GetText(-353549220))
                Case 3 : MsgBox(EnvironmentProbe.GetText(-353549291))
                Case 4 : MsgBox(EnvironmentProbe.GetText(-353548350))
            End Select
        End If

' Cancel paths set LeftMargin to 99 before jumping here. The IsPaused exit does not.
endalfa:
    End Sub


End Module
