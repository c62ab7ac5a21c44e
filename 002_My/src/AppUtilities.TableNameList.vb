Partial Module AppUtilities

    ''' <summary>
    ''' The second form of LoadColumnValues, for MainForm7's two callers (MainForm7.LoadAndClose.vb:295,
    ''' MainForm7.GroupingsAndViewMode.vb:13): it fills names with the names of the database's tables, names(0) to
    ''' names(lastIndex). Both callers walk the array from 0 to lastIndex inclusive and keep the
    ''' names that start with a 9-character prefix, the names that OnAddEntryClick creates as
    ''' tables, tests with TableExists and drops with RunConditionalUpdate (MainForm7.GroupingsAndViewMode.vb:50-67,
    ''' 104). The names come from the same schema collection that TableExists reads
    ''' (AppUtilities.SqlQueries.vb:509), whose column 2 is the table name. With no table lastIndex is -1.
    ''' </summary>
    Public Sub LoadColumnValues(ByRef names() As String, ByRef lastIndex As Short)
        Dim index As Integer
        If Connection.State.ToString <> EnvironmentProbe.GetString(-353949245) Then
            Connection.Open()
        End If
        Dim dt3 As DataTable = Connection.GetSchema(EnvironmentProbe.GetString(-353529901))

        Try
            lastIndex = CShort(dt3.Rows.Count - 1)
            ReDim names(lastIndex)
            For index = 0 To lastIndex
                names(index) = dt3.Rows(index)(2).ToString
            Next
        Catch ex As SqlClient.SqlException
            MessageBox.Show(ex.Message)
        Finally
            dt3.Dispose()
            Connection.Close()
        End Try
    End Sub

End Module
