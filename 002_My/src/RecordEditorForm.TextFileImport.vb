Imports System.IO

Partial Public NotInheritable Class RecordEditorForm

    ''' <summary>
    ''' Reads a text file laid out as a table with tabs between the cells: the first line names the
    ''' dimensions and each later line holds one code for each of them, empty where a dimension has
    ''' no more codes. The codes are then merged as ImportFromXml merges those of its file.
    ''' </summary>
    Private Sub ImportFromFile(ByVal fileName As String)
        Try
            Dim imported As DataTable
            Dim lines() As String
            Dim cells() As String
            Dim i, j As Integer
            lines = File.ReadAllLines(fileName, System.Text.Encoding.Default)
            imported = New DataTable()

            If lines.Length > 0 Then
                cells = lines(0).Split(ControlChars.Tab)
                For j = 0 To cells.Length - 1
                    imported.Columns.Add(cells(j).Trim())
                Next
                For i = 1 To lines.Length - 1
                    cells = lines(i).Split(ControlChars.Tab)
                    For j = 0 To Math.Min(cells.Length, imported.Columns.Count) - 1
                        If cells(j).Trim() <> String.Empty Then
                            Dim newRow As DataRow = imported.NewRow()
                            newRow(j) = cells(j).Trim()
                            imported.Rows.Add(newRow)
                        End If
                    Next
                Next
            End If

            If imported.Rows.Count > 0 Then
                For i = 0 To imported.Columns.Count - 1
                    Dim distinctTable As DataTable = imported.DefaultView.ToTable(True, New String() {imported.Columns(i).ColumnName})
                    If distinctTable.Rows.Count > 0 Then
                        If Not workingTable.Columns.Contains(imported.Columns(i).ColumnName) Then
                            ListBox1.Items.Add(imported.Columns(i).ColumnName)
                            workingTable.Columns.Add(imported.Columns(i).ColumnName, GetType(String))
                        End If
                        workingTable.Merge(distinctTable)
                    End If
                Next
                If codesTable IsNot Nothing Then
                    codesTable.Clear()
                End If
            Else
                MessageBox.Show(Me.Translate(EnvironmentProbe.dgh(-353882013), EnvironmentProbe.dgh(-353882102)))
            End If
        Catch ex As Exception
            MessageBox.Show(Me, Me.Translate(EnvironmentProbe.dgh(-353882065), EnvironmentProbe.dgh(-353881135)), Me.Translate(EnvironmentProbe.dgh(-353881100), EnvironmentProbe.dgh(-353881206)))
        End Try
    End Sub

End Class
