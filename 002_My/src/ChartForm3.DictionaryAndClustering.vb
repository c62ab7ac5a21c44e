' Builds a four-column result table and saves it through AppUtilities, then prepares a packed
' similarity vector for HierarchicalClustering.Cluster and drives two grid-related UI handlers.
' LoadGridRows fills the table from one of two sources. When IsStopped is false it uses a query
' bounded by ColumnBox and PageSizeBox. Otherwise it pairs _dataSeries entries with rows of a
' context query. It then bulk-copies the table and runs one command per row of an optional list
' table. BuildDistanceTable turns a queried square table into a lower triangle and then into a
' 1-based vector. Commands pass through the shared AppUtilities.CommandText field.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.CompilerServices

Partial Friend NotInheritable Class ChartForm3
    Inherits System.Windows.Forms.Form

    Private Sub LoadGridRows()

        Dim resultTable, sourceTable As DataTable
        Dim resultRow, seriesRow, sourceRow As DataRow
        Dim lateArgs() As Object
        Dim copyBack() As Boolean
        Dim listTable As DataTable
        Dim upperFilter As String
        Dim hasList As Integer

        ' When GreenValue is 1 both bounds are fixed texts. Otherwise each bound is one prefix
        ' joined with Val of the trimmed box text, so a non-numeric entry contributes 0.
        If AppUtilities.GreenValue = 1 Then
            AppUtilities.OutputPath = EnvironmentProbe.dgh(-354051408)
            upperFilter = EnvironmentProbe.dgh(-354051515)
        Else
            AppUtilities.OutputPath = EnvironmentProbe.dgh(-354028178) & Val(Trim(ColumnBox.Text))
            upperFilter = EnvironmentProbe.dgh(-354028178) & Val(Trim(PageSizeBox.Text))
        End If

        ' This command runs before any rows are gathered, so it always precedes the bulk copy
        ' below.
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353905408)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        resultTable = New DataTable
        resultTable.Columns.Add(EnvironmentProbe.dgh(-354028207))
        resultTable.Columns.Add(EnvironmentProbe.dgh(-354029726))
        resultTable.Columns.Add(EnvironmentProbe.dgh(-354051408))
        resultTable.Columns.Add(EnvironmentProbe.dgh(-354051515))

        Dim contextTable As DataTable

        If Not AppUtilities.IsStopped Then
            If AppUtilities.GreenValue = 1 Then
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354096417)
            Else
                ' The query is built by concatenation, with OutputPath and upperFilter placed
                ' between three fixed pieces.
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354096553) & AppUtilities.OutputPath & EnvironmentProbe.dgh(-354096610) & upperFilter & EnvironmentProbe.dgh(-354096592)
            End If
            sourceTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            ' Columns are copied by position, so the source query must return at least four
            ' columns.
            For _rowIndex = 0 To sourceTable.Rows.Count - 1
                resultRow = resultTable.NewRow
                resultRow(EnvironmentProbe.dgh(-354028207)) = sourceTable.Rows(_rowIndex)(0)
                resultRow(EnvironmentProbe.dgh(-354029726)) = sourceTable.Rows(_rowIndex)(1)
                resultRow(EnvironmentProbe.dgh(-354051408)) = sourceTable.Rows(_rowIndex)(2)
                resultRow(EnvironmentProbe.dgh(-354051515)) = sourceTable.Rows(_rowIndex)(3)
                resultTable.Rows.Add(resultRow)
            Next

        Else

            If AppUtilities.LevelIndex = 4 Then
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354095744)
            Else
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354095802)
            End If
            contextTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            ' contextTable is indexed with the same counter as _dataSeries. It must therefore have
            ' at least as many rows as _dataSeries has entries, or Rows(_rowIndex) throws.
            For _rowIndex = 0 To _dataSeries.Length - 1
                seriesRow = resultTable.NewRow
                seriesRow(EnvironmentProbe.dgh(-354028207)) = EnvironmentProbe.dgh(-354095752)
                sourceRow = contextTable.Rows(_rowIndex)
                lateArgs = New Object() {sourceRow(0)}
                copyBack = New Boolean() {True}
                ' This is a late-bound call on the Strings module, named by dgh text, with a ByRef
                ' argument. When copyBack(0) comes back True, the possibly changed argument is
                ' written back into sourceRow.
                Dim sampleValue As Object = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.dgh(-354037125), lateArgs, Nothing, Nothing, copyBack)
                If copyBack(0) Then
                    sourceRow(0) = lateArgs(0)
                End If
                seriesRow(EnvironmentProbe.dgh(-354029726)) = sampleValue
                seriesRow(EnvironmentProbe.dgh(-354051408)) = _dataSeries(_rowIndex)(0)
                seriesRow(EnvironmentProbe.dgh(-354051515)) = _dataSeries(_rowIndex)(1)
                resultTable.Rows.Add(seriesRow)
            Next

        End If

        Dim saveName As String = EnvironmentProbe.dgh(-354060321)
        Dim tableObject As Object = resultTable
        ' The table is passed as an Object variable, and resultTable is reassigned from it
        ' afterwards. This picks up any replacement the callee made through a ByRef parameter.
        AppUtilities.BulkCopyValue(tableObject, saveName)
        resultTable = tableObject

        hasList = 0
        Dim listName As String = EnvironmentProbe.dgh(-354068902)
        If AppUtilities.TableExists(listName) Then
            hasList = 1
        End If

        If hasList = 1 Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354095869)
            listTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            If listTable.Rows.Count >= 1 Then
                For _rowIndex = 0 To listTable.Rows.Count - 1
                    sourceRow = listTable.Rows(_rowIndex)
                    lateArgs = New Object() {sourceRow(0)}
                    copyBack = New Boolean() {True}
                    Dim listResult As Object = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.dgh(-354037125), lateArgs, Nothing, Nothing, copyBack)
                    If copyBack(0) Then
                        sourceRow(0) = lateArgs(0)
                    End If
                    Dim listValue As String = CStr(listResult)
                    ' Each list value is uppercased and placed between two fixed texts, and one
                    ' command runs per list row.
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353905430) & UCase(listValue) & EnvironmentProbe.dgh(-354095969)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads a square table, packs its below-diagonal entries as one-minus-value similarities, and
    ''' starts clustering.
    ''' </summary>
    Private Sub BuildDistanceTable()

        AppUtilities.CommandText = EnvironmentProbe.dgh(-354063588)
        Dim itemCount As Integer
        Dim distanceTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        itemCount = distanceTable.Rows.Count
        ' VB array bounds are inclusive, so each matrix is (itemCount+1) by (itemCount+1) and is
        ' used 1-based, with row and column 0 left at 0.
        Dim lowerMatrix(itemCount, itemCount) As Double
        Dim startIndex, vectorIndex As Single
        Dim fullMatrix(itemCount, itemCount) As Double

        ' Columns 1 to Count-2 are read, skipping the first and last columns. Table row r lands in
        ' matrix row r+1 and the diagonal stays 0. Count-2 must not exceed itemCount.
        For _rowIndex = 0 To distanceTable.Rows.Count - 1
            For _columnIndex = 1 To distanceTable.Columns.Count - 2
                If _rowIndex + 1 <> _columnIndex Then
                    fullMatrix(_rowIndex + 1, _columnIndex) = CDbl(distanceTable.Rows(_rowIndex)(_columnIndex))
                End If
            Next
        Next

        ' Shifts the strict lower triangle up one row, so lowerMatrix(r, c) holds fullMatrix(r+1,
        ' c) for c ≤ r.
        For _rowIndex = 2 To itemCount
            For _columnIndex = 1 To _rowIndex - 1
                If _rowIndex = _columnIndex Then
                    lowerMatrix(_rowIndex - 1, _columnIndex) = 0
                Else
                    lowerMatrix(_rowIndex - 1, _columnIndex) = fullMatrix(_rowIndex, _columnIndex)
                End If
            Next
        Next

        Dim pairCount As Single

        ' This is the number of unordered pairs; for example, itemCount 4 gives 6. The vector is
        ' sized 7 and slots 1 to 6 are filled.
        pairCount = CSng(itemCount * (itemCount - 1) / 2)
        startIndex = 0
        vectorIndex = 1

        Dim similarities(CInt(pairCount)) As Double
        ' Walks column by column. For itemCount 4, column 1 fills slots 1-3 with pairs (2,1),
        ' (3,1) and (4,1), column 2 fills slots 4-5 with (3,2) and (4,2), and column 3 fills slot
        ' 6 with (4,3).
        For _columnIndex = 1 To itemCount - 1

            startIndex = startIndex + 1
            For _rowIndex = CInt(startIndex) To itemCount - 1
                similarities(CInt(vectorIndex)) = 1 - lowerMatrix(_rowIndex, _columnIndex)
                vectorIndex = vectorIndex + 1
                If _rowIndex = itemCount Then
                    Exit For
                End If
            Next
            If _columnIndex = itemCount Then
                Exit For
            End If
        Next

        Dim linkageType As Integer

        linkageType = 12
        ' These shared settings are assigned immediately before Cluster runs.
        AppUtilities.TimestampBuffer(15) = 2
        AppUtilities.IsExporting = True

        HierarchicalClustering.Cluster(itemCount, itemCount, linkageType, similarities)

    End Sub

    ''' <summary>
    ''' Only the last column's header decides the Enabled state, because each pass of the loop
    ''' overwrites it. Then a grid with fewer than 51 rows, for example 50, forces the item off.
    ''' </summary>
    Private Sub UpdateExportMenuState(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles GridMenu.Opening
        If AppUtilities.LevelIndex = 5 And Not ChartGroup.Visible Then

            Dim column As DataGridViewColumn
            For Each column In DataGrid.Columns
                If column.HeaderText.StartsWith(EnvironmentProbe.dgh(-354118813)) Then
                    GridMenu.Items(2).Enabled = False
                Else
                    GridMenu.Items(2).Enabled = True
                End If
            Next

            If DataGrid.Rows.Count < 51 Then
                GridMenu.Items(2).Enabled = False
            End If

        End If
    End Sub

    Private Sub ShowHelpMessage(sender As Object, e As EventArgs) Handles LogoPicture.Click
        MsgBox(EnvironmentProbe.dgh(-353905481))
    End Sub

    ''' <summary>
    ''' Shows the same message text as ShowHelpMessage.
    ''' </summary>
    Private Sub ShowAboutMessage(sender As Object, e As EventArgs)
        MsgBox(EnvironmentProbe.dgh(-353905481))
    End Sub

End Class
