Partial Friend Module AppUtilities

    ''' <summary>
    ''' Reads a delimited text file into a new DataTable whose columns are named from the first
    ''' line, storing every value as text. On any exception it shows a message box and returns a
    ''' different, empty table instead of the partly filled one, so callers should check for zero
    ''' columns rather than expect an exception.
    ''' </summary>
    Public Function LoadCsvTable(ByVal fileName As String, ByVal delimiter As String) As DataTable
        ' Create an empty DataTable and populate it with the data read from the CSV file.
        ' The first line is expected to contain the name of the columns
        ' Returns the DataTable

        Dim dt As New DataTable(EnvironmentProbe.GetString(-353596527))
        ' The reader is opened before the Try, so a missing or locked file raises its exception to
        ' the caller without the message box. Once it is open, the Finally always closes it.
        Dim sr As New System.IO.StreamReader(fileName)
        Dim col As DataColumn
        Dim words(), fields() As String
        Dim ictr, nRows As Integer
        Try
            ' The header line sets the column count for all later rows. An empty file makes
            ' ReadLine return Nothing, and the resulting exception ends in the Catch with an empty
            ' table.
            fields = sr.ReadLine.Split(delimiter)
            For ictr = 0 To fields.Length - 1
                col = New DataColumn
                col.ColumnName = fields(ictr)
                dt.Columns.Add(col)
            Next

            ' Now reads the data, one line for each row
            Do While sr.Peek <> -1
                words = sr.ReadLine.Split(delimiter)
                Dim dr As DataRow
                dr = dt.NewRow
                ' Fields are assigned by position up to the row's own field count. A line with
                ' fewer fields than the header leaves the rest of that row empty, while a line
                ' with more fields fails on the extra index and the whole load returns the empty
                ' table.
                nRows = words.Length - 1
                For ictr = 0 To nRows
                    dr(ictr) = words(ictr).ToString
                Next
                dt.Rows.Add(dr)
            Loop
        Catch ex As Exception
            MsgBox(EnvironmentProbe.GetString(-353596505) & ex.Message)
            Return (New DataTable(EnvironmentProbe.GetString(-353596608)))
        Finally
            sr.Close()
        End Try

        Return (dt)
    End Function

    ''' <summary>
    ''' Runs a command built by appending the number to a fixed prefix, then records the number in
    ''' the shared ColumnMode. ColumnMode is set even when the command fails, because
    ''' ExecuteNonQuery reports SQL errors itself instead of throwing.
    ''' </summary>
    Public Sub ExecuteNumbered(ByRef number As Short)
        CommandText = EnvironmentProbe.GetString(-353596588) & number
        ExecuteNonQuery(CommandText)
        ColumnMode = number
    End Sub

    ''' <summary>
    ''' Reads a stored number when the table named by SecondaryText exists; otherwise it creates it
    ''' with two fixed commands and starts from zero. Either way the final number is copied into
    ''' ColumnMode, and the shared PrimaryCode, SecondaryText and CommandText are overwritten.
    ''' </summary>
    Public Sub RefreshSequenceNumber(ByRef number As Short)
        SecondaryText = EnvironmentProbe.GetString(-353596553)
        PrimaryCode = 0
        Try
            ' TableExists opens and then closes the shared Connection, so each later call here
            ' opens it again on its own.
            Dim ret As Boolean = TableExists(SecondaryText)
            If (ret = True) Then
                CommandText = EnvironmentProbe.GetString(-353596549)
                number = 0
                ' Passing the Short to a ByRef Long makes VB convert the value back to Short when
                ' ReadFirstLong returns, so a stored value above 32767 raises an OverflowException
                ' that the SqlException handler does not catch. If the query returns no row,
                ' number stays at the 0 set just before.
                ReadFirstLong(CommandText, number)
            Else
                CommandText = EnvironmentProbe.GetString(-353596641)
                ExecuteNonQuery(CommandText)
                CommandText = EnvironmentProbe.GetString(-353596613)
                ExecuteNonQuery(CommandText)
                number = 0
            End If
        Catch ex0 As SqlClient.SqlException
            MessageBox.Show(ex0.Message)
        End Try
        ColumnMode = number
    End Sub

    ''' <summary>
    ''' Sets isValid to whether the text parses as a whole number from 0 to 255; for example "12"
    ''' gives True, while "256", "-1" or "" give False. The parsed value itself is dropped and text
    ''' is left unchanged.
    ''' </summary>
    Public Sub TryParseByte(ByRef text As String, ByRef isValid As Boolean)
        Dim result As Byte = 0
        Dim parsed As Boolean = [Byte].TryParse(text, result)
        If (parsed) Then
            isValid = True
        Else
            isValid = False
        End If
    End Sub

    ''' <summary>
    ''' Picks a candidate character list from the incoming delimiter value, then checks each
    ''' candidate against the text. Every candidate found is written to delimiter in turn, so the
    ''' last match in list order wins: if the second and fourth candidates both occur, delimiter
    ''' ends as the fourth. found is only ever set to True, so the caller must reset it first; with
    ''' no match both outputs keep their incoming values.
    ''' </summary>
    Public Sub DetectDelimiter(ByRef text As String, ByRef delimiter As String, ByRef found As Boolean)
        Select Case delimiter
            Case EnvironmentProbe.GetString(-353989313)
                For x As Integer = 0 To EnvironmentProbe.GetString(-353596691).ToCharArray.Length - 1
                    If (text.Contains(EnvironmentProbe.GetString(-353596691).ToCharArray()(x))) Then
                        delimiter = EnvironmentProbe.GetString(-353596691).ToCharArray()(x)
                        found = True
                    End If
                Next
            Case EnvironmentProbe.GetString(-353919301)
                Dim y As String = String.Empty
                ' In this case and the similar one below, the shared IsResizing flag switches
                ' between two different candidate lists.
                If IsResizing = False Then
                    y = EnvironmentProbe.GetString(-353596738)
                Else
                    y = EnvironmentProbe.GetString(-353596905)
                End If
                For x As Integer = 0 To y.ToCharArray.Length - 1
                    If (text.Contains(y.ToCharArray()(x))) Then
                        delimiter = y.ToCharArray()(x)
                        found = True
                    End If
                Next
            Case EnvironmentProbe.GetString(-354317307)
                For x As Integer = 0 To EnvironmentProbe.GetString(-353595922).ToCharArray.Length - 1
                    If (text.Contains(EnvironmentProbe.GetString(-353595922).ToCharArray()(x))) Then
                        delimiter = EnvironmentProbe.GetString(-353595922).ToCharArray()(x)
                        found = True
                    End If
                Next
            Case EnvironmentProbe.GetString(-353596699)
                For x As Integer = 0 To EnvironmentProbe.GetString(-353596089).ToCharArray.Length - 1
                    If (text.Contains(EnvironmentProbe.GetString(-353596089).ToCharArray()(x))) Then
                        delimiter = EnvironmentProbe.GetString(-353596089).ToCharArray()(x)
                        found = True
                    End If
                Next
            Case EnvironmentProbe.GetString(-354192218)
                Dim y As String = String.Empty
                If IsResizing = False Then
                    y = EnvironmentProbe.GetString(-353596130)
                Else
                    y = EnvironmentProbe.GetString(-353596181)
                End If
                For x As Integer = 0 To y.ToCharArray.Length - 1
                    If (text.Contains(y.ToCharArray()(x))) Then
                        delimiter = y.ToCharArray()(x)
                        found = True
                    End If
                Next
            ' Any delimiter value not matched by the cases above falls back to a default candidate
            ' list.
            Case Else
                For x As Integer = 0 To EnvironmentProbe.GetString(-353596346).ToCharArray.Length - 1
                    If (text.Contains(EnvironmentProbe.GetString(-353596346).ToCharArray()(x))) Then
                        delimiter = EnvironmentProbe.GetString(-353596346).ToCharArray()(x)
                        found = True
                    End If
                Next
        End Select
        Exit Sub
    End Sub

    ''' <summary>
    ''' Stores the first column of the first row returned. CInt limits the value to the Int32 range
    ''' although result is a Long. A query with no rows yields Nothing, which CInt turns into 0,
    ''' while a DBNull raises an InvalidCastException that the SqlException handler does not catch.
    ''' </summary>
    Public Sub ExecuteScalarInt(ByRef query As String, ByRef result As Long)
        ' Open is called only when the connection state name differs from a fixed string. The same
        ' guard is repeated in the methods below before they use a connection.
        If Connection.State.ToString <> EnvironmentProbe.GetString(-353949245) Then
            Connection.Open()
        End If
        Dim cmd As New SqlClient.SqlCommand(query, Connection)
        Try
            result = CInt(cmd.ExecuteScalar)
        Catch ex As SqlClient.SqlException
            MessageBox.Show(ex.Message)
        Finally
            Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Appends a fixed separator and then the first column of each returned row to whatever result
    ''' already holds. Because result is not cleared, starting from an empty string two rows A and B
    ''' give separator, A, separator, B.
    ''' </summary>
    Public Sub ConcatenateFirstColumn(ByRef query As String, ByRef result As String)
        If Connection.State.ToString <> EnvironmentProbe.GetString(-353949245) Then
            Connection.Open()
        End If
        Try
            Dim ad_1 As New SqlClient.SqlDataAdapter(query, Connection)
            Dim dt_1 As New DataTable()
            ' Fill leaves an already open connection open, so the close in the Finally is what
            ' ends it here.
            ad_1.Fill(dt_1)
            For i As Integer = 0 To dt_1.Rows.Count - 1
                result = result + EnvironmentProbe.GetString(-354032587) + dt_1.Rows(i).Item(0)
            Next
        Catch ex As SqlClient.SqlException
            MessageBox.Show(ex.Message)
        Finally
            Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Stores the first column of the first row, converted implicitly to Single, and leaves result
    ''' untouched when no row comes back. Exit Do runs on the first row, so later rows are never
    ''' read. ReadFirstDouble, ReadFirstLong and ReadFirstDoubleFromQuery below follow the same
    ''' pattern for their types.
    ''' </summary>
    Public Sub ReadFirstSingle(ByRef query As String, ByRef result As Single)
        If Connection.State.ToString <> EnvironmentProbe.GetString(-353949245) Then
            Connection.Open()
        End If
        Dim cmd1 As New SqlClient.SqlCommand(query, Connection)
        Try
            Dim EMessages As SqlClient.SqlDataReader = cmd1.ExecuteReader
            Dim i As Short = 0
            Do While (EMessages.Read)
                If i = 0 Then
                    ' A DBNull value cannot convert to Single and raises an InvalidCastException,
                    ' which passes the SqlException handler and reaches the caller.
                    result = EMessages.GetValue(0)
                    Exit Do
                End If
                i += 1
            Loop
        Catch ex As SqlClient.SqlException
            MessageBox.Show(ex.Message)
        Finally
            Connection.Close()
        End Try
    End Sub

    Public Sub ReadFirstDouble(ByRef query As String, ByRef result As Double)
        If Connection.State.ToString <> EnvironmentProbe.GetString(-353949245) Then
            Connection.Open()
        End If
        Dim cmd1 As New SqlClient.SqlCommand(query, Connection)
        Try
            Dim EMessages As SqlClient.SqlDataReader = cmd1.ExecuteReader
            Dim i As Short = 0
            Do While (EMessages.Read)
                If i = 0 Then
                    result = EMessages.GetValue(0)
                    Exit Do
                End If
                i += 1
            Loop
        Catch ex As SqlClient.SqlException
            MessageBox.Show(ex.Message)
        Finally
            Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' RefreshSequenceNumber sets result to 0 before calling this, so an empty result reads as 0
    ''' there.
    ''' </summary>
    Public Sub ReadFirstLong(ByRef query As String, ByRef result As Long)
        If Connection.State.ToString <> EnvironmentProbe.GetString(-353949245) Then
            Connection.Open()
        End If
        Dim cmd1 As New SqlClient.SqlCommand(query, Connection)
        Try
            Dim EMessages As SqlClient.SqlDataReader = cmd1.ExecuteReader
            Dim i As Short = 0
            Do While (EMessages.Read)
                If i = 0 Then
                    result = EMessages.GetValue(0)
                    Exit Do
                End If
                i += 1
            Loop
        Catch ex As SqlClient.SqlException
            MessageBox.Show(ex.Message)
        Finally
            Connection.Close()
        End Try

    End Sub

    Public Sub ReadFirstDoubleFromQuery(ByRef query As String, ByRef result As Double)
        If Connection.State.ToString <> EnvironmentProbe.GetString(-353949245) Then
            Connection.Open()
        End If
        Dim cmd1 As New SqlClient.SqlCommand(query, Connection)
        Try
            Dim EMessages As SqlClient.SqlDataReader = cmd1.ExecuteReader
            Dim i As Short = 0
            Do While (EMessages.Read)
                If i = 0 Then
                    result = EMessages.GetValue(0)
                    Exit Do
                End If
                i += 1
            Loop

        Catch ex As SqlClient.SqlException
            MessageBox.Show(ex.Message)
        Finally
            Connection.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Works like ReadFirstDouble but reads the zero-based column given by columnIndex; for
    ''' example, 2 reads the third column. An index at or past the column count raises an
    ''' IndexOutOfRangeException, which is not a SqlException and so reaches the caller.
    ''' </summary>
    Public Sub ReadColumnDouble(ByRef query As String, ByRef result As Double, ByRef columnIndex As Short)
        If Connection.State.ToString <> EnvironmentProbe.GetString(-353949245) Then
            Connection.Open()
        End If
        Dim cmd1 As New SqlClient.SqlCommand(query, Connection)
        Try
            Dim EMessages As SqlClient.SqlDataReader = cmd1.ExecuteReader

            Dim i As Short = 0
            Do While (EMessages.Read)
                If i = 0 Then
                    result = EMessages.GetValue(columnIndex)
                    Exit Do
                End If
                i += 1
            Loop
        Catch ex As SqlClient.SqlException
            MessageBox.Show(ex.Message)
        Finally
            Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads index 1 of the first row, so the query must return at least two columns. The reader is
    ''' closed explicitly before the Finally closes the connection.
    ''' </summary>
    Public Sub ReadSecondColumnLong(ByRef query As String, ByRef result As Long)
        If Connection.State.ToString <> EnvironmentProbe.GetString(-353949245) Then
            Connection.Open()
        End If
        Dim cmd1 As New SqlClient.SqlCommand(query, Connection)
        Try
            Dim EMessages As SqlClient.SqlDataReader = cmd1.ExecuteReader

            Dim i As Short = 0
            Do While (EMessages.Read)
                If i = 0 Then
                    result = EMessages.GetValue(1)
                    Exit Do
                End If
                i += 1
            Loop
            EMessages.Close()
        Catch ex As SqlClient.SqlException
            MessageBox.Show(ex.Message)
        Finally
            Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Gives the same result as ExecuteScalarInt, but opens the connection inside the Try. A
    ''' SqlException raised while opening is therefore shown in a message box instead of reaching
    ''' the caller.
    ''' </summary>
    Public Sub TryExecuteScalarInt(ByRef query As String, ByRef result As Long)
        Try
            If Connection.State.ToString <> EnvironmentProbe.GetString(-353949245) Then
                Connection.Open()
            End If
            Dim cmd As New SqlClient.SqlCommand(query, Connection)
            result = CInt(cmd.ExecuteScalar)
        Catch ex As SqlClient.SqlException
            MessageBox.Show(ex.Message)
        Finally
            Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Adds one to count for each returned row, starting from the caller's value rather than zero;
    ''' a count of 5 and a three-row result leave 8. On a SQL error the rows already read stay
    ''' counted.
    ''' </summary>
    Public Sub CountRows(ByRef query As String, ByRef count As Long)
        If Connection.State.ToString <> EnvironmentProbe.GetString(-353949245) Then
            Connection.Open()
        End If
        Dim cmd As New SqlClient.SqlCommand(query, Connection)
        Try
            Dim EMessages As SqlClient.SqlDataReader = cmd.ExecuteReader
            Do While (EMessages.Read)
                count += 1
            Loop
            EMessages.Close()
        Catch ex As SqlClient.SqlException
            MessageBox.Show(ex.Message)
        Finally
            Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs a statement on the connection passed in instead of the shared one and records success
    ''' or failure in the shared IsConnected. The Open happens before the Try, so a failed open
    ''' reaches the caller and leaves IsConnected unchanged.
    ''' </summary>
    Public Sub ExecuteNonQueryOn(ByRef query As String, ByRef targetConnection As SqlClient.SqlConnection)
        If targetConnection.State.ToString <> EnvironmentProbe.GetString(-353949245) Then
            targetConnection.Open()
        End If
        Try
            Dim cmd1 As New SqlClient.SqlCommand(query, targetConnection)
            ' A CommandTimeout of 0 means no time limit, so long statements are not cut off.
            cmd1.CommandTimeout = 0
            cmd1.ExecuteNonQuery()
            ' Close on an already closed connection does nothing, so the repeated closes in this
            ' method and in ExecuteNonQuery have no further effect.
            targetConnection.Close()
            IsConnected = True
        Catch ex As SqlClient.SqlException
            MessageBox.Show(ex.Message)
            targetConnection.Close()
            IsConnected = False
        Finally
            targetConnection.Close()
        End Try
        Exit Sub
    End Sub

    ''' <summary>
    ''' Switches to the wait cursor, then runs a statement on the shared Connection with no timeout.
    ''' SQL errors are shown in a message box and recorded in IsConnected instead of being thrown,
    ''' which lets ExecuteNumbered and RefreshSequenceNumber carry on after a failure.
    ''' </summary>
    Public Sub ExecuteNonQuery(ByRef query As String)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Try
            ' Opening happens inside the Try, so a SqlException while connecting also sets
            ' IsConnected to False.
            If Connection.State.ToString <> EnvironmentProbe.GetString(-353949245) Then
                Connection.Open()
            End If
            Dim cmd1 As New SqlClient.SqlCommand(query, Connection)

            cmd1.CommandTimeout = 0
            cmd1.ExecuteNonQuery()
            Connection.Close()
            IsConnected = True
        Catch ex As SqlClient.SqlException
            MessageBox.Show(ex.Message)
            Connection.Close()
            IsConnected = False
        Finally
            Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs a query built around objectName and, when its scalar result is 1, runs a second
    ''' statement built from a fixed prefix and objectName, overwriting the shared CommandText. Any
    ''' other result skips the second statement.
    ''' </summary>
    Public Sub RunConditionalUpdate(ByRef objectName As String)
        Dim cmd As New SqlClient.SqlCommand()
        Dim result As Byte = 0


        cmd.CommandText = EnvironmentProbe.GetString(-353596389) + objectName + EnvironmentProbe.GetString(-353595422)

        Try
            If Connection.State.ToString <> EnvironmentProbe.GetString(-353949245) Then
                Connection.Open()
            End If

            cmd.Connection = Connection
            ' The scalar is converted to Byte. Nothing becomes 0 and skips the second statement,
            ' while a DBNull or a value outside 0 to 255 throws and is reported by the general
            ' Exception handler.
            result = cmd.ExecuteScalar()
            If (result = 1) Then
                CommandText = EnvironmentProbe.GetString(-353595513) + objectName
                Dim cmds As New SqlClient.SqlCommand(CommandText, Connection)
                cmds.ExecuteNonQuery()
            End If
            Connection.Close()

        Catch ex As SqlClient.SqlException
            MessageBox.Show(ex.Message)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Connection.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Overwrites columnName with 1, 2, 3 and so on in the order the query returns rows, then
    ''' writes the changes back through commands generated by SqlCommandBuilder; three rows get 1, 2
    ''' and 3. The builder needs a single-table query with a primary key or unique column, and any
    ''' failure is shown with its full exception text.
    ''' </summary>
    Public Sub UpdateColumnFromQuery(ByRef query As String, ByRef columnName As String)
        ' The arguments are the select command and the column to be numbered from 1
        Dim ds As New DataSet()
        Dim ad1 As New SqlClient.SqlDataAdapter()
        If Connection.State.ToString <> EnvironmentProbe.GetString(-353949245) Then
            Connection.Open()
        End If
        ad1.SelectCommand = New SqlClient.SqlCommand(query, Connection)
        Dim comandbuilder As New SqlClient.SqlCommandBuilder(ad1)
        Try
            ad1.Fill(ds)
            ' Now Let's say to give progressive numbering
            Dim ctr As Integer = 0
            For ctr = 0 To ds.Tables(0).Rows.Count - 1
                Dim item As Integer = ctr + 1
                ds.Tables(0).Rows(ctr).Item(columnName) = item
            Next
            ' ... and finally let's update the table
            Dim cb As SqlClient.SqlCommand = comandbuilder.GetUpdateCommand()
            ' Update sends one generated UPDATE for each modified row of the filled table.
            ad1.Update(ds.Tables(0))
            Connection.Close()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the schema collection named by a fixed string, filtered by table name, and returns
    ''' the number of columns of that schema table, not its rows, so both branches give the same
    ''' value. GetSchema runs before the Try, so its exceptions reach the caller.
    ''' </summary>
    Public Sub GetColumnCount(ByRef tableName As String, ByRef count As Integer)
        If Connection.State.ToString <> EnvironmentProbe.GetString(-353949245) Then
            Connection.Open()
        End If
        ' Only the third of the four restriction slots is set; the others stay Nothing and do not
        ' filter.
        Dim tableRestrictions(3) As String
        tableRestrictions(2) = tableName
        Dim dt3 As DataTable = Connection.GetSchema(EnvironmentProbe.GetString(-353529901), tableRestrictions)

        Try

            If dt3.Columns.Count = 0 Then
                count = 0
            Else
                count = dt3.Columns.Count
            End If
        Catch ex As SqlClient.SqlException
            MessageBox.Show(ex.Message)
        Finally
            dt3.Dispose()
            Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs a fixed query over a connection string built from three fixed parts. Each first-column
    ''' value is reduced to a file name without folder or extension and compared with fileName
    ''' ignoring case, so a row ending in \Sales.mdf matches "sales". Every row is checked, even
    ''' after a match.
    ''' </summary>
    Public Function FileExistsInDatabase(ByVal fileName As String) As Boolean
        ' Checks the existence of a database by reading the list
        ' returned by a sql command
        ' Returns True if the DB exists
        Dim sqlConString As String = EnvironmentProbe.GetString(-354312016) + EnvironmentProbe.GetString(-354312106) + EnvironmentProbe.GetString(-353598609)
        Dim conn As New System.Data.SqlClient.SqlConnection(sqlConString)
        ' This first connection is opened outside the Try, so a failure here reaches the caller
        ' instead of returning False. It is disposed in the Finally, while the lookup itself runs
        ' on the second connection.
        If conn.State <> ConnectionState.Open Then conn.Open()
        Dim found As Boolean = False

        Try
            Using conn1 As New System.Data.SqlClient.SqlConnection(sqlConString)
                conn1.Open()
                Using cmd As New System.Data.SqlClient.SqlCommand(EnvironmentProbe.GetString(-353595503), conn1)
                    Using EMessages As System.Data.SqlClient.SqlDataReader = cmd.ExecuteReader()
                        While EMessages.Read()
                            Dim strdb As String = IO.Path.GetFileNameWithoutExtension(EMessages(0).ToString())
                            If strdb.ToUpper = fileName.ToUpper Then found = True
                        End While
                    End Using
                End Using
            End Using
        Catch ex As Exception
            ' Any error during the lookup is reported as not found.
            found = False
        Finally
            conn.Dispose()
        End Try
        Return found
    End Function

    ''' <summary>
    ''' Builds a connection string around databaseName and a statement around value, each between
    ''' fixed parts, and returns whether the statement produces rows. Nothing is caught here, so
    ''' connection or SQL errors reach the caller.
    ''' </summary>
    Public Function HasRowsAfterExecute(ByRef databaseName As String, ByRef value As String) As Boolean
        ' Returns True if the command returns rows
        Dim sqlConString As String = EnvironmentProbe.GetString(-353595458) + databaseName + EnvironmentProbe.GetString(-353595575)
        Dim sqlstring As String = EnvironmentProbe.GetString(-353595647) + value + EnvironmentProbe.GetString(-354095969)

        Using conn As New SqlClient.SqlConnection(sqlConString)
            conn.Open()

            Using cmd As New SqlClient.SqlCommand(sqlstring, conn)
                ' The statement executes twice, once here and once by ExecuteReader below, and
                ' only the second execution decides the result.
                cmd.ExecuteNonQuery()
                Using EMessages As SqlClient.SqlDataReader = cmd.ExecuteReader()
                    Return EMessages.HasRows
                End Using
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Returns True when the schema query, filtered by tableName in the third slot as in
    ''' GetColumnCount, returns at least one row. The shared Connection is closed afterwards, and a
    ''' GetSchema failure happens before the Try and reaches the caller.
    ''' </summary>
    Public Function TableExists(ByRef tableName As String) As Boolean
        ' Checks the existence of a table in the SQL server database
        ' Return a Boolean value
        '
        Dim ret As Boolean
        If Connection.State.ToString <> EnvironmentProbe.GetString(-353949245) Then
            Connection.Open()
        End If
        Dim tableRestrictions(3) As String
        tableRestrictions(2) = tableName
        Dim dt3 As DataTable = Connection.GetSchema(EnvironmentProbe.GetString(-353529901), tableRestrictions)

        Try
            If dt3.Rows.Count = 0 Then
                ret = False
            Else
                ret = True
            End If
        Catch ex As SqlClient.SqlException
            MessageBox.Show(ex.Message)
        Finally
            dt3.Dispose()
            Connection.Close()
        End Try
        Return (ret)
    End Function
End Module
