Imports System.IO

''' <summary>
''' The statistics module's reports, menu captions, working set and work tables.
''' </summary>
Partial Module Statistics

#Region " Reports of a table "

    ''' <summary>
    ''' Saves the table as a page headed by LastError, as AppUtilities.ShowDataTable does, under
    ''' reportName or, when that is empty, the project name.
    ''' </summary>
    Public Sub ShowDataTable(ByRef table As DataTable, ByRef reportName As String)
        Dim name As String = reportName
        If String.IsNullOrEmpty(name) Then name = AppUtilities.DomainName
        AppUtilities.ShowDataTable(table, name)
    End Sub

    Public Sub ShowTableReport(ByRef table As DataTable, ByRef reportName As String)
        ShowDataTable(table, reportName)
    End Sub

    Public Sub ShowTable(ByRef table As DataTable, ByRef reportName As String)
        ShowDataTable(table, reportName)
    End Sub

    Public Sub ShowResultTable(ByRef table As DataTable, ByRef reportName As String)
        ShowDataTable(table, reportName)
    End Sub

    Public Sub ShowSummaryTable(ByRef table As DataTable, ByRef reportName As String)
        ShowDataTable(table, reportName)
    End Sub

    Public Sub ShowFactorTable(ByRef table As DataTable, ByRef reportName As String)
        ShowDataTable(table, reportName)
    End Sub

    Public Sub ShowFilteredDocuments(ByRef table As DataTable, ByRef reportName As String)
        ShowDataTable(table, reportName)
    End Sub

    Public Sub ShowSourceForm(ByRef table As DataTable, ByRef reportName As String)
        ShowDataTable(table, reportName)
    End Sub

    Public Sub ProcessTable(ByRef table As DataTable, ByRef reportName As String)
        ShowDataTable(table, reportName)
    End Sub

    Public Sub BuildSummary(ByRef table As DataTable, ByRef countText As String)
        ShowDataTable(table, AppUtilities.DomainName & Trim(countText))
    End Sub

    Public Sub ShowChartTable(ByRef table As DataTable, ByRef reportName As String)
        ShowDataTable(table, reportName)
    End Sub

    Public Sub ShowGridTable(ByRef table As DataTable, ByRef reportName As String)
        ShowDataTable(table, reportName)
    End Sub

    ''' <summary>
    ''' The report of the rows that filterText selects (a DataView row filter); all the rows when
    ''' it is empty.
    ''' </summary>
    Public Sub ApplyTableFilter(ByRef table As DataTable, ByRef filterText As String)
        If table Is Nothing Then Exit Sub
        Dim selection As DataTable = table
        If Not String.IsNullOrEmpty(filterText) Then
            Dim view As New DataView(table)
            view.RowFilter = filterText
            selection = view.ToTable
        End If
        ShowDataTable(selection, String.Empty)
    End Sub

    ''' <summary>
    ''' The report of the table with the double quotes taken out of its text cells; resultText
    ''' gets the same rows as tab-separated text.
    ''' </summary>
    Public Sub RemoveQuotes(ByRef table As DataTable, ByRef resultText As String)
        If table Is Nothing Then Exit Sub
        StripQuotes(table)
        resultText = AppUtilities.DataTableToDelimitedText(table, CChar(vbTab))
        ShowDataTable(table, String.Empty)
    End Sub

    ''' <summary>
    ''' The report of every context of the table; outName gets the name it is saved under.
    ''' </summary>
    Public Sub SaveAllContexts(ByRef table As DataTable, ByRef outName As String)
        outName = AppUtilities.DomainName
        ShowDataTable(table, outName)
    End Sub

    ''' <summary>
    ''' Takes the double quotes and the outer spaces out of the text cells of the table, for
    ''' showing it in a grid.
    ''' </summary>
    Public Sub StripQuotes(ByRef table As DataTable)
        If table Is Nothing Then Exit Sub
        For Each row As DataRow In table.Rows
            For Each column As DataColumn In table.Columns
                If column.DataType Is GetType(String) AndAlso Not IsDBNull(row(column)) Then
                    row(column) = Trim(Replace(CStr(row(column)), Chr(34), String.Empty))
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Writes the factor coordinates of a correspondence analysis to the sheet sheetName of
    ''' the report: one line per column item with its label, its coordinates on the first
    ''' factorCount factors and, for each factor, the eigenvalue from eigenvalues.
    ''' </summary>
    Public Sub WriteFactorCoordinates(ByRef rowCount As Integer, ByRef columnCount As Integer, ByRef crossMatrix(,) As Single, ByRef coordinates(,) As Single, ByRef labels() As String, ByVal mode As Integer, ByRef singularValues() As Single, ByRef eigenvalues() As Single, ByVal factorCount As Integer, ByRef sheetName As String, ByVal reportName As String)
        Dim table As New DataTable(sheetName)
        Dim i, k As Integer
        table.Columns.Add("Label")
        For k = 1 To factorCount
            table.Columns.Add("F" & Trim(Str(k)), GetType(Double))
        Next
        Dim lastColumn As Integer = Math.Min(columnCount, UBound(coordinates, 1))
        For i = 1 To lastColumn
            Dim row As DataRow = table.NewRow
            If labels IsNot Nothing AndAlso i <= UBound(labels) Then row(0) = labels(i)
            For k = 1 To Math.Min(factorCount, UBound(coordinates, 2))
                row(k) = coordinates(i, k)
            Next
            table.Rows.Add(row)
        Next
        Dim eigenRow As DataRow = table.NewRow
        For k = 1 To Math.Min(factorCount, UBound(eigenvalues))
            eigenRow(k) = eigenvalues(k)
        Next
        table.Rows.Add(eigenRow)
        ShowDataTable(table, reportName)
    End Sub

#End Region

#Region " Menu captions "

    ''' <summary>
    ''' Caption of the menu entry of the relational map.
    ''' </summary>
    Public Sub Initialize(ByRef menuCaption As String)
        menuCaption = AppUtilities.Messages(1444) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(953) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(744)
    End Sub

    ''' <summary>
    ''' Caption of the summary menu entry of the charts.
    ''' </summary>
    Public Sub BuildSummary(ByRef menuText As String)
        menuText = AppUtilities.Messages(1445) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(205) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(174)
    End Sub

    ''' <summary>
    ''' Caption of the export menu entry of the map.
    ''' </summary>
    Public Sub PrepareMenuText(ByRef menuText As String)
        menuText = AppUtilities.Messages(1444) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(953) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(744)
    End Sub

    ''' <summary>
    ''' Caption of the menu entry that picks the graph style.
    ''' </summary>
    Public Sub GetGraphStyleText(ByRef menuText As String)
        menuText = AppUtilities.Messages(429) & EnvironmentProbe.GetText(-354044570) & LCase(AppUtilities.Messages(601))
    End Sub

#End Region

#Region " Working set "

    ''' <summary>
    ''' Forgets the labels, vectors and chart options of the last computation.
    ''' </summary>
    Public Sub ClearWorkingSet()
        activeChartOptions = Nothing
        itemLabels = Nothing
        dataVectors = Nothing
        resultVectors = Nothing
    End Sub

    Public Sub ClearState()
        ClearWorkingSet()
    End Sub

    ''' <summary>
    ''' Resets the statistics before new data is loaded.
    ''' </summary>
    Public Sub Initialize()
        ClearWorkingSet()
    End Sub

    ''' <summary>
    ''' Column count chosen in the explorer dialog (ColumnCount 1 or 2): the working set is
    ''' emptied so the next drawing starts anew.
    ''' </summary>
    Public Sub InitDesktop()
        ClearWorkingSet()
    End Sub

    ''' <summary>
    ''' Drops the temporary tables of the level-5 analysis (the concept correlations and the
    ''' concept coordinates) and forgets the working set.
    ''' </summary>
    Public Sub ClearTemporaryData()
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetText(-354133517))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetText(-354070462))
        ClearWorkingSet()
    End Sub

    Public Sub ClearResults()
        ClearTemporaryData()
    End Sub

    ''' <summary>
    ''' Drops the tables of the last analysis so that the next request rebuilds them.
    ''' </summary>
    Public Sub RebuildStatistics()
        ClearTemporaryData()
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354060443))
    End Sub

    ''' <summary>
    ''' The labels of the heat map: Labels(21 .. 34) get the names of the first fourteen columns
    ''' of the table that the map was drawn from.
    ''' </summary>
    Public Sub InitializeLabels()
        Dim table As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        For i As Integer = 21 To 34
            If i - 21 < table.Columns.Count Then
                AppUtilities.Labels(i) = table.Columns(i - 21).ColumnName
            Else
                AppUtilities.Labels(i) = String.Empty
            End If
        Next
    End Sub

#End Region

#Region " Files "

    ''' <summary>
    ''' Makes sure the text file that the segmentation reads exists: when it is missing, the
    ''' corpus file at DatabaseFilePath is copied to it as UTF-8 text.
    ''' </summary>
    Public Sub PrepareInputFile(ByRef targetPath As String)
        If File.Exists(targetPath) Then Exit Sub
        If Not File.Exists(AppUtilities.DatabaseFilePath) Then Exit Sub
        File.WriteAllText(targetPath, File.ReadAllText(AppUtilities.DatabaseFilePath), System.Text.Encoding.UTF8)
    End Sub

    ''' <summary>
    ''' Opens the result file fileName (in the project's working folder, with the project's name
    ''' before it) with the program the system gives its type.
    ''' </summary>
    Public Sub OpenResultFile(ByRef fileName As String)
        Dim fullName As String = AppUtilities.NetworkTimeText & AppUtilities.DomainName & fileName
        If Not File.Exists(fullName) Then fullName = AppUtilities.NetworkTimeText & fileName
        If File.Exists(fullName) Then
            Process.Start(fullName)
        End If
    End Sub

    ''' <summary>
    ''' Opens the help topic topic.
    ''' </summary>
    Public Sub OpenTopic(ByVal topic As String)
        AppUtilities.ShowHelpTopic(topic, Nothing)
    End Sub

    ''' <summary>
    ''' Reads the co-occurrence matrix of the first and the second selection from the table that
    ''' matrixQuery names (row, column and count in its first three columns) into
    ''' matrix(1..matrixSize, 1..matrixSize); caption gets the two labels.
    ''' </summary>
    Public Sub LoadCooccurrenceMatrix(ByRef firstLabel As String, ByRef secondLabel As String, ByRef matrixQuery As String, ByRef matrix(,) As Long, ByRef matrixSize As Long, ByRef caption As String)
        matrixSize = 0
        caption = firstLabel & " - " & secondLabel
        If Not AppUtilities.TableExists(matrixQuery) Then
            ReDim matrix(0, 0)
            Exit Sub
        End If
        Dim pairs As DataTable = AppUtilities.FillDataTable("SELECT * FROM [" & Replace(matrixQuery, "]", "]]") & "]")
        For Each row As DataRow In pairs.Rows
            matrixSize = Math.Max(matrixSize, Math.Max(CLng(row(0)), CLng(row(1))))
        Next
        ReDim matrix(CInt(matrixSize), CInt(matrixSize))
        For Each row As DataRow In pairs.Rows
            matrix(CInt(row(0)), CInt(row(1))) = CLng(row(2))
        Next
    End Sub

    ''' <summary>
    ''' The co-occurrence matrix of the table fileName, as LoadCooccurrenceMatrix reads it.
    ''' </summary>
    Public Sub ReadMatrixFile(ByRef firstLabel As String, ByRef secondLabel As String, ByRef fileName As String, ByRef rc(,) As Long, ByRef nRow As Long, ByVal caption As String)
        LoadCooccurrenceMatrix(firstLabel, secondLabel, fileName, rc, nRow, caption)
    End Sub

#End Region

#Region " Work tables "

    ''' <summary>
    ''' Copies table into the temporary work table that the statements after the call read and
    ''' then drop; its columns are text columns named as in table.
    ''' </summary>
    Public Sub CopyToWorkTable(ByRef table As DataTable)
        If table Is Nothing Then Exit Sub
        Dim tableName As String = EnvironmentProbe.dgh(-353447340)
        AppUtilities.RunConditionalUpdate(tableName)
        Dim columns As New List(Of String)
        For Each column As DataColumn In table.Columns
            columns.Add("[" & Replace(column.ColumnName, "]", "]]") & "] NVARCHAR(MAX)")
        Next
        AppUtilities.CommandText = "CREATE TABLE [" & Replace(tableName, "]", "]]") & "] (" & String.Join(", ", columns) & ")"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.BulkCopyValue(table, tableName)
    End Sub

    Public Sub FillWorkTable(ByRef table As DataTable)
        CopyToWorkTable(table)
    End Sub

    Public Sub CopyToWorkTable(ByRef table As DataTable, ByVal size As Integer, ByVal replaceTable As Boolean)
        CopyToWorkTable(table)
    End Sub

    ''' <summary>
    ''' Sums the numeric columns 1..FileIndex of the table tableName into counts(1..FileIndex).
    ''' </summary>
    Public Sub ComputeColumnTotals(ByVal tableName As String, ByRef counts() As Integer)
        Dim table As DataTable = AppUtilities.FillDataTable("SELECT * FROM [" & Replace(tableName, "]", "]]") & "]")
        Dim lastColumn As Integer = Math.Min(AppUtilities.FileIndex, table.Columns.Count - 1)
        ReDim counts(Math.Max(lastColumn, 0))
        For Each row As DataRow In table.Rows
            For j As Integer = 1 To lastColumn
                If IsNumeric(row(j)) Then counts(j) += CInt(row(j))
            Next
        Next
    End Sub

    ''' <summary>
    ''' Builds the co-occurrence table CO_OCCORRENZE of the nodes from the cycle counts in
    ''' OCC_CICLI_ID_IS.
    ''' </summary>
    Public Sub ComputeCoOccurrences()
        AppUtilities.ExecuteNonQuery("DROP TABLE IF EXISTS CO_OCCORRENZE")
        AppUtilities.ExecuteNonQuery("SELECT ID_NODO, ID_CO_OCCORRENZE, SUM(OCC_CICLI_ID_I) AS CO_OCCORRENZE INTO CO_OCCORRENZE FROM OCC_CICLI_ID_IS GROUP BY ID_NODO, ID_CO_OCCORRENZE")
    End Sub

    ''' <summary>
    ''' Builds the compatibility table COMPATIB of the nodes: the co-occurrence of two nodes over
    ''' the square root of the product of their own counts (the diagonal of CO_OCCORRENZE).
    ''' A node's pair with itself is kept only when includeSelf is set.
    ''' </summary>
    Public Sub ComputeCompatibility(ByVal includeSelf As Boolean)
        ComputeCoOccurrences()
        AppUtilities.ExecuteNonQuery("DROP TABLE IF EXISTS COMPATIB")
        AppUtilities.CommandText = "SELECT c.ID_NODO, c.ID_CO_OCCORRENZE AS ID_COMPATIB, " &
            "CASE WHEN a.CO_OCCORRENZE > 0 AND b.CO_OCCORRENZE > 0 THEN c.CO_OCCORRENZE / SQRT(CAST(a.CO_OCCORRENZE AS FLOAT) * b.CO_OCCORRENZE) ELSE 0 END AS COMPATIB " &
            "INTO COMPATIB FROM CO_OCCORRENZE c " &
            "LEFT JOIN CO_OCCORRENZE a ON a.ID_NODO = c.ID_NODO AND a.ID_CO_OCCORRENZE = c.ID_NODO " &
            "LEFT JOIN CO_OCCORRENZE b ON b.ID_NODO = c.ID_CO_OCCORRENZE AND b.ID_CO_OCCORRENZE = c.ID_CO_OCCORRENZE"
        If Not includeSelf Then AppUtilities.CommandText &= " WHERE c.ID_NODO <> c.ID_CO_OCCORRENZE"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
    End Sub

    ''' <summary>
    ''' Reads the concept correlations (first concept, second concept, value in the first three
    ''' columns of the correlation table) into correlations and, in single precision, into
    ''' singleMatrix, both sized like correlations.
    ''' </summary>
    Public Sub LoadCorrelationMatrix(ByRef correlations(,) As Double, ByRef singleMatrix(,) As Single)
        Dim tableName As String = EnvironmentProbe.GetText(-354133517)
        Dim size As Integer = UBound(correlations, 1)
        ReDim singleMatrix(size, UBound(correlations, 2))
        If Not AppUtilities.TableExists(tableName) Then Exit Sub
        Dim pairs As DataTable = AppUtilities.FillDataTable("SELECT * FROM [" & Replace(tableName, "]", "]]") & "]")
        For Each row As DataRow In pairs.Rows
            Dim i As Integer = CInt(row(0))
            Dim j As Integer = CInt(row(1))
            If i <= UBound(correlations, 1) And j <= UBound(correlations, 2) Then
                correlations(i, j) = CDbl(row(2))
                singleMatrix(i, j) = CSng(row(2))
            End If
        Next
    End Sub

    Public Sub ReadCorrelationMatrix(ByRef matrix(,) As Double, ByRef weights(,) As Single)
        LoadCorrelationMatrix(matrix, weights)
    End Sub

    ''' <summary>
    ''' Builds the correlation table of the concepts (first concept, second concept, value). The
    ''' concepts are the names in the first column of the concept table; the value is the cosine
    ''' of their occurrences over the segments of the Words table (word, segment).
    ''' </summary>
    Public Sub BuildCorrelationTable()
        Dim conceptTable As DataTable = AppUtilities.FillDataTable("SELECT * FROM [" & Replace(EnvironmentProbe.GetText(-354067798), "]", "]]") & "]")
        Dim tableName As String = EnvironmentProbe.GetText(-354133517)
        Dim n As Integer = conceptTable.Rows.Count
        Dim segments(n) As HashSet(Of String)
        Dim index As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
        Dim i, j As Integer
        For i = 1 To n
            segments(i) = New HashSet(Of String)
            index(Trim(conceptTable.Rows(i - 1)(0).ToString)) = i
        Next
        Dim words As DataTable = AppUtilities.FillDataTable("SELECT * FROM Words")
        If words.Columns.Count >= 2 Then
            For Each row As DataRow In words.Rows
                If index.TryGetValue(Trim(row(0).ToString), i) Then segments(i).Add(row(1).ToString)
            Next
        End If
        Dim pairs As New DataTable
        pairs.Columns.Add("ID1", GetType(Integer))
        pairs.Columns.Add("ID2", GetType(Integer))
        pairs.Columns.Add("VAL", GetType(Double))
        For i = 1 To n
            For j = 1 To n
                If segments(i).Count = 0 Or segments(j).Count = 0 Then Continue For
                Dim common As Integer = segments(i).Where(Function(segment) segments(j).Contains(segment)).Count()
                pairs.Rows.Add(i, j, common / Math.Sqrt(CDbl(segments(i).Count) * segments(j).Count))
            Next
        Next
        AppUtilities.RunConditionalUpdate(tableName)
        AppUtilities.ExecuteNonQuery("CREATE TABLE [" & Replace(tableName, "]", "]]") & "] (ID1 INT, ID2 INT, VAL FLOAT)")
        AppUtilities.BulkCopyValue(pairs, tableName)
    End Sub

    Public Sub CreateCorrelationTable()
        BuildCorrelationTable()
    End Sub

    ''' <summary>
    ''' Builds the edge table of the concept network (the correlation table) when it is missing.
    ''' </summary>
    Public Sub PrepareCorrelationTable(ByRef build As Boolean)
        If build Or Not AppUtilities.TableExists(EnvironmentProbe.GetText(-354133517)) Then BuildCorrelationTable()
    End Sub

    ''' <summary>
    ''' Reads the co-occurrence pairs of the words (first word, second word, count, by the
    ''' level's query) into weights, symmetric; baseMatrix keeps the raw counts and scaleFactor
    ''' gets the largest count, by which the weights are divided. measure is the association
    ''' measure's name; only "COS" (cosine of the rows) changes the weights.
    ''' </summary>
    Public Sub LoadWeightMatrix(ByRef measure As String, ByRef scaleFactor As Single, ByRef baseMatrix(,) As Double, ByRef weights(,) As Double)
        If AppUtilities.LevelIndex = 4 Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354105735)
        Else
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354104988)
        End If
        Dim pairs As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim size As Integer = UBound(weights, 1)
        ReDim baseMatrix(size, size)
        scaleFactor = 0
        For Each row As DataRow In pairs.Rows
            Dim i As Integer = CInt(row(0))
            Dim j As Integer = CInt(row(1))
            If i > size Or j > size Then Continue For
            baseMatrix(i, j) = CDbl(row(2))
            baseMatrix(j, i) = CDbl(row(2))
            If CSng(row(2)) > scaleFactor Then scaleFactor = CSng(row(2))
        Next
        For i As Integer = 0 To size
            For j As Integer = 0 To size
                If scaleFactor > 0 Then weights(i, j) = baseMatrix(i, j) / scaleFactor Else weights(i, j) = 0
            Next
        Next
        If Left(measure, 3) = "COS" Then
            Dim result(size, size) As Double
            ComputeCosineRows(weights, result, size)
            weights = result
        End If
    End Sub

    Public Sub LoadWeightMatrix(ByRef measure As String, ByRef scaleFactor As Single, ByRef baseMatrix As Object, ByRef weights(,) As Double)
        Dim raw(,) As Double = Nothing
        LoadWeightMatrix(measure, scaleFactor, raw, weights)
        baseMatrix = raw
    End Sub

    ''' <summary>
    ''' Second-order similarity of the words: result(i, j) is the cosine of the rows i and j of
    ''' weights, and scores the same values scaled back by scaleFactor.
    ''' </summary>
    Public Sub ComputeScoreMatrix(ByRef scaleFactor As Single, ByRef baseMatrix(,) As Double, ByRef weights(,) As Double, ByRef result(,) As Double, ByRef scores(,) As Double)
        Dim size As Integer = UBound(weights, 1)
        ReDim result(size, size)
        ComputeCosineRows(weights, result, size)
        ReDim scores(size, size)
        For i As Integer = 0 To size
            For j As Integer = 0 To size
                scores(i, j) = result(i, j) * scaleFactor
            Next
        Next
    End Sub

    Public Sub ComputeScoreMatrix(ByRef scaleFactor As Single, ByRef baseMatrix As Object, ByRef weights(,) As Double, ByRef result(,) As Double, ByRef scores(,) As Double)
        Dim raw(,) As Double = TryCast(baseMatrix, Double(,))
        ComputeScoreMatrix(scaleFactor, raw, weights, result, scores)
    End Sub

    Private Sub ComputeCosineRows(ByRef weights(,) As Double, ByRef result(,) As Double, ByVal size As Integer)
        Dim norms(size) As Double
        Dim i, j, k As Integer
        For i = 0 To size
            For k = 0 To size
                norms(i) += weights(i, k) ^ 2
            Next
            norms(i) = Math.Sqrt(norms(i))
        Next
        For i = 0 To size
            For j = i To size
                Dim dot As Double = 0
                For k = 0 To size
                    dot += weights(i, k) * weights(j, k)
                Next
                If norms(i) > 0 And norms(j) > 0 Then result(i, j) = dot / (norms(i) * norms(j)) Else result(i, j) = 0
                result(j, i) = result(i, j)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Similarity of the data columns 1..n of the table (column 0 holds the labels): similarity
    ''' gets their Pearson correlation, distance one minus it. With normalise set, the columns
    ''' are first turned into shares of their totals.
    ''' </summary>
    Public Sub ComputeSimilarityMatrix(ByRef table As DataTable, ByRef similarity(,) As Double, ByRef distance(,) As Double, ByVal normalise As Boolean)
        Dim n As Integer = table.Columns.Count - 1
        Dim rows As Integer = table.Rows.Count
        Dim data(rows, n) As Double
        Dim i, j, k As Integer
        For j = 1 To n
            Dim total As Double = 0
            For i = 1 To rows
                If IsNumeric(table.Rows(i - 1)(j)) Then data(i, j) = CDbl(table.Rows(i - 1)(j))
                total += data(i, j)
            Next
            If normalise And total <> 0 Then
                For i = 1 To rows
                    data(i, j) /= total
                Next
            End If
        Next
        Dim means() As Double = Nothing
        Dim spreads() As Double = Nothing
        Dim correlation(,) As Single = CovarianceMatrix(data, rows, n, True, means, spreads)
        If similarity Is Nothing OrElse UBound(similarity, 1) < n Then ReDim similarity(n, n)
        If distance Is Nothing OrElse UBound(distance, 1) < n Then ReDim distance(n, n)
        For j = 1 To n
            For k = 1 To n
                similarity(j, k) = correlation(j, k)
                distance(j, k) = 1 - correlation(j, k)
            Next
        Next
    End Sub

    Public Sub ComputeColumnSimilarity(ByRef table As DataTable, ByRef similarity(,) As Double, ByRef distance(,) As Double, ByRef normalise As Boolean)
        ComputeSimilarityMatrix(table, similarity, distance, normalise)
    End Sub

    ''' <summary>
    ''' Score of each data column 1..n of the table, into scores(0..n - 1): its total, or with
    ''' normalise set its share of the table's total.
    ''' </summary>
    Public Sub ComputeColumnScores(ByRef table As DataTable, ByRef scores() As Double, ByRef normalise As Boolean)
        Dim n As Integer = table.Columns.Count - 1
        If scores Is Nothing OrElse UBound(scores) < n - 1 Then ReDim scores(Math.Max(n - 1, 0))
        Dim grandTotal As Double = 0
        For j As Integer = 1 To n
            scores(j - 1) = 0
            For Each row As DataRow In table.Rows
                If IsNumeric(row(j)) Then scores(j - 1) += CDbl(row(j))
            Next
            grandTotal += scores(j - 1)
        Next
        If normalise And grandTotal <> 0 Then
            For j As Integer = 0 To n - 1
                scores(j) /= grandTotal
            Next
        End If
    End Sub

    ''' <summary>
    ''' Standardises the columns 0..columnCount of matrix(0..rowCount, column), already centred
    ''' by the caller, to unit standard deviation when standardise is set.
    ''' </summary>
    Public Sub StandardiseColumns(ByRef rowCount As Integer, ByRef columnCount As Integer, ByRef matrix(,) As Single, ByRef standardise As Boolean)
        If Not standardise Then Exit Sub
        For j As Integer = 0 To columnCount
            Dim total As Double = 0
            For i As Integer = 0 To rowCount
                total += matrix(i, j) ^ 2
            Next
            Dim spread As Double = Math.Sqrt(total / (rowCount + 1))
            If spread = 0 Then Continue For
            For i As Integer = 0 To rowCount
                matrix(i, j) = CSng(matrix(i, j) / spread)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Splits the stored decomposition of the segments: element k of decomposition (1-based)
    ''' is the text of component k, and counts(k) gets the number of its words.
    ''' </summary>
    Public Sub ProcessDecomposition(ByRef counts() As Integer, ByRef decomposition() As String)
        For k As Integer = 1 To Math.Min(UBound(counts), UBound(decomposition))
            If decomposition(k) Is Nothing Then
                counts(k) = 0
            Else
                counts(k) = decomposition(k).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries).Length
            End If
        Next
    End Sub

    ''' <summary>
    ''' Statistics of the counter spin box: value is the number of items asked for, and the
    ''' count of the chosen statistic (code) is kept in AppUtilities.ItemCount.
    ''' </summary>
    Public Sub VOStat(ByRef code As Short, ByRef value As Integer)
        AppUtilities.ItemCount = CShort(Math.Min(value, Short.MaxValue))
        AppUtilities.StateCodes(Math.Min(Math.Max(CInt(code), 0), UBound(AppUtilities.StateCodes))) = value
    End Sub

    ''' <summary>
    ''' Number of classes proposed for itemCount items (Sturges' rule: 1 + log2 of the count).
    ''' </summary>
    Public Function DefaultClassCount(ByVal itemCount As Short) As Integer
        If itemCount < 1 Then Return 1
        Return CInt(Math.Ceiling(1 + Math.Log(itemCount, 2)))
    End Function

    Public Function SmallerOf(ByVal first As Integer, ByVal second As Integer) As Integer
        Return Math.Min(first, second)
    End Function

    Public Function AverageOf(ByVal values() As Double) As Double
        Return Mean(values)
    End Function

    ''' <summary>
    ''' Supplementary words of the correspondence analysis: each of the words 1..lastWord of
    ''' words, not used to build the factors, is placed on the factors from its counts in
    ''' supplementary(word, column) through the column coordinates in frequencyMatrix; the lines
    ''' (word and coordinates, separated by the report separator filterText) go to ExportBuffer
    ''' and their number to resultCount.
    ''' </summary>
    Public Sub WriteSupplementaryAnalysis(ByRef rowCount As Integer, ByRef columnCount As Integer, ByRef frequencyMatrix(,) As Single, ByRef supplementary(,) As Single, ByRef words() As String, ByRef lastWord As Integer, ByRef hypotheses() As Single, ByRef eigenvalues() As Single, ByRef resultCount As Integer, ByRef separator As String, ByRef tableName As String)
        Dim builder As New System.Text.StringBuilder
        Dim factorCount As Integer = Math.Min(columnCount, Math.Min(UBound(frequencyMatrix, 2), 5))
        resultCount = 0
        For w As Integer = 1 To lastWord
            Dim total As Double = 0
            For j As Integer = 1 To Math.Min(columnCount, UBound(supplementary, 2))
                total += supplementary(w, j)
            Next
            If total = 0 Then Continue For
            builder.Append(words(w))
            For k As Integer = 1 To factorCount
                Dim coordinate As Double = 0
                For j As Integer = 1 To Math.Min(columnCount, UBound(supplementary, 2))
                    If j <= UBound(frequencyMatrix, 1) Then coordinate += supplementary(w, j) / total * frequencyMatrix(j, k)
                Next
                builder.Append(separator & Format(coordinate, "0.0000"))
            Next
            builder.AppendLine()
            resultCount += 1
        Next
        AppUtilities.ExportBuffer = builder.ToString
    End Sub

#End Region

End Module
