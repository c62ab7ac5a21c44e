Imports System.Data.SqlClient
Imports System.IO
Imports System.Text
Imports Microsoft.Win32

Partial Module AppUtilities


  ''' <summary>
  ''' Each row read overwrites result, so after the loop it holds column 0 of the last row. With no
  ''' rows, result keeps the value it came in with. The shared Connection is opened when its state
  ''' text differs from the dgh string, and it is closed in Finally whether or not the query
  ''' succeeds. Only SqlException is caught and shown.
  ''' </summary>
  Public Sub QueryFirstColumn(ByRef query As String, ByRef result As String)

    'copia in result il valore della prima colonna restituito da "query"

    If Connection.State.ToString <> EnvironmentProbe.dgh(-353949245) Then Connection.Open()
    Dim cmd As New SqlCommand(query, Connection)
    Try
      Dim reader As SqlDataReader = cmd.ExecuteReader()
      While reader.Read()
        result = reader.GetValue(0) 'valore del primo campo della riga
      End While
      reader.Close()
    Catch ex As SqlException
      MessageBox.Show(ex.Message)
    Finally
      Connection.Close()
    End Try
  End Sub
  ''' <summary>
  ''' Same flow as QueryFirstColumn, but it reads ordinal 1, so the query must return at least two
  ''' columns. With only one column, GetValue(1) raises IndexOutOfRangeException. The SqlException
  ''' handler does not catch that error, though Finally still closes the connection.
  ''' </summary>
  Public Sub QuerySecondColumn(ByRef query As String, ByRef result As String)

    'copia in result il valore della SECONDA colonna restituito da "query"

    If Connection.State.ToString <> EnvironmentProbe.dgh(-353949245) Then Connection.Open()
    Dim cmd As New SqlCommand(query, Connection)
    Try
      Dim reader As SqlDataReader = cmd.ExecuteReader()
      While reader.Read()
        result = reader.GetValue(1) 'valore del secondo campo della riga
      End While
      reader.Close()
    Catch ex As SqlException
      MessageBox.Show(ex.Message)
    Finally
      Connection.Close()
    End Try
  End Sub

  ''' <summary>
  ''' source is typed Object, so late binding picks the WriteToServer overload at run time from the
  ''' object's actual type, such as a DataTable, a DataRow array or an IDataReader. Any failure is
  ''' shown and HasPendingUpdates is set to True. Nothing is rethrown, so that flag is the only
  ''' trace of the failure left for callers. The connection is closed inside the Using block after
  ''' the write in both cases.
  ''' </summary>
  Public Sub BulkCopyValue(ByRef source As Object, ByRef tableName As String)

    If Connection.State.ToString <> EnvironmentProbe.dgh(-353949245) Then Connection.Open()
    'BulkCopy Metodo che inserisce tutti gli oggetti nella tabella di destinazione
    Using bulkCopy As New SqlBulkCopy(Connection)
      'imposto la tabella di destinazione in cui inserire i dati
      bulkCopy.DestinationTableName = tableName
      'imposto il Timeout del SqlBulkCopyObject = illimitato
      bulkCopy.BulkCopyTimeout = 0

      'metodo per copiare i dati dall'origine alla Tabella di destinazione Sql già esistente
      Try
        bulkCopy.WriteToServer(source)
      Catch ex As Exception
        MessageBox.Show(ex.Message)
        HasPendingUpdates = True
      End Try
      'chiudo la connessione
      Connection.Close()
    End Using
  End Sub


  Public Sub CloseOpenForms()
    ' The loop walks OpenForms from the last index down, because closing a form removes it from
    ' the collection; counting upward would skip the form that moves into the closed one's slot. A
    ' form whose Name equals the dgh string stays open. IsTrialMode is set to True after the loop
    ' in every case.
    For index As Integer = Application.OpenForms.Count - 1 To 0 Step -1
      Dim openForm As Form = Application.OpenForms(index)
      If openForm.Name.ToString <> EnvironmentProbe.dgh(-354307252) Then
        openForm.Close()
      End If
    Next
    IsTrialMode = True
  End Sub

  Public Sub ApplyStyleSetting(ByRef target As Object)
    Dim settingName As String
    ' FileTypeCode picks settingName only for codes 1 to 4; any other code leaves it Nothing, and
    ' it is passed on that way.
    Select Case FileTypeCode
      Case 1
        settingName = EnvironmentProbe.dgh(-353601391)
      Case 2
        settingName = EnvironmentProbe.dgh(-353601364)
      Case 3
        settingName = EnvironmentProbe.dgh(-353601352)
      Case 4
        settingName = EnvironmentProbe.dgh(-353601452)
    End Select
    Try
      ' The first CallByName reads a property of target. The second calls a member on that result
      ' with settingName, 204, True and True. Any exception, including a member that late binding
      ' cannot find, is shown with its full text and stack trace.
      Dim value As Integer = CInt(CallByName(CallByName(target, EnvironmentProbe.dgh(-353601440), CallType.Get), EnvironmentProbe.dgh(-353601429), CallType.Get, settingName, 204, True, True))
    Catch ex As Exception
      MessageBox.Show(ex.ToString)
    End Try
  End Sub

  ''' <summary>
  ''' Builds one statement into CommandText and runs it through ExecuteNonQuery: the table name
  ''' between two fixed pieces, then one entry per column numbered from 1. Str gives positive
  ''' numbers a leading space, which Trim removes. Entries 1 to columnCount-1 end with one piece and
  ''' the last entry with another. For columnCount 3 the loop writes entries 1 and 2 and the step
  ''' after it writes 3. For 1 or less the loop does not run, and only the final entry, numbered
  ''' with columnCount itself, is written.
  ''' </summary>
  Public Sub BuildCreateTableScript(ByRef tableName As String, ByRef columnCount As Short)
    ''''''''QUERY ARGUMENT CREATION
    Dim script As String
    script = EnvironmentProbe.dgh(-353601534) + tableName + EnvironmentProbe.dgh(-353601520)
    For index As Integer = 1 To columnCount - 1
      script = script + EnvironmentProbe.dgh(-354077902) + Trim(Str(index)) + EnvironmentProbe.dgh(-353601500) + Trim(Str(index)) + EnvironmentProbe.dgh(-353601488)
    Next
    script = script + EnvironmentProbe.dgh(-354077902) + Trim(Str(columnCount)) + EnvironmentProbe.dgh(-353601500) + Trim(Str(columnCount)) + EnvironmentProbe.dgh(-353600570)
    CommandText = script
    ExecuteNonQuery(CommandText)
  End Sub

  ''' <summary>
  ''' The table name comes from SecondaryText, not from table, and column 0 is skipped. The loop
  ''' covers columns 1 to Count-2. When a For loop ends, its counter holds one past the end value,
  ''' so the final entry uses Count-1, the last column. With 5 columns the loop writes 1 to 3 and
  ''' the final entry uses 4. With 2 columns the loop does not run and index stays 1. Fewer than 2
  ''' columns makes Columns.Item(1) fail.
  ''' </summary>
  Public Sub BuildColumnListScript(ByRef table As DataTable)
    ''''''''QUERY ARGUMENT CREATION
    Dim script As String
    script = EnvironmentProbe.dgh(-353601534) + SecondaryText + EnvironmentProbe.dgh(-353601520)
    Dim index, lastIndex As Int16
    lastIndex = table.Columns.Count - 2
    For index = 1 To lastIndex
      script = script + EnvironmentProbe.dgh(-354077902) + Trim(table.Columns.Item(index).ColumnName.ToString) + EnvironmentProbe.dgh(-353600566) + Trim(table.Columns.Item(index).ColumnName.ToString) + EnvironmentProbe.dgh(-353600537)
    Next
    script = script + EnvironmentProbe.dgh(-354077902) + Trim(table.Columns.Item(index).ColumnName.ToString) + EnvironmentProbe.dgh(-353601500) + Trim(table.Columns.Item(index).ColumnName.ToString) + EnvironmentProbe.dgh(-353599043)
    CommandText = script
    ExecuteNonQuery(CommandText)
  End Sub

  ''' <summary>
  ''' Uses the same column range as BuildColumnListScript but different closing pieces after each
  ''' entry.
  ''' </summary>
  Public Sub BuildColumnValuesScript(ByRef table As DataTable)
    ''''''''QUERY ARGUMENT CREATION
    Dim script As String
    script = EnvironmentProbe.dgh(-353601534) + SecondaryText + EnvironmentProbe.dgh(-353601520)
    Dim index, lastIndex As Int16
    lastIndex = table.Columns.Count - 2
    For index = 1 To lastIndex
      script = script + EnvironmentProbe.dgh(-354077902) + Trim(table.Columns.Item(index).ColumnName.ToString) + EnvironmentProbe.dgh(-353600566) + Trim(table.Columns.Item(index).ColumnName.ToString) + EnvironmentProbe.dgh(-353601488)
    Next
    script = script + EnvironmentProbe.dgh(-354077902) + Trim(table.Columns.Item(index).ColumnName.ToString) + EnvironmentProbe.dgh(-353601500) + Trim(table.Columns.Item(index).ColumnName.ToString) + EnvironmentProbe.dgh(-353600570)
    CommandText = script
    ExecuteNonQuery(CommandText)
  End Sub

  ''' <summary>
  ''' Produces exactly the same text as BuildColumnValuesScript, so a change to one is not picked up
  ''' by the other.
  ''' </summary>
  Public Sub BuildColumnScript(ByRef table As DataTable)
    ''''''''QUERY ARGUMENT CREATION
    Dim script As String
    script = EnvironmentProbe.dgh(-353601534) + SecondaryText + EnvironmentProbe.dgh(-353601520)
    Dim index, lastIndex As Int16
    lastIndex = table.Columns.Count - 2
    For index = 1 To lastIndex
      script = script + EnvironmentProbe.dgh(-354077902) + Trim(table.Columns.Item(index).ColumnName.ToString) + EnvironmentProbe.dgh(-353600566) + Trim(table.Columns.Item(index).ColumnName.ToString) + EnvironmentProbe.dgh(-353601488)
    Next
    script = script + EnvironmentProbe.dgh(-354077902) + Trim(table.Columns.Item(index).ColumnName.ToString) + EnvironmentProbe.dgh(-353601500) + Trim(table.Columns.Item(index).ColumnName.ToString) + EnvironmentProbe.dgh(-353600570)
    CommandText = script
    ExecuteNonQuery(CommandText)
  End Sub

  ''' <summary>
  ''' Reads column 0 of every row of a fixed query into values, then joins them into result. The
  ''' result is an opening piece, then each value but the last followed by a separator piece, then
  ''' the last value followed by a closing piece. After the For loop, index equals count-1, the last
  ''' value. With 3 values the loop writes 0 and 1 and the last step writes 2. With 1 value the loop
  ''' does not run and index is 0.
  ''' </summary>
  Public Sub LoadColumnValues(ByRef result As String, ByRef valueKind As String)

    Dim count As Integer
    Dim index As Int16
    Dim values As New List(Of String)
    CommandText = EnvironmentProbe.dgh(-353600523)

    If Connection.State.ToString <> EnvironmentProbe.dgh(-353949245) Then Connection.Open()
    Dim cmd As New SqlCommand(CommandText, Connection)
    Dim reader As SqlDataReader
    Try
      reader = cmd.ExecuteReader()
      While reader.Read()
        count = count + 1
        ' When valueKind matches the dgh string, the value passes through Str, which turns 7 into
        ' " 7" with a leading space. Otherwise GetString needs a string column and raises
        ' InvalidCastException for any other type.
        If valueKind = EnvironmentProbe.dgh(-354357991) Then
          Dim text As String
          text = Str(reader.GetValue(0))
          values.Add(text)
        Else
          values.Add(reader.GetString(0))
        End If
      End While
      reader.Close()
    Catch iem As Exception
      MessageBox.Show(iem.Message)
    Finally
      Connection.Close()
    End Try
    ' With no value there is no query to build: the caller's earlier query is not left in result.
    If values.Count = 0 Then result = String.Empty : Exit Sub
    result = EnvironmentProbe.dgh(-353600665)
    For index = 0 To count - 2
      result = result + EnvironmentProbe.dgh(-354077902) + values(index) + EnvironmentProbe.dgh(-353600733)
    Next
    result = result + EnvironmentProbe.dgh(-354077902) + values(index) + EnvironmentProbe.dgh(-353600716)

  End Sub

  ''' <summary>
  ''' Opens the shared Connection when its state text differs from the dgh string, but never closes
  ''' it. Fill leaves a connection in the state it found it, so the connection stays open after this
  ''' call. CommandTimeout 0 lets the query run with no time limit. Any exception is shown, and the
  ''' table is still returned, empty or partly filled, so an empty table can mean either no rows or
  ''' a failure.
  ''' </summary>
  Public Function FillDataTable(ByRef query As String) As System.Data.DataTable
    'Popola tabella con Qry in Input
    Dim adapter As New System.Data.SqlClient.SqlDataAdapter
    Dim command As SqlCommand
    Dim table As DataTable = New DataTable
    Try
      Dim isClosed As Boolean = Connection.State.ToString <> EnvironmentProbe.dgh(-353949245)
      If isClosed Then Connection.Open()
      command = New SqlCommand(query, Connection)
      command.CommandTimeout = 0
      adapter.SelectCommand = command
      adapter.Fill(table)
    Catch ex As Exception
      MessageBox.Show(ex.Message)
    End Try
    FillDataTable = table
  End Function


  ''' <summary>
  ''' The connection is closed again before Fill, and Fill opens a closed connection itself and
  ''' closes it when done. startRecord is the zero-based count of rows to skip and maxRecords the
  ''' most rows kept, where 0 means all remaining rows. startRecord 20 with maxRecords 10 gives rows
  ''' 20 to 29. CInt raises OverflowException beyond the Integer range, and the Catch shows it. When
  ''' Fill added no table, a new empty DataTable is returned.
  ''' </summary>
  Public Function GetPagedTable(ByRef query As String, ByRef startRecord As Long, ByRef maxRecords As Long) As System.Data.DataTable
    'Popola tabella con Qry in Input
    Dim adapter As SqlDataAdapter
    Dim dataSet As New DataSet()

    Try
      If Connection.State.ToString <> EnvironmentProbe.dgh(-353949245) Then Connection.Open()

      adapter = New SqlDataAdapter(query, Connection)
      Connection.Close()
      adapter.Fill(dataSet, CInt(startRecord), CInt(maxRecords), EnvironmentProbe.dgh(-354318575))

    Catch ex As Exception
      MessageBox.Show(ex.Message)
    End Try

    If dataSet.Tables.Count > 0 Then
      GetPagedTable = dataSet.Tables(0)
    Else
      GetPagedTable = New DataTable
    End If
  End Function

  ''' <summary>
  ''' Runs RunConditionalUpdate and a fixed statement on code, then adds two fixed columns to table
  ''' and one numbered column for each value from 1 to count. Errors in these first steps are not
  ''' caught here. table is passed ByVal but is a reference, so the caller sees the added columns.
  ''' </summary>
  Public Sub AddNumberedColumns(ByVal table As System.Data.DataTable, ByRef count As Int32, ByRef code As String)

    RunConditionalUpdate(code)
    CommandText = EnvironmentProbe.dgh(-353600831) + code + EnvironmentProbe.dgh(-353600802)
    ExecuteNonQuery(CommandText)
    table.Columns.Add(EnvironmentProbe.dgh(-354028210))
    table.Columns.Add(EnvironmentProbe.dgh(-354028207))

    Dim columnName As String
    Try
      For index As Integer = 1 To count
        ' The & operator joins the number with no leading space, unlike Str, so index 3 gives the
        ' prefix followed by "3". The statement run for each column uses the same name as the
        ' DataColumn added after it. A failure stops the loop, and columns already added stay.
        columnName = EnvironmentProbe.dgh(-354028178) & index

        CommandText = EnvironmentProbe.dgh(-354192930) + code + EnvironmentProbe.dgh(-353600887) + columnName + EnvironmentProbe.dgh(-354027742)
        ExecuteNonQuery(CommandText)

        Dim column As New DataColumn()
        column.ColumnName = columnName
        table.Columns.Add(column)
      Next
    Catch iem As Exception
      MessageBox.Show(iem.Message)
    End Try

  End Sub

  ''' <summary>
  ''' state ends as 1 only when the checked table exists and has the dgh-named column, and the
  ''' method then exits early. When the table exists but lacks that column, RunConditionalUpdate
  ''' runs on the table name and state goes back to 0. A missing table leaves state at 0. IsDirty
  ''' chooses which of two table names is checked, and both branches follow the same steps.
  ''' </summary>
  Public Sub CheckTrialState(ByRef state As Short)
    Dim query As String
    Dim marker As String
    Dim fullMarker As String
    If IsDirty = False Then
      state = 0
      query = EnvironmentProbe.dgh(-354131812)
      Dim exists As Boolean = TableExists(query)
      If exists = True Then state = 1
      If state = 1 Then
        marker = String.Empty
        Dim found As Boolean = ColumnExists(EnvironmentProbe.dgh(-354131812), EnvironmentProbe.dgh(-354025640))
        If found = True Then marker = EnvironmentProbe.dgh(-354025640)
        If marker = EnvironmentProbe.dgh(-354025640) Then Exit Sub
        query = EnvironmentProbe.dgh(-354131812)
        RunConditionalUpdate(query)
        state = 0
      End If
    Else
      state = 0
      query = EnvironmentProbe.dgh(-354347481)
      Dim exists, found As Boolean
      exists = TableExists(query)
      If exists = True Then state = 1
      If state = 1 Then
        fullMarker = String.Empty
        found = ColumnExists(EnvironmentProbe.dgh(-354347481), EnvironmentProbe.dgh(-354025640))
        If found = True Then fullMarker = EnvironmentProbe.dgh(-354025640)
        If fullMarker = EnvironmentProbe.dgh(-354025640) Then Exit Sub
        query = EnvironmentProbe.dgh(-354347481)
        RunConditionalUpdate(query)
        state = 0
      End If
    End If
  End Sub

  ''' <summary>
  ''' Returns False when the column is missing and True when it already has targetType. Otherwise
  ''' each value is copied into a new column of targetType with Convert.ChangeType, the old column
  ''' is removed, and the new one takes its name. The column therefore moves to the end of the
  ''' Columns order.
  ''' </summary>
  Public Function EnsureColumnType(ByVal table As DataTable, ByVal columnName As String, ByVal targetType As Type) As Boolean
    If table.Columns.Contains(columnName) = False Then
      Return False
    Else
      Dim column As DataColumn = table.Columns(columnName)
      If column.DataType = targetType Then
        Return True
      Else
        Try
          'aggiungiamo una colonna del tipo richiesto e copiamo i valori convertiti (se possibile)
          'Poi sostituiremo la colonna originale con la nuova
          Dim convertedColumn As DataColumn = New DataColumn(EnvironmentProbe.dgh(-353600865), targetType)
          table.Columns.Add(convertedColumn)
          For Each row As DataRow In table.Rows
            Try
              'Facciamo un tentativo di copiatura dipendente dal tipo presente
              row(EnvironmentProbe.dgh(-353600865)) = Convert.ChangeType(row(columnName), targetType)
            Catch
            End Try
          Next
          table.Columns.Remove(columnName)
          convertedColumn.ColumnName = columnName  'ripristina il vecchio nome
        Catch
          Return False
        End Try
        Return True
      End If
    End If
  End Function


  ''' <summary>
  ''' Reads the first four bytes and recognises the UTF-8 mark EF BB BF, the UTF-16 marks FF FE and
  ''' FE FF, and the UTF-32 big-endian mark 00 00 FE FF. The UTF-32 little-endian mark FF FE 00 00
  ''' is caught by the FF FE test. In a file shorter than four bytes, the unread buffer bytes stay
  ''' 0. A missing file raises FileNotFoundException to the caller.
  ''' </summary>
  Public Function HasByteOrderMark(ByVal path As String) As Boolean
    Dim stream As New FileStream(path, FileMode.Open, FileAccess.Read, FileShare.Read)
    If stream.CanSeek = True Then
      Dim buffer(3) As Byte
      Dim hasBom As Boolean
      stream.Read(buffer, 0, 4)
      hasBom = (buffer(0) = &HEF AndAlso buffer(1) = &HBB AndAlso buffer(2) = &HBF) OrElse (buffer(0) = &HFF AndAlso buffer(1) = &HFE) OrElse (buffer(0) = &HFE AndAlso buffer(1) = &HFF) OrElse (buffer(0) = 0 AndAlso buffer(1) = 0 AndAlso buffer(2) = &HFE AndAlso buffer(3) = &HFF)
      If hasBom = True Then
        stream.Close()
        stream.Dispose()
        HasByteOrderMark = True
      Else
        stream.Close()
        stream.Dispose()
        HasByteOrderMark = False
      End If
    Else
      stream.Close()
      stream.Dispose()
      HasByteOrderMark = False
    End If
  End Function

  ''' <summary>
  ''' Decodes the first two lines as UTF-8 and compares byte counts. ASCII counts one byte per
  ''' character, while UTF-8 needs two or more for any character above U+007F. For "abc" both counts
  ''' are 3; for "é" ASCII gives 1 and UTF-8 gives 2, so the result is False. Invalid UTF-8 bytes
  ''' decode to U+FFFD, which takes three bytes, so they also give False. Later lines are not
  ''' examined, and an empty file yields an empty string and True.
  ''' </summary>
  Public Function IsAsciiOnly(ByVal path As String) As Boolean
    Dim text As String = Nothing
    Dim reader As New StreamReader(path, System.Text.Encoding.UTF8)

    text = reader.ReadLine()
    text += reader.ReadLine()
    reader.Close()

    Dim asciiCount As Integer = Encoding.ASCII.GetByteCount(text)
    Dim utf8Count As Integer = Encoding.UTF8.GetByteCount(text)

    If asciiCount = utf8Count Then
      Return True
    Else
      Return False
    End If
  End Function

  ''' <summary>
  ''' Copies the file to path plus a suffix, reads that copy with Encoding.Default, deletes the
  ''' original, and writes the text back to the original path as UTF-8. Encoding.UTF8 writes a byte
  ''' order mark, so HasByteOrderMark returns True for the result. A copy that already starts with a
  ''' byte order mark is decoded by that mark instead. The suffixed copy stays on disk.
  ''' </summary>
  Public Function ConvertFileToUtf8(ByVal path As String) As Boolean
    Dim sourceFile As String
    Dim tempFile As String

    sourceFile = path
    tempFile = path + EnvironmentProbe.dgh(-353600849)
    Try
      Dim fileName As String = tempFile
      ' The old copy must be removed first, because File.Copy without overwrite raises IOException
      ' when the target exists.
      DeleteFileIfExists(tempFile)

      Dim fileIN As String
      If File.Exists(sourceFile) = True Then
        File.Copy(sourceFile, tempFile)
        GC.Collect()
        GC.WaitForPendingFinalizers()
      Else
        MsgBox(EnvironmentProbe.dgh(-353919447), MsgBoxStyle.OkOnly)
        ConvertFileToUtf8 = False
        Exit Function
      End If

      ' Now rewrite the file with UTF8 encoding
      fileIN = File.ReadAllText(tempFile, System.Text.Encoding.Default)
      fileName = sourceFile
      DeleteFileIfExists(fileName)
      File.WriteAllText(path, fileIN, System.Text.Encoding.UTF8)
      ConvertFileToUtf8 = True
    Catch
      ' Any exception along the way, including one after the original was deleted, makes the
      ' result False.
      ConvertFileToUtf8 = False
    End Try
  End Function

  ''' <summary>
  ''' UseShellExecute must be False for standard output to be redirected. Output is read to the end
  ''' before WaitForExit; otherwise a child that fills the output pipe would block, and the wait
  ''' would never return. An empty workingDirectory leaves the default in place. The wait cursor is
  ''' restored only after the process exits.
  ''' </summary>
  Public Function RunProcess(ByVal fileName As String, ByVal arguments As String, ByVal workingDirectory As String) As String
    Cursor.Current = Cursors.WaitCursor
    Dim process As New Process
    process.StartInfo.FileName = fileName
    If workingDirectory <> String.Empty Then process.StartInfo.WorkingDirectory = workingDirectory
    process.StartInfo.Arguments = arguments
    process.StartInfo.UseShellExecute = False
    process.StartInfo.RedirectStandardOutput = True
    process.StartInfo.CreateNoWindow = True ' do not show a command window
    process.Start()
    process.StandardOutput.ReadToEnd()
    process.WaitForExit() ' waits for the exit of the external program
    Cursor.Current = Cursors.Default
  End Function


  ''' <summary>
  ''' Uses its own connection, built from a dgh connection string and separate from the shared
  ''' Connection, and runs one statement with name placed between two fixed pieces. The Using block
  ''' disposes the connection even when the statement fails. Only SqlException is caught; other
  ''' errors reach the caller.
  ''' </summary>
  Public Sub ExecuteDatabaseCommand(ByRef name As String)

    Try
      Using sqlConnection As New SqlClient.SqlConnection(EnvironmentProbe.dgh(-353599132))

        Dim command As New SqlClient.SqlCommand(String.Empty, sqlConnection)
        command.CommandText = EnvironmentProbe.dgh(-353600846) + name + EnvironmentProbe.dgh(-354117844)
        sqlConnection.Open()
        command.ExecuteNonQuery()
        command.Dispose()
        sqlConnection.Close()
      End Using

    Catch ex As System.Data.SqlClient.SqlException
      Dim sqlError As SqlException = ex
      MessageBox.Show(sqlError.Message)
    Finally
    End Try
  End Sub


  ''' <summary>
  ''' Places value between two fixed pieces in CommandText and runs it through ExecuteNonQuery. Only
  ''' a SqlException is caught and shown.
  ''' </summary>
  Public Function ExecuteSetupStatement(ByRef value As String) As Boolean

    Try
      Dim currentValue As String = value
      CommandText = EnvironmentProbe.dgh(-353600952) + value + EnvironmentProbe.dgh(-353600923)
      ExecuteNonQuery(CommandText)

    Catch ex As System.Data.SqlClient.SqlException
      Dim sqlError As SqlException = ex
      MessageBox.Show(sqlError.Message)
    End Try
  End Function

  ''' <summary>
  ''' Same steps as ExecuteSetupStatement, with a different pair of fixed pieces around value.
  ''' </summary>
  Public Function ExecuteTeardownStatement(ByRef value As String) As Boolean

    Try
      Dim currentValue As String = value
      CommandText = EnvironmentProbe.dgh(-353600906) + value + EnvironmentProbe.dgh(-353601008)
      ExecuteNonQuery(CommandText)

    Catch ex As System.Data.SqlClient.SqlException
      Dim sqlError As SqlException = ex
      MessageBox.Show(sqlError.Message)
    End Try

  End Function


  ''' <summary>
  ''' Sets the start-up mode from INI files in stages. A shared INI under CommonApplicationData wins
  ''' when both of its settings are filled in: the mode flags are set, both per-user INI files are
  ''' deleted, and the method returns. Otherwise the presence of the two per-user files sets
  ''' IsVerbose and LicenseChecked. When the second file exists, it is checked and the first is
  ''' ignored. code receives the first value read from whichever per-user file was checked.
  ''' </summary>
  Public Sub InitializeConfiguration(ByRef code As String)
    Dim secondaryIni, primaryIni As IniFile
    Try
      Dim sharedIniPath As String
      sharedIniPath = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + EnvironmentProbe.dgh(-354316269)
      If File.Exists(sharedIniPath) = True Then
        Dim sharedIni As IniFile = New IniFile(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + EnvironmentProbe.dgh(-354316269))
        Dim settingValue As String
        Dim settingCount As Integer

        settingValue = sharedIni.hco(EnvironmentProbe.dgh(-354300015), EnvironmentProbe.dgh(-354316226), String.Empty)
        settingCount = sharedIni.hco(EnvironmentProbe.dgh(-354300015), EnvironmentProbe.dgh(-354315316), String.Empty)

        ' And evaluates both sides. settingValue must be non-empty and settingCount above 0 for
        ' the shared branch to apply.
        If settingValue <> String.Empty And settingCount > 0 Then
          IsAdminMode = True
          IsDebugMode = False
          IsVerbose = False : LicenseChecked = False
          IsOfflineMode = False
          Dim primaryPath, secondaryPath As String
          primaryPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + EnvironmentProbe.dgh(-353903172)
          secondaryPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + EnvironmentProbe.dgh(-353903278)
          If File.Exists(primaryPath) = True Then
            DeleteFileIfExists(primaryPath)
          End If
          If File.Exists(secondaryPath) = True Then
            DeleteFileIfExists(secondaryPath)
          End If
          Exit Sub
        End If
      End If
    Catch ex As Exception
      ' An error in the shared stage is shown, and the method goes on to the per-user stage.
      MessageBox.Show(ex.Message)
    Finally
    End Try

    Dim primaryIniPath, secondaryIniPath As String
    Dim missing As Boolean

    Try
      primaryIniPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + EnvironmentProbe.dgh(-353903172)
      secondaryIniPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + EnvironmentProbe.dgh(-353903278)

      missing = Not File.Exists(primaryIniPath)
      If missing = True Then
        IsVerbose = False
      Else
        IsVerbose = True
      End If
      missing = Not File.Exists(secondaryIniPath)
      If missing = True Then
        LicenseChecked = False
      Else
        LicenseChecked = True
      End If

      ' With neither per-user file, the About dialog is shown modally. Both flags stay False, so
      ' neither check below runs and the method ends.
      If IsVerbose = False And LicenseChecked = False Then
        Dim aboutForm As AboutDialog = New AboutDialog()
        aboutForm.ShowDialog()
        IsDebugMode = True
        IsValidated = True
      End If

      If LicenseChecked = True Then
        LastErrorCode = 0
        secondaryIni = New IniFile(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + EnvironmentProbe.dgh(-353903278))

        ' ErrorMessages must hold at least four entries.
        ErrorMessages(0) = secondaryIni.hco(EnvironmentProbe.dgh(-354139403), EnvironmentProbe.dgh(-353903136), String.Empty)
        ErrorMessages(1) = secondaryIni.hco(EnvironmentProbe.dgh(-353903126), EnvironmentProbe.dgh(-353903117), String.Empty)
        ErrorMessages(2) = secondaryIni.hco(EnvironmentProbe.dgh(-353903227), EnvironmentProbe.dgh(-353903218), String.Empty)
        ErrorMessages(3) = secondaryIni.hco(EnvironmentProbe.dgh(-353903216), EnvironmentProbe.dgh(-353903207), String.Empty)

        code = ErrorMessages(0)
        Dim storedKey As String
        storedKey = ChecksumHelper.evn(code, EnvironmentProbe.dgh(-353903197))
        ' Only the first 20 characters are compared; Left keeps a shorter string whole.
        storedKey = Left(storedKey, 20)

        BackupPath = MachineKeyProvider.vx(EnvironmentProbe.dgh(-353904405))
        ExpectedToken = MachineKeyProvider.vw(BackupPath)
        If ExpectedToken = storedKey Then   ' Confronto se il Codice salvato è lo stesso calcolato al momento dell´Accesso
          LicenseChecked = True
          IsDebugMode = False
        Else
          ' On a mismatch this INI file is deleted, so the next start no longer finds it.
          ' Application.Exit only asks the message loops to close and then returns, so Exit Sub is
          ' still needed to stop here.
          MsgBox(EnvironmentProbe.dgh(-353600064), MsgBoxStyle.OkOnly)
          Dim invalidPath As String
          invalidPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + EnvironmentProbe.dgh(-353903278)
          If File.Exists(invalidPath) = True Then
            DeleteFileIfExists(invalidPath)
          End If
          LicenseChecked = False
          IsDebugMode = True
          Application.Exit()
        End If
        Exit Sub
      End If

      If IsVerbose = True Then
        LastErrorCode = 0
        primaryIni = New IniFile(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + EnvironmentProbe.dgh(-353903172))
        ErrorMessages(0) = primaryIni.hco(EnvironmentProbe.dgh(-354139403), EnvironmentProbe.dgh(-353903136), String.Empty)
        ErrorMessages(1) = primaryIni.hco(EnvironmentProbe.dgh(-353903126), EnvironmentProbe.dgh(-353903117), String.Empty)
        ErrorMessages(2) = primaryIni.hco(EnvironmentProbe.dgh(-353903227), EnvironmentProbe.dgh(-353903218), String.Empty)
        ErrorMessages(3) = primaryIni.hco(EnvironmentProbe.dgh(-353903216), EnvironmentProbe.dgh(-353903207), String.Empty)

        code = ErrorMessages(0)
        Dim storedKey As String
        storedKey = ChecksumHelper.evn(code, EnvironmentProbe.dgh(-353903197))
        storedKey = Left(storedKey, 20)

        BackupPath = MachineKeyProvider.vx(EnvironmentProbe.dgh(-353904405))
        ' Unlike the branch above, this one compares storedKey with BackupPath directly.
        If BackupPath = storedKey Then   ' Confronto se il Codice salvato è lo stesso calcolato al momento dell´Accesso
          IsVerbose = True
          IsDebugMode = False
        Else
          MsgBox(EnvironmentProbe.dgh(-353600064), MsgBoxStyle.OkOnly)
          Dim invalidPath As String
          invalidPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + EnvironmentProbe.dgh(-353903172)
          If File.Exists(invalidPath) = True Then
            DeleteFileIfExists(invalidPath)
          End If
          IsVerbose = False
          IsDebugMode = True
          Application.Exit()
        End If
        Exit Sub
      End If
    Catch ex As Exception
      MessageBox.Show(ex.Message)
    End Try

  End Sub


  Public Sub EnforceRegistrationTrial()
    ' A missing key or value gives Nothing, and Val of Nothing or of a non-number is 0, so the
    ' language dialog runs.
    Dim value As String = My.Computer.Registry.GetValue(EnvironmentProbe.dgh(-353903253), EnvironmentProbe.dgh(-354307569), Nothing)
    If Val(value) < 1 Then
      My.Forms.MainWindow.Hide()
      Dim languageForm As New LanguageSelectionForm
      languageForm.ShowDialog()
      My.Forms.MainWindow.Hide()

      ' FileTypeCode is read after the dialog closes. Below 1, End stops the process at once;
      ' otherwise the code is stored. Str puts a leading space before positive numbers, so 2 is
      ' stored as " 2", and Val reads it back as 2 on the next start.
      If FileTypeCode < 1 Then
        End
      Else
        My.Computer.Registry.SetValue(EnvironmentProbe.dgh(-353903253), EnvironmentProbe.dgh(-354307569), Str(FileTypeCode), RegistryValueKind.String)
      End If
    Else
      FileTypeCode = Val(value)
    End If
  End Sub

End Module
