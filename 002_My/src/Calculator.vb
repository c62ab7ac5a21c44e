''' <summary>
''' Correspondence analysis of the table that ReportExporter2.BuildDataTables builds. It is the
''' analysis of ReportExporter3.RunAnalysis, which RunSelectedQuery calls for its own table: the
''' report file and the result tables are the ones BuildDataTables drops when the table is too
''' large to analyse.
''' </summary>
Friend Module Calculator

    ''' <summary>
    ''' All arrays are 1-based. Entry e of rowIndexes, columnIndexes and weights (e from 1 to
    ''' entryCount) is one cell of the table: its row (1 to rowCount), its column (1 to itemCount)
    ''' and, in weighted mode, its weight. rowLabels name the rows and categoryLabels the columns, in
    ''' the shared lists the report reads (ColumnNames for rows, RowLabels for columns), as
    ''' RunSelectedQuery fills them. matrix, columnLabels and columnCount go on to the
    ''' supplementary projection as RunSelectedQuery's do.
    ''' </summary>
    Public Sub RunCorrespondenceAnalysis(ByVal columnCount As Long, ByVal rowCount As Long, ByVal itemCount As Long, ByRef columnLabels As String(), ByRef rowLabels As String(), ByRef matrix As Single(,), ByRef categoryLabels As String(), ByVal categoryCount As Long, ByRef rowIndexes As Single(), ByRef columnIndexes As Single(), ByRef weights As Single(), ByVal entryCount As Long)
        Dim cells As New DataTable
        Dim cell As DataRow
        Dim entry As Long
        Dim cellCount As Integer = CInt(entryCount)
        Dim columnTotal As Integer = CInt(itemCount)
        Dim columnWeights(CInt(columnCount)) As Single

        ' Unnamed Single columns; RunAnalysis reads them by position.
        cells.Columns.Add(Nothing, GetType(Single))
        cells.Columns.Add(Nothing, GetType(Single))
        cells.Columns.Add(Nothing, GetType(Single))
        For entry = 1 To entryCount
            cell = cells.NewRow()
            cell(0) = rowIndexes(CInt(entry))
            cell(1) = columnIndexes(CInt(entry))
            cell(2) = weights(CInt(entry))
            cells.Rows.Add(cell)
        Next

        ' RunAnalysis takes its row count from ElapsedTicks.
        AppUtilities.ElapsedTicks = rowCount
        AppUtilities.ColumnNames = rowLabels
        AppUtilities.RowLabels = categoryLabels

        ReportExporter3.RunAnalysis(cellCount, cells, columnTotal, matrix, columnLabels, CShort(columnCount), columnWeights, EnvironmentProbe.dgh(-354135036))
    End Sub

End Module
