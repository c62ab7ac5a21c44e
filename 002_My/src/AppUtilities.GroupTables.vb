' Reads a chosen text file into a one-column DataTable after validating its marked lines. It
' checks SQL Server tables for columns, drives fixed sequences of drop, create and update
' statements over the group and file tables, and fills list, grid and late-bound controls from
' query results. It also rewrites strings through ordered substitutions. All SQL helpers share the
' module's Connection and CommandText: each step assigns CommandText and then passes it to
' ExecuteNonQuery or a reader. The reader-based routines open Connection only when it is not
' already open and close it in Finally.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient

Partial Module AppUtilities

   ''' <summary>
   ''' Reads the file twice. The first pass validates every line containing cd(8) and stops at the
   ''' first bad one; the second pass adds those same lines to table. Returns False on a cancelled
   ''' dialog, a wrong file name ending, an empty file, more than 5000 marked lines, or a failed
   ''' check.
   ''' </summary>
   Function LoadFileIntoTable(ByRef table As DataTable) As Boolean
      Dim jlib(2, 10000), pt, elemento, gethead, inputf As String
      Dim crs As Integer
      Dim ksys As Short
      Dim iam As Long
      Dim sr As StreamReader
      Dim line As String
      Dim ws As StreamReader
      Dim row As DataRow
      ' ksys stays 1 while validation passes; setting it to 0 makes the function return False
      ' before the table is touched.
      ksys = 1

      Dim descr As String = gag(13) & vbCr & gag(14) & vbCr & gag(15) & ":"
      Dim estens As String = gag(13) & " (*.txt)|*.txt"
      pt = PickFile(descr, estens)
      If pt = "" Then
         MsgBox(gag(4), MsgBoxStyle.OkOnly)
         Return False
      End If
      ' The last 15 characters of the picked path must equal gag(12) exactly, so the comparison is
      ' case-sensitive.
      If Right(pt, 15) <> gag(12) Then
         MsgBox(gag(17), MsgBoxStyle.OkOnly)
         Return False
      End If
      Dim obFileInfo As New System.IO.FileInfo(pt)
      ' Only a zero-length file is rejected here; a file with no marked lines passes and yields an
      ' empty table.
      If obFileInfo.Length.ToString = 0 Then
         MsgBox(gag(20), MsgBoxStyle.Critical)
         System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
         Return False
      End If
      ' Code page 1252 is used for both passes so the two reads decode the file identically.
      sr = New StreamReader(pt, System.Text.Encoding.GetEncoding(1252))
      Try
         Do
            line = sr.ReadLine()
            If line Is Nothing Then Exit Do
            inputf = Trim(line)
            If InStr(1, inputf, cd(8)) > 0 Then
               crs += 1
               ' The counter rises only on marked lines, so the 5001st marked line aborts the load
               ' whatever its content.
               If crs > 5000 Then
                  System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                  MsgBox(Messages(555) & cd(31) & Messages(686), MsgBoxStyle.Critical, cd(27))
                  Return False
               End If
               ' IsConnected and PendingText are reset before each DetectDelimiter call and read
               ' back afterwards, so a result from an earlier line does not carry over.
               IsConnected = False
               PendingText = cd(5)
               DetectDelimiter(inputf, PendingText, IsConnected)
               If IsConnected = True Then elemento = UCase(PendingText)

               ' Length is measured after Trim; for example, a 60-character line is flagged, and
               ' the message shows its marked-line number crs and its first 55 characters.
               If Len(inputf) > 50 Then elemento = Messages(698)
               If elemento <> "" Or elemento = Messages(698) Then
                  MsgBox(Messages(618) & Trim(Str(crs)) & Messages(764) & cd(17) & elemento & cd(19) & Left(inputf, 55) & cd(23), MsgBoxStyle.Critical, cd(27))
                  ksys = 0
                  Exit Do
               End If
            End If
         Loop
         sr.Close()
      Catch e As Exception
         MessageBox.Show(e.ToString())
      Finally
         sr.Close()
      End Try
      If ksys = 0 Then Return False
      ' The single column is named cd(5), and each row stores the raw, untrimmed line.
      table.Columns.Add(cd(5))
      ws = New StreamReader(pt, System.Text.Encoding.GetEncoding(1252))
      iam = 0
      Do

         gethead = ws.ReadLine()
         If gethead Is Nothing Then Exit Do
         ' Uses the same cd(8) test as the validation pass, so the rows added match the lines
         ' counted in crs.
         If InStr(1, gethead, cd(8)) > 0 Then
            row = table.NewRow()
            row(0) = gethead
            table.Rows.Add(row)
            iam += 1
         End If
      Loop
      ws.Close()
      Return True
   End Function

   ''' <summary>
   ''' Loads at most one row of gets2 only to obtain its column schema, then looks gets3 up by name.
   ''' IndexOf returns -1 when the column is absent. The table name is concatenated directly into
   ''' the SQL.
   ''' </summary>
   Function ColumnExists(gets2 As String, gets3 As String) As Boolean
      '  Purpose : look for a column in a table
      Dim origt As New DataTable
      Dim lc As Integer
      Dim found As Boolean
      Dim sqlstr As String = "SELECT TOP 1 *  FROM  " & gets2
      Dim da As New SqlClient.SqlDataAdapter(sqlstr, Connection)
      da.Fill(origt)
      lc = origt.Columns.IndexOf(gets3)
      If lc = -1 Then found = False Else found = True
      origt.Dispose()
      Connection.Close()
      Return found
   End Function

   ''' <summary>
   ''' Runs a fixed sequence: if DATA$ lacks N_GRUPPO it drops ID_GROUPS and ID_FILES. It then
   ''' alternates RunConditionalUpdate calls with drops of ID_FILES and a conditional drop of
   ''' ID_GROUPS, finishing with an update on ID_FILES.
   ''' </summary>
   Sub EnsureSchema()
      Dim bij, ebi As String
      Dim alf As Boolean
      bij = "DATA$"
      ebi = "N_GRUPPO"
      alf = ColumnExists(bij, ebi)
      If alf = True Then
      Else
         CommandText = "DROP TABLE ID_GROUPS"
         ExecuteNonQuery(CommandText)
         CommandText = "DROP TABLE ID_FILES"
         ExecuteNonQuery(CommandText)
      End If
      bij = "ID_FILES"
      RunConditionalUpdate(bij)
      CommandText = "DROP TABLE ID_FILES"
      ExecuteNonQuery(CommandText)
      bij = "ID_FILES"
      ebi = "ID_FILES"
      alf = ColumnExists(bij, ebi)
      If alf = True Then
      Else
         CommandText = "DROP TABLE ID_GROUPS"
         ExecuteNonQuery(CommandText)
      End If
      bij = "DATA$"
      RunConditionalUpdate(bij)
      CommandText = "DROP TABLE ID_FILES"
      ExecuteNonQuery(CommandText)
      bij = "ID_FILES"
      RunConditionalUpdate(bij)
   End Sub

   ''' <summary>
   ''' Runs the query in gets and ignores column 0. Each row becomes column 1, cd(20), column 2 and
   ''' cd(13), and is appended to ping.DISPLAY through late binding.
   ''' </summary>
   Sub PopulateFromQuery(ByRef gets As String, ByRef ping As Object)
      Dim cmd As SqlCommand
      Dim reader As SqlDataReader
      Dim answ As String

      If Connection.State.ToString <> "Open" Then
         Connection.Open()
      End If
      cmd = New SqlCommand(gets, Connection)
      cmd.CommandType = CommandType.Text

      Try
         ' CommandBehavior.CloseConnection makes closing the reader also close Connection.
         reader = cmd.ExecuteReader(CommandBehavior.CloseConnection)
         If reader.HasRows Then
            While reader.Read()
               answ = reader(1).ToString
               answ = answ & cd(20) & reader(2).ToString() & cd(13)
               ping.DISPLAY.Add(answ)
            End While
         End If
         reader.Close()
         Connection.Close()
      Catch ex As Exception
         MessageBox.Show(ex.ToString)
      Finally
         Connection.Close()
      End Try
   End Sub

   ''' <summary>
   ''' Same pattern as PopulateFromQuery, but it joins columns 0 and 1, upper-cases the whole string
   ''' including the separators, and appends it to ping.addstring.
   ''' </summary>
   Sub PopulateUpperFromQuery(ByRef gets As String, ByRef ping As Object)
      Dim cmd As SqlCommand
      Dim reader As SqlDataReader
      Dim answ As String

      If Connection.State.ToString <> "Open" Then
         Connection.Open()
      End If
      cmd = New SqlCommand(gets, Connection)
      cmd.CommandType = CommandType.Text
      Try
         reader = cmd.ExecuteReader(CommandBehavior.CloseConnection)
         If reader.HasRows Then
            While reader.Read()
               answ = reader(0).ToString
               answ = answ & cd(20) & reader(1).ToString() & cd(13)
               answ = UCase(answ)
               ping.addstring.Add(answ)

            End While
         End If

         reader.Close()
         Connection.Close()
      Catch ex As Exception
         MessageBox.Show(ex.ToString)
      Finally
         Connection.Close()
      End Try
   End Sub

   ''' <summary>
   ''' Clears the ListView, then creates one header per DataTable column. The first field of each
   ''' row becomes the item text and the remaining fields become subitems in column order.
   ''' </summary>
   Sub FillListView(ByVal gik As DataTable, ByVal ping As ListView)
      Dim paw As Integer
      Dim rijtll As Long
      ping.View = View.Details
      ping.GridLines = True
      ping.Columns.Clear()
      ping.Items.Clear()
      For Each columnHeader As DataColumn In gik.Columns
         ping.Columns.Add(columnHeader.ToString)
      Next
      rijtll = 0
      For Each cw As DataRow In gik.Rows
         Dim aylxa As ListViewItem
         aylxa = ping.Items.Add(cw.Item(0))
         For paw = 1 To gik.Columns.Count - 1
            aylxa.SubItems.Add(cw.Item(paw))
         Next
         rijtll = rijtll + 1
      Next
   End Sub

   ''' <summary>
   ''' name seeds the dialog's file-name box rather than its title. The result is an empty string
   ''' when the user does not press OK.
   ''' </summary>
   Function PickFile(ByRef name As String, _
      ByRef filetypess As String) As String
      Dim star As String = String.Empty
      Dim d As New OpenFileDialog
      d.Filter = filetypess
      d.FileName = name
      If d.ShowDialog() = Windows.Forms.DialogResult.OK Then
         star = d.FileName
      End If
      Return star
   End Function

   ''' <summary>
   ''' GC.Collect runs in Finally, so a collection happens whether or not the COM release succeeds.
   ''' </summary>
   Private Sub ReleaseObject(ByVal progre As Object)
      '    releases a COM object
      Try
         System.Runtime.InteropServices.Marshal.ReleaseComObject(progre)
         progre = Nothing
      Catch
         progre = Nothing
      Finally
         GC.Collect()
      End Try
   End Sub

   ''' <summary>
   ''' The rebuild branch runs only when ColumnMode exceeds 1 and ID_GROUPS is missing. Mode 1 and
   ''' Mode 2 perform identical steps and both reset Mode to 0 before EnsureSchema. The K0$ and P0$
   ''' checks then choose which warning lines run, and finally nfg and po are filled through ByRef
   ''' reads.
   ''' </summary>
   Sub UpdateVersionState(ByRef nfg As Integer, ByRef po As Integer)
      Dim mfield As String

      If ColumnMode > 1 Then
         mfield = "ID_GROUPS"
         If TableExists(mfield) = False Then
            CommandText = "------------------------"
            ExecuteNonQuery(CommandText)
            mfield = "ID_GROUPS"
            RunConditionalUpdate(mfield)
            CommandText = "ID_GROUPS"
            ExecuteNonQuery(CommandText)
            If Mode = 2 Then
               mfield = "DATA$"
               RunConditionalUpdate(mfield)
               CommandText = "DROP TABLE "
               ExecuteNonQuery(CommandText)
               Mode = 0
            ElseIf Mode = 1 Then
               mfield = "DATA$"
               RunConditionalUpdate(mfield)
               CommandText = "DROP TABLE "
               ExecuteNonQuery(CommandText)
               Mode = 0
            End If
            EnsureSchema()
         End If
      End If
      mfield = "K0$"
      If TableExists(mfield) = True Then
         mfield = "DATA$"
         RunConditionalUpdate(mfield)
         CommandText = "WARNING: Remember to choose and, or recompile KEYS !!"
         ExecuteNonQuery(CommandText)
         mfield = "K0$"
         RunConditionalUpdate(mfield)
      Else
         mfield = "P0$"
         Dim keysExist As Boolean = TableExists(mfield)
         mfield = "DATA$"
         ' The warning runs directly when P0$ exists without DATA$. Otherwise it runs only after a
         ' ColumnExists check on DATA$ passes and an update has been made.
         If keysExist And Not TableExists(mfield) Then
            CommandText = "WARNING: no choose and/or KEY possible on dimensions !! "
            ExecuteNonQuery(CommandText)
         Else
            If ColumnExists("DATA$", "") Then
               mfield = "DATA$"
               RunConditionalUpdate(mfield)
               CommandText = "WARNING: no choose and/or KEY possible on dimensions !! "
               ExecuteNonQuery(CommandText)
            End If
         End If
      End If

      CommandText = "------------------------"
      ExecuteNonQuery(CommandText)
      CommandText = ""
      TryExecuteScalarInt(CommandText, nfg)
      CommandText = ""
      ReadFirstLong(CommandText, po)
   End Sub

   ''' <summary>
   ''' FileSizeBytes is set to 0 for RefreshSequenceNumber and then to 1 for ExecuteNumbered.
   ''' ColumnMode is set to 1, which keeps UpdateVersionState's rebuild branch off until something
   ''' raises it.
   ''' </summary>
   Sub InitializeDatabase()
      Dim tableName As String
      FileSizeBytes = 0
      RefreshSequenceNumber(FileSizeBytes)
      FileSizeBytes = 1
      ExecuteNumbered(FileSizeBytes)
      ColumnMode = 1
      CommandText = ""
      ExecuteNonQuery(CommandText)
      CommandText = ""
      ExecuteNonQuery(CommandText)
      tableName = "ID_GROUPS"
      RunConditionalUpdate(tableName)
      CommandText = "ID_GROUPS"
      ExecuteNonQuery(CommandText)
      tableName = "DATA$"
      RunConditionalUpdate(tableName)
      CommandText = ""
      ExecuteNonQuery(CommandText)
      CommandText = "ELIMINA ID_GROUPS -  perche` non esistono nella tabella"
      ExecuteNonQuery(CommandText)
      CommandText = "DROP TABLE ID_GROUPS"
      ExecuteNonQuery(CommandText)
      CommandText = ""
      ExecuteNonQuery(CommandText)
      EnsureSchema()
   End Sub

   ''' <summary>
   ''' When ItemCount is below 1, it is taken from the highest ID_GROUP. Then ID_GROUPS is dropped
   ''' and recreated with a single varchar(255) column fr, EnsureSchema runs, and one row is
   ''' inserted.
   ''' </summary>
   Sub SyncItemCount()
      CommandText = "------------------------"
      ExecuteNonQuery(CommandText)
      Dim bij As String = "DATA$"
      RunConditionalUpdate(bij)

      If ItemCount < 1 Then
         CommandText = "SELECT MAX(ID_GROUPS.ID_GROUP) AS total FROM ID_GROUPS"
         FileSizeBytes = 0
         ReadFirstLong(CommandText, FileSizeBytes)
         ' CShort narrows the Long; a maximum above 32767 raises an OverflowException here.
         ItemCount = CShort(FileSizeBytes)
      End If
      CommandText = "number of texts in data files   =  " & CStr(ItemCount) & "   "
      ExecuteNonQuery(CommandText)
      CommandText = "------------------------"
      ExecuteNonQuery(CommandText)
      CommandText = "ELIMINA ID_GROUPS -  perche` non esistono nella tabella"
      ExecuteNonQuery(CommandText)
      CommandText = "DROP TABLE ID_GROUPS"
      ExecuteNonQuery(CommandText)
      CommandText = "CREATE table ID_GROUPS(fr varchar(255))"
      ExecuteNonQuery(CommandText)
      EnsureSchema()
      CommandText = "------------------------"
      ExecuteNonQuery(CommandText)
      CommandText = "INSERT INTO ID_GROUPS (fr) VALUES ('')"
      ExecuteNonQuery(CommandText)
   End Sub

   ''' <summary>
   ''' Overwrites the shared CommandText with a fixed query and adds rows to car.DataGridView1, with
   ''' N_GRUPPO in the first cell and ID_GRUPPO in the second. Only SqlException is caught.
   ''' </summary>
   Sub LoadGridFromQuery(ByRef car As Object, ByRef cop As DataGridView)
      CommandText = "select N_GRUPPO, ID_GRUPPO  from  ID_GRUPPI"
      Dim cmd As SqlCommand
      Dim reader As SqlDataReader

      Dim f1 As String
      Dim f2 As String
      If Connection.State.ToString <> "Open" Then
         Connection.Open()
      End If
      cmd = New SqlCommand(CommandText, Connection)
      Try
         reader = cmd.ExecuteReader()
         While reader.Read()
            f2 = reader.GetValue(0)
            ' Str puts a leading space before non-negative numbers, which Trim removes; for
            ' example, 7 becomes " 7" and then "7".
            f1 = Trim(Str(reader.GetValue(1)))
            car.DataGridView1.Rows.Add(New String() {f2, f1})
         End While
         reader.Close()
      Catch se As SqlClient.SqlException
         MessageBox.Show(se.Message)
      Finally
         Connection.Close()
      End Try


   End Sub

   ''' <summary>
   ''' Applies substitutions in a fixed order. Replace makes one non-overlapping pass, so four
   ''' spaces become two on the first collapse and one on the last. For example, "a; b" becomes "a
   ''' b" after the semicolon step and "a b" at the end.
   ''' </summary>
   Sub CleanText(ByRef answ As String)
      answ = Replace(answ, br, cd(8))
      answ = Replace(answ, br, cd(8))
      answ = Replace(answ, br & bs, bt)
      answ = Replace(answ, ",", "")
      answ = Replace(answ, "  ", " ")
      answ = Replace(answ, "'", "")
      answ = Replace(answ, cd(26), "")
      answ = Replace(answ, "." + bs, "")
      answ = Replace(answ, bh, "")
      answ = Replace(answ, cd(29), "")
      answ = Replace(answ, "`", "")
      answ = Replace(answ, "\", "")
      answ = Replace(answ, "/", "")
      answ = Replace(answ, ".." + bs, "")
      answ = Replace(answ, ";", " ")
      answ = Replace(answ, bh, "")
      answ = Replace(answ, "", "")
      answ = Replace(answ, cd(15), "")
      answ = Replace(answ, "  ", " ")
   End Sub

   ''' <summary>
   ''' Maps cd(16) down to cd(1), skipping cd(15), and then cd(323) through cd(337) onto the same
   ''' dot-letter tokens. Either set of inputs therefore ends up as the same token, for example
   ''' ".A." from both cd(16) and cd(323). The final step swaps cd(258) for cd(260).
   ''' </summary>
   Sub RestoreText(ByRef answ As String)
      answ = Replace(answ, cd(16), ".A.")
      answ = Replace(answ, cd(14), ".B.")
      answ = Replace(answ, cd(13), ".C.")
      answ = Replace(answ, cd(12), ".D.")
      answ = Replace(answ, cd(11), ".E.")
      answ = Replace(answ, cd(10), ".F.")
      answ = Replace(answ, cd(9), ".G.")
      answ = Replace(answ, cd(8), ".H.")
      answ = Replace(answ, cd(7), ".Z.")
      answ = Replace(answ, cd(6), ".P.")
      answ = Replace(answ, cd(5), ".Q.")
      answ = Replace(answ, cd(4), ".N.")
      answ = Replace(answ, cd(3), ".M.")
      answ = Replace(answ, cd(2), ".L.")
      answ = Replace(answ, cd(1), ".I.")
      answ = Replace(answ, cd(323), ".A.")
      answ = Replace(answ, cd(324), ".B.")
      answ = Replace(answ, cd(325), ".C.")
      answ = Replace(answ, cd(326), ".D.")
      answ = Replace(answ, cd(327), ".E.")
      answ = Replace(answ, cd(328), ".F.")
      answ = Replace(answ, cd(329), ".G.")
      answ = Replace(answ, cd(330), ".H.")
      answ = Replace(answ, cd(331), ".Z.")
      answ = Replace(answ, cd(332), ".P.")
      answ = Replace(answ, cd(333), ".Q.")
      answ = Replace(answ, cd(334), ".N.")
      answ = Replace(answ, cd(335), ".M.")
      answ = Replace(answ, cd(336), ".L.")
      answ = Replace(answ, cd(337), ".I.")
      answ = Replace(answ, cd(258), cd(260))
   End Sub

   ''' <summary>
   ''' Runs one conditional update keyed by a dash line, then executes a header line built from
   ''' Labels(2), bs, Labels(3) and cd(2).
   ''' </summary>
   Sub LogSetupSummary()
      Dim aust As String
      aust = "--------------------"
      RunConditionalUpdate(aust)
      CommandText = "--------------------" & Labels(2) & bs & "--------------------" & Labels(2) & "  " & Labels(3) & " " & cd(2)
      ExecuteNonQuery(CommandText)
   End Sub
End Module
