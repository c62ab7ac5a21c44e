' Turns the numbers in the grid's bound table into transformed values and decides which gallery
' context-menu items are enabled. BuildReport2 adds up each data column and copies the cells into
' a matrix, then passes both to Statistics.TransformTable. It then rebinds the grid to a copy of
' the table typed as Single, shows the values to three decimals and sorts it descending by the
' first data column. The menu handler turns off items 1 and 4 depending on the column headers, the
' column count and how rows compare with columns.
Partial Friend NotInheritable Class ChartForm2
    Inherits System.Windows.Forms.Form
    Private Structure CellPosition
        Dim Row As Integer
        Dim Column As Integer
    End Structure
    Private Structure CellBlock
        Dim Origin As CellPosition
        Dim Width As Integer
        Dim Height As Integer
        Dim Depth As Integer
    End Structure

    Private Sub OnTabClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PrepareTabPage7()
        GetTabPage37().Selected = True
    End Sub

    Private Sub BuildReport2()
        GetTextBox2().Text = UCase(AppUtilities.Messages(1477))
        RefreshGridView(GetTextBox2(), New System.EventArgs)

        '*** CONVERT TO REAL VALUES  
        Dim dt As New DataTable()
        Dim dTable As DataTable
        dt = TryCast(GetDataGridView1().DataSource, DataTable)
        Dim iu, iw, i3 As Integer
        Dim row As DataRow
        ' Holds the column totals, indexed by column number; index 0 stays unused because the
        ' loops start at 1, and the array never has fewer than 251 slots.
        Dim co2(Math.Max(250, dt.Columns.Count - 1)) As Integer
        ' Indexed as (column, row + 1), so row 0 and column 0 are unused; a 3-row, 4-column table
        ' uses cells tv(1..3, 1..3).
        Dim tv((dt.Columns.Count - 1), (dt.Rows.Count)) As Single
        For _rowIndex = 0 To (dt.Rows.Count - 1)
            For iu = 1 To dt.Columns.Count - 1
                co2(iu) += dt.Rows(_rowIndex)(iu)
                tv(iu, (_rowIndex + 1)) = dt.Rows(_rowIndex)(iu)
            Next iu
        Next _rowIndex

        Dim mp As Boolean = False
        AppUtilities.LastErrorCode = 1911
        ' The loop below reads tv again, so the transformed values come back through this array.
        Statistics.TransformTable(co2, tv, dt.Rows.Count, dt.Columns.Count - 1, mp)

        ' Clone copies only the schema; the column types are changed before the rows are imported,
        ' so the imported cells are stored as Single.
        dTable = dt.Clone()
        For i3 = 1 To dt.Columns.Count - 1                              ' set the same TYPE for all columns  
            dTable.Columns(i3).DataType = System.Type.GetType("System.Single")
        Next
        For Each row In dt.Rows
            dTable.ImportRow(row)
        Next
        For _rowIndex = 0 To (dTable.Rows.Count - 1)
            For iw = 1 To dTable.Columns.Count - 1
                ' Format gives strings such as "0.123", which the Single column converts back to
                ' numbers.
                dTable.Rows(_rowIndex)(iw) = Format(tv(iw, (_rowIndex + 1)), "0.000")
            Next iw
        Next _rowIndex

        GetDataGridView1().DataSource = Nothing
        GetDataGridView1().Rows.Clear()
        GetDataGridView1().Visible = False
        GetDataGridView1().DataSource = dTable
        ' The label column takes 20% of the grid width.
        GetDataGridView1().Columns(0).Width = GetDataGridView1().Width * 20 / 100
        GetDataGridView1().Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        For _rowIndex = 1 To GetDataGridView1().ColumnCount - 1
            GetDataGridView1().Columns(_rowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        GetDataGridView1().Sort(GetDataGridView1().Columns(1), System.ComponentModel.ListSortDirection.Descending)
        GetDataGridView1().Visible = True
        If AppUtilities.Labels(62) <> "French" Then
            MsgBox("Procedure un peu lente...", MsgBoxStyle.OkOnly)
        End If
    End Sub
    Private Sub OnContextMenuOpening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GalleryContextMenu.Opening
        For Each column As DataGridViewColumn In GetDataGridView1().Columns
            Dim t As Boolean = column.HeaderText.StartsWith(" ( ")
            If t = True Then
                GetGalleryContextMenu().Items(1).Enabled = False
            Else
                GetGalleryContextMenu().Items(1).Enabled = True
            End If
        Next column

        If GetDataGridView1().Columns.Count > 50 Then
            GetGalleryContextMenu().Items(1).Enabled = False
        End If

        '*** disable some options 
        Dim fromN As Integer = GetDataGridView1().Rows.Count
        Dim toN As Integer = GetDataGridView1().Columns.Count
        ' A grid with 10 rows and 12 columns turns off both items 1 and 4.
        If toN > fromN Then
            GetGalleryContextMenu().Items(1).Enabled = False
            GetGalleryContextMenu().Items(4).Enabled = False
        End If
    End Sub

End Class
