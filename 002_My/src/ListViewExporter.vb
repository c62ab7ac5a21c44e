' Moves ListView contents out to files and in from a SQL query, and sorts a ListView when a header
' is clicked. The export methods read columns and items straight from the passed view. Most of
' them ask the user for a target through a SaveFileDialog opened in AppUtilities.DataFolderPath,
' delete any existing file and then write. SortByColumn rewrites the clicked header's text with a
' marker prefix and installs a ListViewItemComparer, so the marker on the header decides the
' direction of the next click. LoadFromSql adds columns and items to whatever the view already
' holds rather than replacing them.
#Region " Medline "
Public NotInheritable Class ListViewExporter
#Region " Save ListView to File "
	Public Sub WalkListViewItems(ByVal fileName As String, ByRef view As ListView, ByVal separator As String)
		Dim index As Integer
		For Each item As ListViewItem In view.Items
			For index = 0 To item.SubItems.Count - 1
			Next
		Next
	End Sub
	''' <summary>
	''' Writes one header line of column texts, then one line per item with one cell per column.
	''' Each value is wrapped between two fixed strings, and inner occurrences of the opening string
	''' are replaced by a third. Returns True only if no exception occurs. Any failure, such as an
	''' item with fewer subitems than the view has columns, returns False and can leave a partly
	''' written file.
	''' </summary>
	Public Function ExportToCsv(ByVal fileName As String, ByVal view As ListView) As Boolean
		Try
			Dim rowIndex As Integer
			Dim columnIndex As Integer
			Dim cellIndex As Integer
			Dim target As String = fileName
			' Any existing file is removed before the writer creates the new one.
			AppUtilities.DeleteFileIfExists(target)
			Using writer As New System.IO.StreamWriter(fileName)
			For columnIndex = 0 To view.Columns.Count - 1
				writer.Write(EnvironmentProbe.GetString(-354078516) & view.Columns(columnIndex).Text.Replace(EnvironmentProbe.GetString(-354078516), EnvironmentProbe.GetString(-353922550)) & EnvironmentProbe.GetString(-354032539))
			Next columnIndex
			writer.WriteLine()
			For rowIndex = 0 To view.Items.Count - 1
				' Cells are counted by the view's columns, not by the item's subitems, so every
				' row has as many cells as the header line.
				For cellIndex = 0 To view.Columns.Count - 1
					writer.Write(EnvironmentProbe.GetString(-354078516) & view.Items(rowIndex).SubItems(cellIndex).Text.Replace(EnvironmentProbe.GetString(-354078516), EnvironmentProbe.GetString(-353922550)) & EnvironmentProbe.GetString(-354032539))
				Next cellIndex
				writer.WriteLine()
			Next rowIndex
			End Using
		Catch ex As Exception
			Return False
		End Try
		Return True
	End Function
	''' <summary>
	''' Copies the view into a DataTable whose columns are all strings, hands it to
	''' AppUtilities.WriteWorksheetFile, and reports the Boolean result in a message box. fileName
	''' is only the name the dialog suggests.
	''' </summary>
	Public Sub SaveListViewAsTable(ByVal fileName As String, ByVal view As ListView)
		Dim sheetName As String
		Dim dialog As SaveFileDialog

		dialog = New SaveFileDialog
		dialog.Title = EnvironmentProbe.GetString(-353394930)
		dialog.Filter = EnvironmentProbe.GetString(-353394908)
		dialog.FileName = fileName
		dialog.InitialDirectory = AppUtilities.DataFolderPath

		' Or evaluates both sides, but ShowDialog is called once, so the dialog appears once.
		' Cancelling or leaving the name empty ends the method without writing.
		If ((dialog.ShowDialog <> Windows.Forms.DialogResult.OK) Or (dialog.FileName = System.String.Empty)) Then Exit Sub
		Dim columnNames As List(Of String) = New List(Of String)
		Dim index As Integer = 0
		' Header texts become the DataTable column names in display order, and each column is
		' typed as String.
		For Each header As ColumnHeader In view.Columns
			columnNames.Add(view.Columns(index).Text)
			index += 1
		Next
		Dim table As DataTable = New DataTable
		For Each columnName As String In columnNames
			table.Columns.Add(columnName, GetType(System.String))
		Next
		index = 0
		Dim row As DataRow
		For Each item As ListViewItem In view.Items
			row = table.NewRow
			Dim cell As Integer
			' The loop stops at Count - 2, so the last subitem of each item is not copied. For
			' example, an item with 4 subitems fills table cells 0 to 2 only.
			For cell = 0 To item.SubItems.Count - 2
				row.Item(cell) = item.SubItems(cell).Text
			Next cell
			table.Rows.Add(row)
		Next item
		sheetName = EnvironmentProbe.GetString(-354069972)
		If AppUtilities.WriteWorksheetFile(dialog.FileName, table, sheetName, (AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966))) Then
			MsgBox(AppUtilities.Messages(1709))
		Else
			MsgBox(AppUtilities.Messages(1744) & EnvironmentProbe.GetString(-354069966))
		End If
	End Sub

	''' <summary>
	''' Releases a COM reference and then forces a garbage collection. Any exception from the
	''' release is swallowed, and the collection runs either way.
	''' </summary>
	Private Sub ReleaseObject(ByVal target As Object)
		Try
			System.Runtime.InteropServices.Marshal.ReleaseComObject(target)
			target = Nothing
		Catch ex As System.Exception
			target = Nothing
		Finally
			System.GC.Collect()
		End Try
	End Sub

	''' <summary>
	''' Builds one line per item from its text and its second subitem, joined and ended by fixed
	''' strings, then lets the user choose where to save the result.
	''' </summary>
	Public Sub SaveItemsAsText(ByRef view As ListView)
		Dim content As String = String.Empty
		Dim item As ListViewItem
		Try
			' An item without a second subitem throws, which ends the loop. The lines built so far
			' are kept, and the dialog still opens.
			For Each item In view.Items
				content += item.Text & EnvironmentProbe.GetString(-354029541) & item.SubItems(1).Text & EnvironmentProbe.GetString(-354026867)
			Next item
		Catch ex As Exception
		End Try
		Dim dialog As New SaveFileDialog
		dialog.Filter = EnvironmentProbe.GetString(-353395002)
		dialog.FileName = EnvironmentProbe.GetString(-353394979)
		dialog.InitialDirectory = AppUtilities.DataFolderPath
		If dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
			Dim target As String = dialog.FileName
			AppUtilities.DeleteFileIfExists(target)
			Dim writer As New System.IO.StreamWriter(dialog.FileName)
			writer.Write(content)
			writer.Close()
		End If
	End Sub
	''' <summary>
	''' Follows the same flow as SaveItemsAsText but writes only each item's main text.
	''' </summary>
	Public Sub SaveTextSummary(ByRef view As ListView)
		Dim content As String = String.Empty
		Dim item As ListViewItem
		Try
			For Each item In view.Items
				content += item.Text & EnvironmentProbe.GetString(-354026867)
			Next
		Catch ex As Exception
		End Try
		Dim dialog As New SaveFileDialog
		dialog.Filter = EnvironmentProbe.GetString(-354222178)
		dialog.FileName = EnvironmentProbe.GetString(-353990140)
		dialog.InitialDirectory = AppUtilities.DataFolderPath
		If dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
			Dim target As String = dialog.FileName
			AppUtilities.DeleteFileIfExists(target)
			Dim writer As New System.IO.StreamWriter(dialog.FileName)
			writer.Write(content)
			writer.Close()
		End If
	End Sub
	''' <summary>
	''' Collects the main text of checked items only. The success message appears only after the
	''' user confirms a file name.
	''' </summary>
	Public Sub AppendCheckedItems(ByRef view As ListView, ByRef fileName As String)
		Dim content As String = String.Empty
		Dim item As ListViewItem
		Try
			For Each item In view.Items
				Dim isChecked As Boolean = item.Checked
				If isChecked Then content += item.Text & EnvironmentProbe.GetString(-354026867)
			Next
		Catch ex As Exception
		End Try
		Dim dialog As New SaveFileDialog
		dialog.Filter = EnvironmentProbe.GetString(-353394961)
		dialog.FileName = fileName
		dialog.InitialDirectory = AppUtilities.DataFolderPath
		If (dialog.ShowDialog = Windows.Forms.DialogResult.OK) Then
			Dim target As String = dialog.FileName
			AppUtilities.DeleteFileIfExists(target)
			' Append mode is requested, but the file was just deleted, so the result holds only
			' this content, encoded as UTF-16.
			Dim writer As New System.IO.StreamWriter(dialog.FileName, True, System.Text.Encoding.Unicode)
			writer.Write(content)
			writer.Close()
		Else
			Exit Sub
		End If
		MsgBox(AppUtilities.Messages(1709))
	End Sub
	''' <summary>
	''' Runs query against AppUtilities.Connection after setting a bold 8-point font on the view,
	''' then adds one column per result column and one item per result row.
	''' </summary>
	Public Sub LoadFromSql(ByRef view As ListView, ByRef query As String, ByRef tableName As String)
		Dim adapter As System.Data.SqlClient.SqlDataAdapter
		Dim table As DataTable
		view.Font = New Drawing.Font(EnvironmentProbe.GetString(-354029936), 8, Drawing.FontStyle.Bold)
		adapter = New System.Data.SqlClient.SqlDataAdapter(query, AppUtilities.Connection)
		table = New DataTable
		adapter.Fill(table)
		Dim rowIndex As Integer = 0
		Dim columnIndex As Integer = 0
		Dim values(table.Columns.Count) As String
		For rowIndex = 0 To table.Columns.Count - 1
			view.Columns.Add(table.Columns(rowIndex).ColumnName.ToString)
		Next
		For rowIndex = 0 To table.Rows.Count - 1
			Dim item As ListViewItem
			For columnIndex = 0 To table.Columns.Count - 1
				' The first column is uppercased and kept as text. Every other column must be
				' numeric, so a value such as n/a becomes "0".
				If columnIndex = 0 Then 'Caption
					values(columnIndex) = UCase(table.Rows(rowIndex).Item(columnIndex).ToString)
				Else
					values(columnIndex) = table.Rows(rowIndex).Item(columnIndex).ToString
					If (Not IsNumeric(values(columnIndex))) Then
						values(columnIndex) = 0
					End If
					' Right alignment is set for each non-first column on every row. With no rows,
					' the alignment stays unchanged.
					view.Columns(columnIndex).TextAlign = HorizontalAlignment.Right
				End If
			Next columnIndex
			item = New ListViewItem(values)
			view.Items.Add(item)
		Next rowIndex
	End Sub
#End Region

#Region " Order "
	''' <summary>
	''' Picks the direction from the header marker. A second click on the same column whose text
	''' starts with the ascending marker sorts descending; any other click sorts ascending.
	''' </summary>
	Public Sub SortByColumn(ByRef view As ListView, ByVal sender As Object, ByVal e As ColumnClickEventArgs, ByVal lastColumn As ColumnHeader)
		Dim clickedColumn As ColumnHeader
		Dim order As SortOrder
		clickedColumn = view.Columns(e.Column)
		If (lastColumn Is Nothing) Then
			order = SortOrder.Ascending
		Else
			If (clickedColumn.Equals(lastColumn)) Then
				If (lastColumn.Text.StartsWith(EnvironmentProbe.GetString(-354080709))) Then
					order = SortOrder.Descending
				Else
					order = SortOrder.Ascending
				End If
			Else
				order = SortOrder.Ascending
			End If
			' The previous header loses its first two characters when its first character equals
			' one of two fixed strings.
			If ((Left((lastColumn.Text).Substring(0), 1) = EnvironmentProbe.GetString(-354096298)) Or (Left((lastColumn.Text).Substring(0), 1) = EnvironmentProbe.GetString(-354184715))) Then lastColumn.Text = (lastColumn.Text).Substring(2)
		End If
		lastColumn = clickedColumn
		If (order = SortOrder.Ascending) Then
			lastColumn.Text = EnvironmentProbe.GetString(-354080709) & lastColumn.Text
		Else
			lastColumn.Text = EnvironmentProbe.GetString(-354106222) & lastColumn.Text
		End If
		' The comparer reads the subitem at the clicked column's index.
		view.ListViewItemSorter = New ListViewItemComparer(e.Column, order)
		view.Sort()
	End Sub

	''' <summary>
	''' Compares two ListViewItems on one subitem column: as numbers when both texts are numeric,
	''' otherwise as dates when both parse as dates, otherwise as strings. Descending order swaps
	''' the arguments rather than negating the result.
	''' </summary>
	Public NotInheritable Class ListViewItemComparer
		Implements IComparer

		Private columnIndex As Integer
		Private order As SortOrder

		Public Sub New(ByVal column As Integer, ByVal sorting As SortOrder)
			columnIndex = column
			order = sorting
		End Sub

		Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
			Dim textX, textY As String
			Dim result As Integer
			Dim itemX As ListViewItem = CType(x, ListViewItem)
			Dim itemY As ListViewItem = CType(y, ListViewItem)
			' An item with too few subitems compares as an empty string. That string is neither
			' numeric nor a date, so the pair falls through to string comparison.
			If itemX.SubItems.Count <= columnIndex Then
				textX = String.Empty
			Else
				textX = itemX.SubItems(columnIndex).Text
			End If
			If itemY.SubItems.Count <= columnIndex Then
				textY = String.Empty
			Else
				textY = itemY.SubItems(columnIndex).Text
			End If
			If order = SortOrder.Ascending Then
				' Numeric comparison puts "9" before "10", whereas a string comparison would put
				' "10" first.
				If IsNumeric(textX) And IsNumeric(textY) Then
					result = Val(textX).CompareTo(Val(textY))
				ElseIf IsDate(textX) And IsDate(textY) Then
					result = DateTime.Parse(textX).CompareTo(DateTime.Parse(textY))
				Else
					result = String.Compare(textX, textY)
				End If
			Else
				If IsNumeric(textX) And IsNumeric(textY) Then
					result = Val(textY).CompareTo(Val(textX))
				ElseIf IsDate(textX) And IsDate(textY) Then
					result = DateTime.Parse(textY).CompareTo(DateTime.Parse(textX))
				Else
					result = String.Compare(textY, textX)
				End If
			End If
			Return result
		End Function
	End Class
#End Region

End Class
#End Region
