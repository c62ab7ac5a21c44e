Imports System.IO
Imports System.Data.SqlClient

Partial Module DatabaseInstaller

    ''' <summary>
    ''' Makes sure the stored word list is in PendingFiles before the setup starts.
    ''' </summary>
    Sub EnsureDataLoaded()
        LoadWordList()
    End Sub

    ''' <summary>
    ''' Gives databasePath, the database file of the project in its working folder. A database
    ''' file left there by an earlier setup is kept beside it with the ending ".old", replacing
    ''' an older copy, so the new setup starts from no file.
    ''' </summary>
    Sub ArchiveOldFiles(ByRef databasePath As String)
        databasePath = AppUtilities.NetworkTimeText & AppUtilities.DomainName & ".mdf"
        Try
            If File.Exists(databasePath) Then
                AppUtilities.DeleteFileIfExists(databasePath & ".old")
                File.Move(databasePath, databasePath & ".old")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills stems(0..lastIndex) with the stem of each word of words(0..lastIndex), as the
    ''' program's Stemmer gives it. The caller falls back to the word for stems shorter than
    ''' three characters.
    ''' </summary>
    Sub ComputeWordStems(ByRef lastIndex As Long, ByRef words() As String, ByRef stems() As String)
        Dim wordStemmer As New Stemmer
        Dim i As Integer
        Dim word As String
        Dim original As String = String.Empty
        For i = 0 To CInt(lastIndex)
            word = LCase(words(i))
            wordStemmer.Stem(word, original)
            stems(i) = word
        Next
    End Sub

    ''' <summary>
    ''' Loads the segments just written to the project's AllDocS.txt file (identifier, document,
    ''' text, each followed by a tab) into the table "LINES not containing ", the working table of
    ''' the list of segments that MainForm2 edits. The table is made anew.
    ''' </summary>
    Sub ImportReportData()
        Dim segmentFile As String = AppUtilities.NetworkTimeText + AppUtilities.DomainName + "AllDocS.txt"
        Dim tableName As String = "LINES not containing "
        If Not File.Exists(segmentFile) Then Exit Sub
        Dim segments As New DataTable
        segments.Columns.Add("ID", GetType(Integer))
        segments.Columns.Add("Doc", GetType(String))
        segments.Columns.Add("Text", GetType(String))
        For Each line As String In File.ReadAllLines(segmentFile, System.Text.Encoding.UTF8)
            Dim fields() As String = line.Split(CChar(vbTab))
            If fields.Length < 3 OrElse Not IsNumeric(fields(0)) Then Continue For
            segments.Rows.Add(CInt(fields(0)), fields(1), fields(2))
        Next
        AppUtilities.CommandText = "DROP TABLE IF EXISTS [" & tableName & "]"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = "CREATE TABLE [" & tableName & "] (ID INT, Doc NVARCHAR(MAX), [Text] NVARCHAR(MAX))"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.BulkCopyValue(segments, tableName)
    End Sub

    ''' <summary>
    ''' Copies the corpus file sourcePath into the working folder as the project file
    ''' projectName. Returns the same marker the caller tests for success, or the error text.
    ''' </summary>
    Function ExportSummary(ByVal sourcePath As String, ByVal projectName As String, ByVal folder As String) As String
        Try
            Dim target As String = Path.Combine(folder, projectName)
            If Not String.Equals(Path.GetFullPath(sourcePath), Path.GetFullPath(target), StringComparison.OrdinalIgnoreCase) Then
                File.Copy(sourcePath, target, True)
            End If
            Return EnvironmentProbe.GetString(-354307434)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return ex.Message
        End Try
    End Function

End Module
