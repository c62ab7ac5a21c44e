' Imports a two-column dictionary file chosen by the user into the database and refreshes the
' form, and also computes lexical statistics for the result grid. ImportFile reads the file twice.
' The first pass checks the syntax of every non-blank line and stops at the first bad one. The
' second pass loads both parts of each line into a DataTable and bulk-copies it into a table. SQL
' then runs for the mode picked from the file name, and ResetControls puts the UI back into its
' post-import state. ComputeStatistics sums the per-row type and token totals and derives richness
' ratios from them, while PopulateList fills the sort combo from the grid.
Imports System.Data.SqlClient
Imports System.IO

Partial Friend NotInheritable Class MainForm7
    Inherits System.Windows.Forms.Form

#Region "Dichiarazione variabili"

#End Region

    Private Sub ImportFile(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bsn_dico.Click

        ' Index 0 of the method combo counts as no choice, so the click does nothing until another
        ' entry is selected.
        If cb_Method.SelectedIndex = 0 Then Exit Sub

        Dim Testo As String = Dictionary_GH("UGFyb2xl")

        Dim Titolo As String = Dictionary_GH("Q29kaWZpbGExMDcx")

        Dim Risposta As String


        Risposta = AppUtilities.PickFile(Testo, Titolo)


        ' An empty path from the picker means the dialog was cancelled; the user is told and
        ' nothing else runs.
        If Risposta = String.Empty Then MsgBox(Dictionary_GH("Tm9uIHNlbGV6aW9uYXRvIGFsY3VuIGZpbGU=")) : Exit Sub


        ' VERIFICA ESTENSIONE FILE 
        Dim ObbediscoA As Short = 0

        ' The mode comes from the tail of the path: the last 15 characters select mode 1, and the
        ' last 11 select mode 2. Any other ending leaves ObbediscoA at 0, and the import is
        ' refused.
        If Microsoft.VisualBasic.Right(Risposta, 15) = Dictionary_GH("Q29kaWZpbGF0ZSBsZW1tYS50eHQ=") Then ObbediscoA = 1
        If Microsoft.VisualBasic.Right(Risposta, 11) = Dictionary_GH("RGljaW90b21pYS50eHQ=") Then ObbediscoA = 2
        If ObbediscoA = 0 Then MsgBox(Dictionary_GH("U2kgdmVkYSBiZW5lIF9fIEZpbGUgaW5jb21wYXRpYmlsZSAhISE=")) : Exit Sub


        ' Ascoso stays 1 while the first pass accepts every line; each failure path sets it to 0,
        ' and the code after the loop checks it.
        Dim Ascoso As Short = 1
        ' A file without a byte order mark must pass ConvertFileToUtf8 before it is read. If the
        ' conversion returns False, the import stops here.
        If Not AppUtilities.HasByteOrderMark(Risposta) Then
            If Not AppUtilities.ConvertFileToUtf8(Risposta) Then
                MsgBox(Dictionary_GH("Tm9uIHNvbm8gcml1c2NpdG8gYSBjYXBpcmUgY2hlIGNhenpvIGNlIHF1ZXN0byBmaWxlIGUgcXVhbGl0YSA/ISE="))
                Exit Sub
            End If
        End If


        Dim Sfile As StreamReader = New StreamReader(Risposta, System.Text.Encoding.UTF8)

        Dim Nriga As Integer = 0
        Dim finfo As New FileInfo(Risposta)
        Dim flen As String = finfo.Length.ToString           'Contiene la dimensione del file aperto

        ' A zero-length file is rejected before any line is read, and the reader opened above is
        ' disposed before leaving.
        If flen = 0 Then
            MsgBox(Dictionary_GH("aWwgZmlsZSBTSSBlc2lzdGUgbWEgbm9uIGNvbnRpZW5lIGR1bHRpbGxhc2NpIC4uLnF1YWNraGkgZGlzZ3JhemlhdGU="), MsgBoxStyle.Critical)
            Cursor.Current = Cursors.Default
            Sfile.Dispose()
            FileClose(1) : Exit Sub
        End If

        Nriga = 0
        Cursor.Current = Cursors.WaitCursor
        Dim RecordLetto As String
        Try
            Do
                RecordLetto = Sfile.ReadLine()
                If RecordLetto Is Nothing Then Exit Do
                ' Lines are trimmed first, so lines of only whitespace are skipped and never
                ' counted in Nriga.
                RecordLetto = (Trim(RecordLetto))

                If RecordLetto <> String.Empty Then
                    Nriga = Nriga + 1
                    '''''''''''''''''''''''''''' Inizio controlli syntax 
                    Dim u1 As Short = Microsoft.VisualBasic.InStr(1, RecordLetto, Dictionary_GH("Ow=="))
                    ' The second search starts just after the first delimiter. When u1 is 0, the
                    ' search starts at position 1 again and also returns 0, so a missing delimiter
                    ' is reported only by the u1 = 0 rule.
                    Dim u21 As Short = Microsoft.VisualBasic.InStr(u1 + 1, RecordLetto, Dictionary_GH("Ow=="))

                    Dim Spal() As String
                    Dim Pala As String
                    Dim Radq As String
                    Dim ErrorType As String

                    ' Each rule that fails overwrites ErrorType, so the message names the last
                    ' failing rule in this order. For example, a line with no delimiter ends up
                    ' with message 1277.
                    If u1 = 1 Then ErrorType = AppUtilities.Messages(1271)
                    If u21 <> 0 Then ErrorType = AppUtilities.Messages(1272)
                    If Microsoft.VisualBasic.Right(RecordLetto, 1) = Dictionary_GH("Ow==") Then ErrorType = AppUtilities.Messages(1273)
                    ' Each part is limited to 50 characters. For a 60-character line with the
                    ' delimiter at position 5, u1 passes, but the right part is 60 - 5 = 55
                    ' characters long, so the line fails. u1 = 52 would mean a 51-character left
                    ' part.
                    If u1 > 51 Or Microsoft.VisualBasic.Len(RecordLetto) - u1 > 50 Then ErrorType = AppUtilities.Messages(1276)
                    If u1 = 0 Then ErrorType = AppUtilities.Messages(1277)

                    ' The same conditions are tested again here to decide whether to abort, so a
                    ' rule added above must also be added here.
                    If u21 <> 0 Or u1 = 1 Or Microsoft.VisualBasic.Right(RecordLetto, 1) = Dictionary_GH("Ow==") Or u1 > 51 Or Microsoft.VisualBasic.Len(RecordLetto) - u1 > 50 Or u1 = 0 Then
                        MsgBox(AppUtilities.Messages(618) & Trim(Str(Nriga)) & AppUtilities.Messages(45) & ErrorType & Dictionary_GH("IF5TaSBwcmVnYSBOT04gc2VwYXJhcmUgY29uIHB1bnRvIGUgdmlyZ29sYQ=="), MsgBoxStyle.Critical, Dictionary_GH("Q29kaWZpY2FUREY="))
                        Cursor.Current = Cursors.Default
                        Ascoso = 0 : Exit Do
                    End If

                    ' IsConnected and PendingText are shared in/out state for DetectDelimiter.
                    ' They are reset before the calls so that a True left over from an earlier
                    ' line is not taken as a new result.
                    AppUtilities.IsConnected = False
                    Spal = RecordLetto.Split(";"c)

                    ' The checks above have already rejected lines with a missing, leading,
                    ' trailing or repeated delimiter, so the split is expected to give the two
                    ' parts used here.
                    Pala = Spal(0)
                    Radq = Spal(1)

                    AppUtilities.PendingText = Dictionary_GH("RE8rJk5PUl8rV0hJVEVfXyoq")
                    AppUtilities.DetectDelimiter(Pala, AppUtilities.PendingText, AppUtilities.IsConnected)

                    ' When the call leaves IsConnected True, the uppercased PendingText becomes
                    ' the reason shown to the user, and that line stops the import.
                    If AppUtilities.IsConnected = True Then ErrorType = UCase(AppUtilities.PendingText)

                    If ErrorType <> String.Empty Then
                        MsgBox(AppUtilities.Messages(618) & Trim(Str(Nriga)) & AppUtilities.Messages(764) & Dictionary_GH("R3VhaSBtb2xsZSBub24gc3Rhbm5vIDEgcGFsYWlhIGUgbm9uIDIgOjo6ICAoramQpKmogIiIiIg==") & ErrorType & Dictionary_GH("ICIiIi4gZGl2ZXJzZSBkYSBjdWk6ICAiIiIi") & Microsoft.VisualBasic.Left(RecordLetto, 55) & Dictionary_GH("ICAiIiIK"), MsgBoxStyle.Critical, Dictionary_GH("Q29kaWZpY2FUREY="))
                        Ascoso = 0
                        Cursor.Current = Cursors.Default
                        Exit Do
                    End If

                    ' The second part gets the same DetectDelimiter check, which reuses the
                    ' PendingText value left by the first call.
                    AppUtilities.DetectDelimiter(Radq, AppUtilities.PendingText, AppUtilities.IsConnected)

                    If AppUtilities.IsConnected = True Then ErrorType = UCase(AppUtilities.PendingText)

                    If ErrorType <> String.Empty Then
                        MsgBox(AppUtilities.Messages(618) & Trim(Str(Nriga)) & AppUtilities.Messages(764) & Dictionary_GH("R3VhaSBtb2xsZSBub24gc3Rhbm5vIDEgcGFsYWlhIGUgbm9uIDIgOjo6ICAoramQpKmogIiIiIg==") & ErrorType & Dictionary_GH("ICIiIi4gZGl2ZXJzZSBkYSBjdWk6ICAiIiIi") & Microsoft.VisualBasic.Left(RecordLetto, 55) & Dictionary_GH("ICAiIiIK"), MsgBoxStyle.Critical, Dictionary_GH("Q29kaWZpY2FUREY="))
                        Ascoso = 0
                        Cursor.Current = Cursors.Default
                        Exit Do
                    End If

                End If

            Loop
        Catch ex As Exception
            ' An exception shows a message and sets Ascoso to 0, so the import stops.
            MessageBox.Show(ex.ToString())
            Ascoso = 0
        End Try
        ' The reader is disposed after the loop whether it ended normally, by Exit Do or through
        ' the Catch, because the Catch does not rethrow.
        Sfile.Dispose()

        If Ascoso = 0 Then
            FileClose(1)
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        ' A file with fewer than five non-blank lines is refused, even when every line passed the
        ' checks. For example, four valid lines are refused.
        If Nriga < 5 Then
            Ascoso = 0
            MsgBox(AppUtilities.Messages(519), MsgBoxStyle.Critical, Dictionary_GH("Q29kaWZpY2FUREY="))
            FileClose(1)
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        ' IsActionBlocked is consulted only when ColumnMode is not 3. ResetControls sets
        ' ColumnMode to 3, so this gate is skipped for the next import after one that completes
        ' normally.
        If AppUtilities.ColumnMode <> 3 Then If IsActionBlocked() Then Cursor.Current = Cursors.Default : Exit Sub

        ' Closes file number 1 from the Visual Basic file functions, so that FileOpen can use that
        ' number again later. The StreamReader is separate from it.
        FileClose(1)


        ' These table updates run before the bulk copy. One of them is passed the same name that
        ' the bulk copy later targets.
        AppUtilities.RunConditionalUpdate(Dictionary_GH("UldSRF9UQUJMRQ=="))
        AppUtilities.RunConditionalUpdate(Dictionary_GH("VkFSX1RBQkxF"))
        AppUtilities.RunConditionalUpdate(Dictionary_GH("RUNIT19PQkpfVEFCTEU="))
        AppUtilities.RunConditionalUpdate(Dictionary_GH("QURWRVJCU19UQUJMRQ=="))
        AppUtilities.RunConditionalUpdate(Dictionary_GH("VkFSX0xFTk1BX1RBQkxFQw=="))
        AppUtilities.RunConditionalUpdate(Dictionary_GH("VkFSX0xFTk1BX1RBQkxFX0RF"))
        AppUtilities.RunConditionalUpdate(Dictionary_GH("RE9DX1RPVEFMRUY="))
        AppUtilities.RunConditionalUpdate(Dictionary_GH("SU5TVUZGSUNFTlpB"))
        AppUtilities.RunConditionalUpdate(Dictionary_GH("VkFSX1NfVE9UQUxFX1RPS0VO"))
        AppUtilities.RunConditionalUpdate(Dictionary_GH("SU5TVUZGSUNFTlpB"))

        AppUtilities.CommandText = Dictionary_GH("VFJVTkNBVEUgVEFCTEUgVkFSX0tXSUM=")
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' The two column names are the same Dictionary_GH strings used later to index each new
        ' row, so they must stay identical.
        Dim dtFirstStopwords As New DataTable()
        dtFirstStopwords.Columns.Add(Dictionary_GH("UGFsYWlh"))
        dtFirstStopwords.Columns.Add(Dictionary_GH("TGVtbWE="))


        Dim Afile As String = Risposta

        Dim objSR As StreamReader
        ' The second pass opens the same path again but decodes it with code page 1252, not UTF-8.
        objSR = New StreamReader(Afile, System.Text.Encoding.GetEncoding(1252))

        Dim OLine As String

        Dim NRight As Int64 = 0

        Try
        Do
            OLine = objSR.ReadLine()
            If OLine Is Nothing Then Exit Do

            ' Unlike the first pass, the line is not trimmed before splitting. Spaces around the
            ' parts are kept in the stored values; only a line that is entirely blank is skipped.
            If Not Trim(OLine) = String.Empty Then
                Dim newRow As DataRow = dtFirstStopwords.NewRow()
                ' Split the row at the delimiter.
                Dim u4 As Short = Microsoft.VisualBasic.InStr(1, OLine, Dictionary_GH("Ow=="))

                ' The line is cut at the first delimiter. For "abc|xy" with the delimiter at
                ' position 4 (u4 = 4), the first column gets Left 3 = "abc", and the second gets
                ' Right 6 - 4 = 2 = "xy".
                newRow(Dictionary_GH("UGFsYWlh")) = Microsoft.VisualBasic.Left(OLine, u4 - 1)
                newRow(Dictionary_GH("TGVtbWE=")) = Microsoft.VisualBasic.Right(OLine, Microsoft.VisualBasic.Len(OLine) - u4)

                dtFirstStopwords.Rows.Add(newRow)

                NRight = NRight + 1

            End If
        Loop

        Finally
            ' Finally only closes the reader. An exception from this loop is not caught in this
            ' method, so the bulk copy and the steps after it do not run.
            objSR.Close()
        End Try
        Dim NomeTabella As String = Dictionary_GH("SU5TVUZGSUNFTlpB")
        ' All collected rows are sent in one BulkCopyValue call after the whole file has been
        ' read.
        AppUtilities.BulkCopyValue(dtFirstStopwords, NomeTabella)


        If ObbediscoA = 1 Then                     'scrive il file contenente le postazioni documentali, alla prima lettura del corpus

            AppUtilities.CommandText = Dictionary_GH("U0VMRUNUIENPVU5UKCopIEZST00gVkFSX29iamVjdA==")
            AppUtilities.FileSizeBytes = 0
            ' CountRows writes the count returned by the query into FileSizeBytes, which here
            ' holds a row count and not a size.
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

            If AppUtilities.FileSizeBytes >= 2 Then

                AppUtilities.RunConditionalUpdate(Dictionary_GH("VkFSX29iamVjdA=="))
                AppUtilities.CommandText = Dictionary_GH(-354261509)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                ' Nriga is reused to hold the row count read above, no longer the line count of
                ' the file.
                Nriga = CInt(AppUtilities.FileSizeBytes)


                If Nriga >= 2 Then
                    Dim flname As String = Dictionary_GH("bGV0dHVyZS5wb3N0ZXM=")

                    Cursor.Current = Cursors.Default
                    FileClose(1)
                    ' File number 1 is closed first, because FileOpen fails on a number that is
                    ' still open. OpenMode.Output creates the file in the application folder or
                    ' overwrites it.
                    FileOpen(1, My.Application.Info.DirectoryPath & Dictionary_GH("XA==") & flname, OpenMode.Output)

                    Dim ApX As String = Dictionary_GH("U0VMRUNUICogRlJPTSBWYXJfb2JqZWN0IE9SREVSIEJZIElER3J1cHBv")
                    Dim ApZ2 As New SqlClient.SqlDataAdapter(ApX, AppUtilities.Connection)
                    Dim ApZ3 As New DataTable

                    ApZ2.Fill(ApZ3)
                    ' Each row becomes one line: column 0 in upper case, a separator string, then
                    ' column 1 in upper case. A blank line follows the last row.
                    For y As Integer = 0 To (ApZ3.Rows.Count - 1)
                        Print(1, UCase(ApZ3.Rows(y).Item(0).ToString))
                        Print(1, Dictionary_GH("IA=="))
                        PrintLine(1, UCase(ApZ3.Rows(y).Item(1).ToString))
                    Next y
                    PrintLine(1, String.Empty)

                    FileClose(1)
                    flname = My.Application.Info.DirectoryPath & Dictionary_GH("XA==") & flname

                    MsgBox(UCase(AppUtilities.Messages(1648)) & Dictionary_GH("IC0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLSAg") & UCase(AppUtilities.Messages(1649)) & Dictionary_GH("ICAgIC0tIGZpbGU6IA==") & AppUtilities.Messages(1438) & Dictionary_GH("X18gX18gU2VyaWUgIF9fXyBfICAgX18gXyAgW19fIF8gICAgIF8=") & UCase(flname) & Dictionary_GH("IC0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLSAg") & AppUtilities.Messages(674) & Dictionary_GH(-354028877),
                         MsgBoxStyle.OkOnly)
                    Cursor.Current = Cursors.Default
                    AppUtilities.RunConditionalUpdate(Dictionary_GH("VkFSX29iamVjdA=="))
                    AppUtilities.RunConditionalUpdate(Dictionary_GH("SU5TVUZGSUNFTlpB"))
                    Cursor.Current = Cursors.Default
                    ' This branch leaves the method after writing the file. The mode SQL, the
                    ' prompt, ResetControls and the IsInitialized update below do not run on this
                    ' path.
                    Exit Sub

                End If

                ' Reached only if the inner row-count check fails after the commands above; the
                ' table is updated again without writing a file.
                AppUtilities.RunConditionalUpdate(Dictionary_GH("VkFSX29iamVjdA=="))

            End If


        End If


        ' The mode decides which group of commands runs: mode 2 runs three commands here, then the
        ' Else group below, while mode 1 runs only its own group of four.
        If ObbediscoA = 2 Then
            AppUtilities.CommandText = Dictionary_GH(-354261957)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = Dictionary_GH(-354261016)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = Dictionary_GH(-354261205)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        End If

        If ObbediscoA = 1 Then
            AppUtilities.CommandText = Dictionary_GH(-354261276)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = Dictionary_GH(-354261500)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = Dictionary_GH(-354260597)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = Dictionary_GH(-354260712)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Else
            AppUtilities.CommandText = Dictionary_GH(-354260824)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = Dictionary_GH(-354259977)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = Dictionary_GH(-354260218)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = Dictionary_GH(-354260341)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If

        AppUtilities.CommandText = Dictionary_GH(-354260453)
        AppUtilities.FileSizeBytes = 0
        ' FileSizeBytes again receives a row count. Its value decides whether the user is asked
        ' the question below.
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

        Cursor.Current = Cursors.Default

        ' With 20 or more rows the user chooses: Yes sets LicenseLevel 1, and No sets 2 and runs
        ' one more command. Below 20 rows, LicenseLevel is 1 and nothing is asked.
        If AppUtilities.FileSizeBytes >= 20 Then
            Dim Response As Integer = MsgBox(AppUtilities.Messages(1650) & Dictionary_GH("IC0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLSAg") & AppUtilities.Messages(1651) & Dictionary_GH("KictIFZBUk8gVkFSX29iamVjdDsgX18gX18gX18gX19fX18gX18gX18gX18gXy0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0tLS0 =") & AppUtilities.Messages(1652) & Dictionary_GH("X19fX188YlxfICBfX18gICBbX19fIF8gIF8gIF8gXyBfX19fX1tfXyA="),
                    MsgBoxStyle.YesNo, AppUtilities.Messages(1653))
            If Response = MsgBoxResult.Yes Then AppUtilities.LicenseLevel = 1 Else AppUtilities.LicenseLevel = 2
            If AppUtilities.LicenseLevel = 2 Then
                AppUtilities.CommandText = Dictionary_GH("VFJVTkNBVEUgVEFCTEUgVkFSX29iamVjdA==")
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If

        Else
            AppUtilities.LicenseLevel = 1
        End If

        ' The table dropped here depends on the mode, so mode 1 and mode 2 end with different
        ' tables removed.
        If ObbediscoA = 1 Then
            AppUtilities.CommandText = Dictionary_GH("RFJPUCBUQUJMRSBJRiBFWElTVFMgVkFSX09SSUdJTkFMRQ==")
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Else

            AppUtilities.CommandText = Dictionary_GH("RFJPUCBUQUJMRSBJRiBFWElTVFMgVkFSX0xFTk1B")
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        End If


        AppUtilities.CommandText = Dictionary_GH(-354258987)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)


        MsgBox(AppUtilities.Messages(567))

        ' ResetControls runs before the list reload, so the list is built after ColumnMode and the
        ' dictionary controls have been reset.
        ResetControls()

        ' The current name is cleared and the list emptied, so LoadItemsForPath rebuilds the list
        ' from its root state.
        _currentName = String.Empty
        ItemList.Items.Clear()
        LoadItemsForPath(_currentName)

        AppUtilities.IsInitialized = True
        Cursor.Current = Cursors.Default


    End Sub

    ''' <summary>
    ''' Passes 0 to RefreshSequenceNumber and 3 to ExecuteNumbered, using FileSizeBytes as the
    ''' argument holder, then sets ColumnMode to 3. It unchecks the dictionary option, disables the
    ''' import button and disables the cancel button, then checks the alternative option and
    ''' disables the related control with a white background.
    ''' </summary>
    Private Sub ResetControls()

        AppUtilities.FileSizeBytes = 0
        AppUtilities.RefreshSequenceNumber(AppUtilities.FileSizeBytes)
        AppUtilities.FileSizeBytes = 3
        AppUtilities.ExecuteNumbered(AppUtilities.FileSizeBytes)
        AppUtilities.ColumnMode = 3

        Ge_dico.Checked = False : Bsn_dico.Enabled = False : CancelButton2.Enabled = False
        ad_dico.Checked = True : mc_dico.Enabled = False : mc_dico.BackColor = Color.White
        CancelButton2.Enabled = False

    End Sub



    ''' <summary>
    ''' Relies on GroupGridByInitial to assign the names array. If it is left Nothing, reading
    ''' Length throws, and the Catch shows the message instead.
    ''' </summary>
    Private Sub PopulateList()

        Dim StringaNomiColonne() As String
        AppUtilities.GroupGridByInitial(MainGrid, StringaNomiColonne)
        SortComboBox.Items.Clear()

        Try
            ' Entry 0 of the array is skipped; the combo receives entries 1 to the last.
            For _itemIndex = 1 To StringaNomiColonne.Length - 1
                SortComboBox.Items.Add(StringaNomiColonne(_itemIndex))
            Next

            ' The combo starts at the first character of the grid's second row (index 1). It reads
            ' column 0 when ColumnMode is above 1, else column 1, and a grid with fewer than two
            ' rows ends in the Catch.
            If AppUtilities.ColumnMode > 1 Then
                SortComboBox.Text = Microsoft.VisualBasic.Left(MainGrid.Rows(1).Cells(0).Value, 1)
            Else
                SortComboBox.Text = Microsoft.VisualBasic.Left(MainGrid.Rows(1).Cells(1).Value, 1)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub


    Private Sub ComputeStatistics()

        Dim SommaTipi, SommaOccorrenze, y As Integer
        Dim dtTotali, dtRisultati As DataTable
        Dim daRisultati, daTotali As SqlClient.SqlDataAdapter

        ' In this label mode, an empty Labels(3) clears IsVerified, falls back to the default
        ' option and leaves before any query runs. Otherwise, LogSetupSummary runs first.
        If AppUtilities.Labels(1) = Dictionary_GH(-354259114) Then
            If AppUtilities.Labels(3) = String.Empty Then
                AppUtilities.IsVerified = False
                DefaultOption.Checked = True
                Exit Sub
            End If
            AppUtilities.LogSetupSummary()
        End If

        If AppUtilities.Labels(8) = String.Empty Then AppUtilities.Labels(8) = Dictionary_GH(-354030486)

        AppUtilities.RunConditionalUpdate(Dictionary_GH(-354193050))

        ' The command is chosen by the label mode and by IsResizing, then executed. A second
        ' query, also chosen by IsResizing, fills the result grid.
        If AppUtilities.Labels(1) = Dictionary_GH(-354259114) Then
            If Not AppUtilities.IsResizing Then
                AppUtilities.CommandText = Dictionary_GH(-354259098)
            Else
                AppUtilities.CommandText = Dictionary_GH(-354266657)
            End If
        Else
            AppUtilities.CommandText = Dictionary_GH(-354193030)
        End If
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        If Not AppUtilities.IsResizing Then
            AppUtilities.CommandText = Dictionary_GH(-354266975)
        Else
            AppUtilities.CommandText = Dictionary_GH(-354267112)
        End If

        ' The grid is detached and cleared before the new table is bound, so rows from the
        ' previous run do not remain.
        ResultGrid.DataSource = Nothing
        ResultGrid.Rows.Clear()
        ResultGrid.Refresh()

        daRisultati = New SqlClient.SqlDataAdapter(AppUtilities.CommandText, AppUtilities.Connection)
        dtRisultati = New DataTable
        daRisultati.Fill(dtRisultati)
        ' Rows(0) is read only when the results query returns at least one row.
        Dim PrimoValore As String = If(dtRisultati.Rows.Count > 0, CStr(dtRisultati.Rows(0)(0)), String.Empty)
        ResultGrid.DataSource = dtRisultati
        ResultGrid.Refresh()

        AppUtilities.CommandText = Dictionary_GH(-354266235)
        daTotali = New SqlClient.SqlDataAdapter(AppUtilities.CommandText, AppUtilities.Connection)
        dtTotali = New DataTable
        daTotali.Fill(dtTotali)

        y = 0
        SommaTipi = 0
        SommaOccorrenze = 0
        ' Column 2 of each totals row is added to the types sum, and column 1 to the tokens sum,
        ' over all rows returned.
        For y = 0 To dtTotali.Rows.Count - 1
            SommaTipi = SommaTipi + dtTotali.Rows(y)(2)
            SommaOccorrenze = SommaOccorrenze + dtTotali.Rows(y)(1)
        Next y

        TypesValue.Text = CStr(SommaTipi)
        TokensValue.Text = CStr(SommaOccorrenze)
        TypesValue2.Text = CStr(SommaTipi)
        ' With 400 types and 1600 tokens, the ratio is 0.25, Guiraud is 400 / 40 = 10, and Carroll
        ' is 400 / sqrt(3200) ≈ 7.07. Because / gives a Double, zero tokens yields Infinity or NaN
        ' and not an exception.
        RatioValue.Text = Format(SommaTipi / SommaOccorrenze, Dictionary_GH(-354025613))
        GuiraudValue.Text = Format(SommaTipi / Math.Sqrt(SommaOccorrenze), Dictionary_GH(-354266306))
        CarrollValue.Text = Format(SommaTipi / Math.Sqrt(2 * SommaOccorrenze), Dictionary_GH(-354266306))

        AppUtilities.CommandText = Dictionary_GH(-354266429)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

        CountValue.Text = CStr(AppUtilities.FileSizeBytes)
        ' The counted rows are divided by the type total. Herdan is ln(types) / ln(tokens); for
        ' 400 and 1600 tokens, that is 5.99 / 7.38 ≈ 0.81.
        CountRatioValue.Text = Format(AppUtilities.FileSizeBytes / SommaTipi, Dictionary_GH(-354025613))
        HerdanValue.Text = Format(Math.Log(SommaTipi) / Math.Log(SommaOccorrenze), Dictionary_GH(-354025613))

        OptionComboBox.Items.Clear()
        OptionComboBox.Items.Add(AppUtilities.Messages(1121))
        OptionComboBox.Items.Add(AppUtilities.Messages(660))
        OptionComboBox.Items.Add(AppUtilities.Messages(373))
        OptionComboBox.Items.Add(AppUtilities.Messages(749))
        ' Message 1217 is offered only outside the label mode, and the extra control is enabled
        ' only inside it.
        If AppUtilities.Labels(1) <> Dictionary_GH(-354259114) Then
            OptionComboBox.Items.Add(AppUtilities.Messages(1217))
        End If
        OptionComboBox.Items.Add(Dictionary_GH(-353955082))
        OptionComboBox.Items.Add(Dictionary_GH(-354266552))
        OptionComboBox.Text = AppUtilities.Messages(1121)

        If AppUtilities.Labels(1) = Dictionary_GH(-354259114) Then
            ExtraOptionControl.Enabled = True
        End If

    End Sub


    ''' <summary>
    ''' Handles the button by calling OnConnectClick with the form as sender and empty event
    ''' arguments, so both paths share one handler.
    ''' </summary>
    Private Sub ForwardRefresh(ByVal sender As Object, ByVal e As System.EventArgs) Handles PositiveCaseButton.Click
        OnConnectClick(Me, New System.EventArgs())
    End Sub


End Class
