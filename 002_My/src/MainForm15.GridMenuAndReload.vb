' Two handlers of this form: one decides which context-menu items are enabled each time the menu
' opens, from checkbox states and the grid's first column header; the other rebinds the grid to a
' freshly filled table and resets its column layout.
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D

Partial Friend NotInheritable Class MainForm15
    Inherits Form

    Private Sub UpdateMenuItemStates(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles GroupBox_graphs_subdocuments_rows.Opening
        Dim cellvalue As String
        If CheckBox_text_indexing.Checked = True Then GroupBox_graphs_subdocuments_rows.Items(1).Enabled = False Else GroupBox_graphs_subdocuments_rows.Items(1).Enabled = True
        ' This check can only disable item 1, so it overrides the previous line's result.
        If CheckBox_tb_selected.Enabled = False Then GroupBox_graphs_subdocuments_rows.Items(1).Enabled = False
        cellvalue = DataGridView_1.Columns(0).HeaderText
        ' When the first header matches this text, items 0, 1 and 4 are disabled whatever the
        ' checks above decided.
        If cellvalue = "Posizione in tabella" Then
            GroupBox_graphs_subdocuments_rows.Items(0).Enabled = False
            GroupBox_graphs_subdocuments_rows.Items(1).Enabled = False
            GroupBox_graphs_subdocuments_rows.Items(4).Enabled = False
        End If
    End Sub

    Private Sub ReloadGridData(sender As Object, e As EventArgs) Handles ReloadButton.Click
        DataGridView_1.Width = Panel_grid.Width
        Cursor.Current = Cursors.WaitCursor
        AppUtilities.CommandText2 = ""
        Dim dt As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText2)
        DataGridView_1.DataSource = Nothing
        DataGridView_1.Rows.Clear()
        ' The grid stays hidden while it is rebound and sized. The width settings need at least
        ' three columns in the table.
        DataGridView_1.Visible = False
        DataGridView_1.DataSource = dt
        DataGridView_1.Columns(0).Width = 50
        DataGridView_1.Columns(1).Width = 50
        DataGridView_1.Columns(2).Width = 1500
        DataGridView_1.Columns(0).Frozen = True
        DataGridView_1.Visible = True
        DataGridView_1.Refresh()
        AppUtilities.Arguments(62) = ""
        Cursor.Current = Cursors.Default
    End Sub
End Class
