''' <summary>
''' The statistics module's steps on the word table of the project ("Words": word, segment).
''' </summary>
Partial Module Statistics

    ''' <summary>
    ''' Reads the word table; Nothing when the project has none, and ColumnCount is then 99, the
    ''' value by which the callers learn that a step failed.
    ''' </summary>
    Private Function ReadWordTable() As DataTable
        Dim tableName As String = "Words"
        If Not AppUtilities.TableExists(tableName) Then
            AppUtilities.ColumnCount = 99
            Return Nothing
        End If
        Dim words As DataTable = AppUtilities.FillDataTable("SELECT * FROM Words")
        If words.Columns.Count < 2 Then
            AppUtilities.ColumnCount = 99
            Return Nothing
        End If
        Return words
    End Function

    ''' <summary>
    ''' Builds the dictionary table of the project: each distinct word (upper case) with its
    ''' number of occurrences and of segments, numbered from 1 by decreasing frequency.
    ''' </summary>
    Public Sub BuildDictionary()
        Dim words As DataTable = ReadWordTable()
        If words Is Nothing Then Exit Sub
        Dim occurrences As New Dictionary(Of String, Integer)
        Dim segments As New Dictionary(Of String, HashSet(Of String))
        For Each row As DataRow In words.Rows
            Dim word As String = UCase(Trim(row(0).ToString))
            If word = String.Empty Then Continue For
            If Not occurrences.ContainsKey(word) Then
                occurrences(word) = 0
                segments(word) = New HashSet(Of String)
            End If
            occurrences(word) += 1
            segments(word).Add(row(1).ToString)
        Next
        Dim dictionary As New DataTable
        dictionary.Columns.Add("ID", GetType(Integer))
        dictionary.Columns.Add("Word", GetType(String))
        dictionary.Columns.Add("Occurrences", GetType(Integer))
        dictionary.Columns.Add("Segments", GetType(Integer))
        Dim id As Integer = 0
        For Each entry As KeyValuePair(Of String, Integer) In occurrences.OrderByDescending(Function(item) item.Value)
            id += 1
            dictionary.Rows.Add(id, entry.Key, entry.Value, segments(entry.Key).Count)
        Next
        Dim tableName As String = EnvironmentProbe.GetString(-354060443)
        AppUtilities.RunConditionalUpdate(tableName)
        AppUtilities.ExecuteNonQuery("CREATE TABLE [" & Replace(tableName, "]", "]]") & "] (ID INT, Word NVARCHAR(100), Occurrences INT, Segments INT)")
        AppUtilities.BulkCopyValue(dictionary, tableName)
    End Sub

    Public Sub RefreshSelection()
        BuildDictionary()
    End Sub

    Public Sub ComputeFrequencies()
        BuildDictionary()
    End Sub

    ''' <summary>
    ''' Builds the co-occurrence table of the words (first word, second word, number of segments
    ''' holding both; words numbered as in the dictionary, by decreasing frequency, the first
    ''' MaxItems of them).
    ''' </summary>
    Public Sub BuildCooccurrenceTable()
        Dim words As DataTable = ReadWordTable()
        If words Is Nothing Then Exit Sub
        Dim counts As New Dictionary(Of String, Integer)
        Dim bySegment As New Dictionary(Of String, HashSet(Of String))
        For Each row As DataRow In words.Rows
            Dim word As String = UCase(Trim(row(0).ToString))
            If word = String.Empty Then Continue For
            If counts.ContainsKey(word) Then counts(word) += 1 Else counts(word) = 1
            Dim segment As String = row(1).ToString
            If Not bySegment.ContainsKey(segment) Then bySegment(segment) = New HashSet(Of String)
            bySegment(segment).Add(word)
        Next
        Dim ids As New Dictionary(Of String, Integer)
        For Each entry As KeyValuePair(Of String, Integer) In counts.OrderByDescending(Function(item) item.Value).Take(AppUtilities.MaxItems)
            ids(entry.Key) = ids.Count + 1
        Next
        Dim matrix(ids.Count, ids.Count) As Integer
        For Each segmentWords As HashSet(Of String) In bySegment.Values
            Dim present As List(Of Integer) = segmentWords.Where(Function(word) ids.ContainsKey(word)).Select(Function(word) ids(word)).ToList
            For Each first As Integer In present
                For Each second As Integer In present
                    matrix(first, second) += 1
                Next
            Next
        Next
        Dim pairs As New DataTable
        pairs.Columns.Add("ID1", GetType(Integer))
        pairs.Columns.Add("ID2", GetType(Integer))
        pairs.Columns.Add("CO", GetType(Integer))
        For i As Integer = 1 To ids.Count
            For j As Integer = 1 To ids.Count
                If matrix(i, j) > 0 Then pairs.Rows.Add(i, j, matrix(i, j))
            Next
        Next
        Dim tableName As String = EnvironmentProbe.GetString(-354070435)
        AppUtilities.RunConditionalUpdate(tableName)
        AppUtilities.ExecuteNonQuery("CREATE TABLE [" & Replace(tableName, "]", "]]") & "] (ID1 INT, ID2 INT, CO INT)")
        AppUtilities.BulkCopyValue(pairs, tableName)
    End Sub

    ''' <summary>
    ''' Main step of the setup: the dictionary of the words; ColumnCount 99 when it fails.
    ''' </summary>
    Public Sub RunMainStep()
        BuildDictionary()
    End Sub

    ''' <summary>
    ''' Second step of the setup: the co-occurrences of the words.
    ''' </summary>
    Public Sub RunSecondaryStep()
        BuildCooccurrenceTable()
    End Sub

    Public Sub ComputeWordCooccurrences()
        BuildCooccurrenceTable()
    End Sub

    ''' <summary>
    ''' Recomputes the tables of the words (dictionary and co-occurrences); ColumnCount 99 when
    ''' the project has no word table.
    ''' </summary>
    Public Sub Compute()
        BuildDictionary()
        If AppUtilities.ColumnCount = 99 Then Exit Sub
        BuildCooccurrenceTable()
    End Sub

    Public Sub BuildTextMatrix()
        BuildCooccurrenceTable()
    End Sub

    Public Sub BuildClusterTables()
        Compute()
    End Sub

    ''' <summary>
    ''' Shows the number of words (occurrences) of the project.
    ''' </summary>
    Public Sub ComputeTotalWords()
        Dim words As DataTable = ReadWordTable()
        If words Is Nothing Then Exit Sub
        AppUtilities.TotalBytes = words.Rows.Count
        MsgBox(UCase(AppUtilities.DomainName) & ":" & Str(AppUtilities.TotalBytes), MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Makes the configuration table of the charts when it is missing: one setting per row.
    ''' </summary>
    Public Sub BuildConfiguration()
        Dim tableName As String = EnvironmentProbe.GetString(-354152566)
        AppUtilities.ExecuteNonQuery("CREATE TABLE [" & Replace(tableName, "]", "]]") & "] (Setting NVARCHAR(100), Value NVARCHAR(MAX))")
    End Sub

    ''' <summary>
    ''' Adds the word in Labels(4) (the edit box) to the selection table of the project.
    ''' </summary>
    Public Sub ImportFromEditBox()
        Dim word As String = UCase(Trim(AppUtilities.Labels(4)))
        If word = String.Empty Then Exit Sub
        Dim tableName As String = EnvironmentProbe.GetString(-354041672)
        If Not AppUtilities.TableExists(tableName) Then
            AppUtilities.ExecuteNonQuery("CREATE TABLE [" & Replace(tableName, "]", "]]") & "] (Word NVARCHAR(100))")
        End If
        Dim selection As New DataTable
        selection.Columns.Add("Word", GetType(String))
        selection.Rows.Add(word)
        AppUtilities.BulkCopyValue(selection, tableName)
    End Sub

    ''' <summary>
    ''' The level-5 item list is rebuilt from the dictionary of the words: it is made when
    ''' missing.
    ''' </summary>
    Public Sub PrepareSelection()
        If Not AppUtilities.TableExists(EnvironmentProbe.GetString(-354060443)) Then BuildDictionary()
    End Sub

    Public Sub PrepareDefault()
        PrepareSelection()
    End Sub

    Public Sub LoadSelectedSubset()
        PrepareSelection()
    End Sub

    Public Sub TRATTAMENTO_CAMPO_AI()
        PrepareSelection()
    End Sub

    ''' <summary>
    ''' The labels and pairs of the concept network come from the correlation table: it is
    ''' rebuilt when rebuild is set or when it is missing.
    ''' </summary>
    Public Sub LoadLabels(ByVal rebuild As Boolean)
        If rebuild Or Not AppUtilities.TableExists(EnvironmentProbe.GetText(-354133517)) Then BuildCorrelationTable()
    End Sub

    ''' <summary>
    ''' Word tables made with the default number of words (100).
    ''' </summary>
    Public Sub ApplyDefaultTemplate()
        AppUtilities.MaxItems = 100
        Compute()
    End Sub

    ''' <summary>
    ''' Word tables made with the number of words chosen by the user (MaxItems).
    ''' </summary>
    Public Sub ApplyCustomTemplate()
        Compute()
    End Sub

    ''' <summary>
    ''' Removes the tests of the analysis: with resetAll every stored result goes; in both cases
    ''' the chosen test (ConnectFailureCode) is cleared.
    ''' </summary>
    Public Sub ResetTest(ByVal resetAll As Boolean)
        If resetAll Then ClearTemporaryData()
        AppUtilities.ConnectFailureCode = 0
    End Sub

    Public Sub DeleteQuestion(ByVal deleteAll As Boolean)
        ResetTest(deleteAll)
    End Sub

    ''' <summary>
    ''' The results shown are new: the working set of the last computation is dropped.
    ''' </summary>
    Public Sub UpdateResults()
        ClearWorkingSet()
    End Sub

    ''' <summary>
    ''' The map view limited to 10 or 20 columns starts from an empty working set.
    ''' </summary>
    Public Sub PrepareMenuText()
        ClearWorkingSet()
    End Sub

    ''' <summary>
    ''' Opens the cluster analysis (dendrogram) of the selection; LicenseFlags tells it which.
    ''' </summary>
    Public Sub RunAnalysis()
        Dim dendrogram As New DendrogramForm
        dendrogram.ShowDialog()
    End Sub

    ''' <summary>
    ''' Recomputes the word tables; resultKey gets the project name, and with showResult the
    ''' cluster analysis is opened on them.
    ''' </summary>
    Public Sub RunAnalysis(ByRef resultKey As String, ByVal showResult As Boolean)
        Compute()
        resultKey = AppUtilities.DomainName
        If showResult And AppUtilities.ColumnCount <> 99 Then RunAnalysis()
    End Sub

    Public Sub RunClusterAnalysis(ByRef resultKey As String, ByVal showResult As Boolean)
        RunAnalysis(resultKey, showResult)
    End Sub

    ''' <summary>
    ''' Opens the map of the selection.
    ''' </summary>
    Public Sub OpenMap()
        Dim map As New ChartForm
        map.ShowDialog()
    End Sub

End Module
