' Builds a text search report, opens a similarity dialog and refreshes the grid, computes a
' cosine-similarity matrix between weighted document vectors, and decides whether and how the form
' closes on confirm. Nearly all state moves through shared AppUtilities members: CommandText
' carries each query, scalar results are read back from TotalBytes or FileSizeBytes after being
' reset to 0, and Labels, ConnectFailureCode and LastErrorCode pass values and outcome codes
' between this form, its dialogs and later clicks. ConnectFailureCode 98 makes RefreshItems skip
' its search check, and 687 marks a close already started.
Imports System.Data.OleDb
Imports System.IO
Imports Gigasoft.ProEssentials
Imports Gigasoft.ProEssentials.Enums

Partial Friend NotInheritable Class ChartForm3
    Inherits Form

    ' DECLARE VARIABLES 

#Region "SEARCH"

    ' ==========================================================================================================
    '   SEARCH 
    '

    Private Sub ExportReport4()
        Dim numReport As Integer
        Cursor.Current = Cursors.WaitCursor

        Dim percorso As String
        Dim nomefileI As String
        Dim varSTRING As String
        Dim nomefile As String

        Dim SaveFileDialog1 As SaveFileDialog
        Dim dgResu As DataTable
        Dim rowDoc As Object
        Dim TEMP As String
        Dim QuantiD As Integer
        Dim fileIMP As StreamWriter
        Dim numcodici As Integer
        Dim dgCate, dgDocu As DataTable

        Dim FunOK As Boolean

        Dim ERR As Short = 0

        Dim L As String

        Dim rw As Integer
        Dim gng As Integer

        ' The whole report runs only when the E084 table exists; otherwise the method does
        ' nothing.
        FunOK = AppUtilities.TableExists("E084")
        If FunOK = True Then ERR = 1

        If ERR = 1 Then

            ' TESTO
            percorso = AppUtilities.DomainName
            nomefileI = percorso
            varSTRING = nomefileI & "\OUTPUT\SEARCH.txt"
            nomefile = varSTRING

            SaveFileDialog1 = New SaveFileDialog
            SaveFileDialog1.FileName = nomefile
            SaveFileDialog1.Filter = "TEXT (TXT)|*.txt"

            SaveFileDialog1.Title = "Select a FILE for the results"

            ' Cancelling the dialog or clearing the file name ends the method before any file is
            ' touched.
            If SaveFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Or SaveFileDialog1.FileName = String.Empty Then Return

            ' === IMPOST 
            AppUtilities.DeleteFileIfExists(SaveFileDialog1.FileName)

            ' The writer is opened in append mode, but the file was just deleted, so each report
            ' starts empty.
            fileIMP = New StreamWriter(SaveFileDialog1.FileName, True)

            Try
                Cursor.Current = Cursors.WaitCursor

                AppUtilities.RunConditionalUpdate("[SEARCH] PROCESSING REPORT")

                AppUtilities.CommandText = "RESULTS"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                fileIMP.WriteLine("[SEARCH] REPORT")
                fileIMP.WriteLine("======================================================")
                ' numReport is never assigned in this method, so this line always prints its
                ' default value.
                fileIMP.WriteLine("USED BY: " & Str(numReport) & " REPORTs")
                fileIMP.WriteLine("DATE: " & Today & " TIME: " & TimeOfDay)
                fileIMP.WriteLine("")
                fileIMP.WriteLine("")

                fileIMP.WriteLine("------------------------------------------------------")

                fileIMP.WriteLine("------------------------------------------------------")
                fileIMP.WriteLine("")
                fileIMP.WriteLine("------------------------------------------------------")
                fileIMP.WriteLine("")
                fileIMP.WriteLine("------------------------------------------------------")
                fileIMP.WriteLine("")
                fileIMP.WriteLine("")


#Region " LOAD GRID ====================================================================================================="

                AppUtilities.CommandText = "RESULTS"
                AppUtilities.TotalBytes = 0
                ' TotalBytes is reset to 0 and then read back below as the number of documents, so
                ' this call must store its count there.
                AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)

                AppUtilities.CommandText = "TT"
                dgResu = AppUtilities.FillDataTable(AppUtilities.CommandText)
                QuantiD = AppUtilities.TotalBytes

                ' Rows are counted from 1 for the "(n/total)" header, and _rowIndex - 1 converts
                ' back to the zero-based DataTable index. QuantiD must not exceed the number of
                ' rows in dgResu.
                For _rowIndex = 1 To QuantiD

                    ' Column 1 of each result row holds the document code used in every query
                    ' below.
                    rowDoc = dgResu.Rows(_rowIndex - 1).Item(1)

                    numcodici = 0
                    ' Single quotes in the code are doubled so the value stays inside the SQL
                    ' string literal.
                    AppUtilities.CommandText = "SELECT * FROM CATEGORIE, DOCU_CODI WHERE ((([CATEGORIE].[CODICATE]) = [DOCU_CODI].[CODICE]) AND (([DOCU_CODI].[CODIDOCU]) = '" & Replace(rowDoc & "", "'", "''") & "'))"
                    dgCate = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    numcodici = dgCate.Rows.Count

                    L = rowDoc
                    fileIMP.WriteLine("")

                    fileIMP.WriteLine("DOCU (" & Str(_rowIndex) & "/" & Str(QuantiD) & ") CODE: '" & L & "'")

                    fileIMP.WriteLine("")
                    fileIMP.WriteLine("")


                    For _columnIndex = 0 To numcodici - 1

                        ' Category rows with a null value in column 1 are skipped entirely, so
                        ' neither their text nor their markers are written.
                        If IsDBNull(dgCate.Rows(_columnIndex).Item(1)) = False Then

                            ' The value is formatted as a date and time. Any dots the current
                            ' culture uses as time separators become colons, giving a fixed
                            ' "dd/MM/yy HH:mm:ss" look.
                            fileIMP.WriteLine("" & Replace(Format(dgCate.Rows(_columnIndex).Item(1), "dd/MM/yy   HH:mm:ss"), ".", ":") & "")
                            fileIMP.WriteLine(" ")

                            fileIMP.WriteLine("")

                            ' VOCI KEYWORD
                            TEMP = dgCate.Rows(_columnIndex).Item(2)

                            ' The keyword list depends only on the document, yet it is fetched
                            ' again for each category row of that document.
                            AppUtilities.CommandText = "SELECT * FROM  INFO_DOCU WHERE CODIDOCU='" & Replace(rowDoc & "", "'", "''") & "'"

                            dgDocu = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            rw = dgDocu.Rows.Count

                            For _columnIndex2 = 0 To rw - 1

                                gng = 0

                                Do
                                    ' Both the text and the keyword are padded with spaces and
                                    ' upper-cased. A match is therefore case-insensitive, covers
                                    ' only whole space-delimited words and can sit at the very
                                    ' start or end. Because of the leading pad, gng is both the
                                    ' padded position of the space before the word and the
                                    ' position of the word itself in TEMP.
                                    gng = InStr(1, " " & UCase(TEMP) & " ", " " & UCase(dgDocu.Rows(_columnIndex2).Item(0)) & " ")

                                    ' IN MIDDLE
                                    If gng > 0 Then

                                        ' The matched word keeps its original case and is wrapped
                                        ' in "<>" and "</>". For example, with TEMP "red car" and
                                        ' keyword "car", gng is 5, giving "red " & "<>car</>" &
                                        ' "", which is "red <>car</>".
                                        TEMP = Strings.Left(TEMP, gng - 1) & "<>" & Mid(TEMP, gng, Len(dgDocu.Rows(_columnIndex2).Item(0))) & "</>" & Mid(TEMP, gng + Len(dgDocu.Rows(_columnIndex2).Item(0)))

                                        ' Once wrapped, the word is no longer surrounded by
                                        ' spaces, so it cannot match again. The search moves on to
                                        ' later occurrences, and the loop ends when none are left.
                                        gng = InStr(gng + 1, " " & UCase(TEMP) & " ", " " & UCase(dgDocu.Rows(_columnIndex2).Item(0)) & " ")

                                    End If

                                    ' END MIDDLE

                                Loop While gng <> 0

                            Next

                            AppUtilities.CleanText(TEMP)

                            fileIMP.WriteLine("")
                            fileIMP.WriteLine(TEMP)
                            ' Each category block ends with a closing marker line after its
                            ' highlighted text.
                            fileIMP.WriteLine("</>")

                            fileIMP.WriteLine("")
                            fileIMP.WriteLine("")

                        End If

                    Next

                Next

                ' ==========================================================================================
#End Region


                fileIMP.WriteLine("======================================================       END")

                ' The writer is closed before Process.Start, so the file is complete when the
                ' shell opens it in the default .txt application. The Finally block still disposes
                ' the writer if an exception occurs earlier.
                fileIMP.Close()
                Process.Start(SaveFileDialog1.FileName)
            Finally
                fileIMP.Dispose()
            End Try

        End If

    End Sub

    ' ==========================================================================================================
    '   SUB CONTINUA CON LA GESTIONE DEL DATABASE 
    ' 
    Private Sub OpenSelectedItem(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim nome As String
        Dim frmNOMI As SimilarityForm

        ' The selected name comes from the results grid. An empty name stops here before any
        ' shared label is changed.
        If _selectedName = String.Empty Then
            MsgBox("MUST BE SELECTED A DOCUCODI TO CONTINUE")
            Return

        End If

        nome = _selectedName
        ' Labels(8) and Labels(10) are set before the modal SimilarityForm opens, and Labels(8) is
        ' cleared after it returns, so the "KEYW" value is in place only while the dialog runs.
        AppUtilities.Labels(8) = "KEYW"
        AppUtilities.Labels(10) = nome
        frmNOMI = New SimilarityForm
        frmNOMI.ShowDialog()

        AppUtilities.Labels(8) = String.Empty

        ' When the table label is empty and the application is paused, it falls back to the first
        ' state name.
        If AppUtilities.Labels(4) = String.Empty And AppUtilities.IsPaused = True Then AppUtilities.Labels(4) = AppUtilities.StateNames(0)


        ' LastErrorCode 623 is the outcome that triggers a refresh. It is reset to 0 at the end of
        ' this block so a later call does not repeat the refresh.
        If AppUtilities.LastErrorCode = 623 Then
            AppUtilities.ConnectFailureCode = 98
            AppUtilities.EndIndex = 9
            If AppUtilities.IsPaused = False Then
                AppUtilities.RunConditionalUpdate("E084")
                AppUtilities.RunConditionalUpdate("[99] PROCESSING RECOGNITIONS REPORT")

            Else
                ' The two commands are the same text with the user and table labels swapped, so
                ' both pairings are recorded.
                AppUtilities.CommandText = "USER: '" & AppUtilities.Labels(10) & "' TABLE: '" & AppUtilities.Labels(4) & "' (EMPTY CODE)"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = "USER: '" & AppUtilities.Labels(4) & "' TABLE: '" & AppUtilities.Labels(10) & "' (EMPTY CODE)"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If


            DeleteButton.Enabled = False
            ConfirmButton.Enabled = False
            AppUtilities.ConnectFailureCode = 98

            BindSummaryGrid()

            ' Code 98 is set again just before SelectMatchingRow2. If no grid row matches,
            ' RefreshItems then takes its direct LoadChartData branch and resets the code to 0.
            AppUtilities.ConnectFailureCode = 98

            SelectMatchingRow2()


            AppUtilities.LastErrorCode = 0

            SecondaryChart.BringToFront()

        End If

    End Sub

    Private Sub InitializeLayout()


    End Sub

    Private Sub ReleaseResources()

    End Sub

    '=======================================================================================================================
    '   SELECT THE ROW OF THE CURRENT CODE
    '=======================================================================================================================
    Private Sub SelectMatchingRow2()
        Dim I As Integer
        Dim elp As Boolean
        Dim qta As Short = 0
        For I = 0 To ResultsGrid.RowCount - 1
            ' Every row is scanned and the flag only records whether column 0 matched Labels(10)
            ' anywhere. With duplicate matches the result is the same as with one.
            elp = ResultsGrid.Rows(I).Cells(0).Value = AppUtilities.Labels(10)
            If elp = True Then

                _selectedName = AppUtilities.Labels(10)
                qta = 1
            End If
        Next

        ' With no match, the grid is refreshed and the first row becomes the selection, so the
        ' grid must then hold at least one row. RefreshItems may already call LoadChartData, so in
        ' that case it runs twice.
        If qta = 0 Then
            RefreshItems()
            _selectedName = ResultsGrid.Rows(0).Cells(0).Value
            AppUtilities.Labels(10) = _selectedName
            LoadChartData()
        Else
            LoadChartData()
            ' With a match, the chart for the existing selection is loaded and the hidden dialog
            ' is opened.
            OpenHiddenDialog()
        End If
    End Sub

    Private Sub RefreshItems()
        ' testo 
        Cursor.Current = Cursors.WaitCursor
        ' Command state is updated both before and after the reload, so controls reflect the data
        ' both while loading and afterwards.
        UpdateCommandState(Me, New EventArgs)
        EditButton.Visible = True

        ' IMPOSTO COME ESECUZIONE SENZA RECUPERO STRUTTURA
        If AppUtilities.ConnectFailureCode = 98 Then
            AppUtilities.ConnectFailureCode = 0
            LoadChartData()
        Else
            ' When the font box shows the search caption built from message 1009, the hidden
            ' dialog opens instead of the chart being reloaded.
            If FontBox.Text = AppUtilities.Messages(1009) & " SEARCH" Then
                OpenHiddenDialog()
            Else
                LoadChartData()
            End If
        End If

        ' --- FINE ATTESA 
        Cursor.Current = Cursors.Default


        ' EVENTS ENABLED
        DragButton.Enabled = True
        UpdateCommandState(Me, New EventArgs)

    End Sub


    ' ==========================================================================================================
    '   INDICIZZAZIONE  RICONOSCIMENTI MULTI
    ' 
    ' 

    Private Sub CalculateAndOpen(ByVal sender As Object, ByVal e As System.EventArgs)
        ' ATTENDERE
        Cursor.Current = Cursors.WaitCursor

        ' --- MASSUMM (RICONOSCIMENTI)
        ComputeSimilarityMatrix()

        ' NOMEFILE
        Dim nomefile As String
        ' "TOD" is also the marker ConfirmAndExit looks for in the last STATINFO row.
        nomefile = "TOD"

        Statistics.OpenResultFile(nomefile)

        Cursor.Current = Cursors.Default
        Return


    End Sub


    ' ==========================================================================================================
    '   MASSUMM   
    ' 
    ' 
    ' performs the sum of all the squares of the single k-com vectors 
    ' amd use the value obtained to normalize the vectors
    Private Sub ComputeSimilarityMatrix()
        Dim k As Integer
        Dim ir As Short
        Dim dg As DataTable
        Dim id() As Long
        Dim dghist As DataTable
        Dim Quanti As Integer

        ' These progress updates are sent again at the end of the method, after XHIST and DOCLINKS
        ' have been emptied.
        AppUtilities.RunConditionalUpdate("   NOW PROCESSING (WAIT PLEASE ...)")

        AppUtilities.RunConditionalUpdate("NORMALIZE VECTORS")

        ' All work tables are emptied first, so each run rebuilds its results from scratch.
        AppUtilities.CommandText = "DELETE * FROM XWORK"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = "EMPTY SPAZIO"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = "EMPTY UMINER"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = "EMPTY XMINER"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = "EMPTY XNORMA"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = "EMPTY XCOSINE"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = "DELETE * FROM XHIST"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = "MicroD_Start2"
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        ' ir is the number of documents and is stored in a Short. Document ids are expected to run
        ' from 1 to ir.
        ir = AppUtilities.FileSizeBytes

        AppUtilities.CommandText = "MicroD_Start"
        AppUtilities.FileSizeBytes = 0
        AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

        Dim j As Integer
        Dim peso() As Single
        Dim riga As DataRow
        Dim matAgg(,) As Single
        Dim somma() As Single
        Dim matSim(,) As Double
        ' irstart is read from MicroD_Start and is used as the number of term columns. Every term
        ' index in column 1 must lie between 1 and irstart.
        Dim irstart As Integer = AppUtilities.FileSizeBytes

        ' RIDIMENSIONA
        ReDim matAgg(ir, irstart)
        AppUtilities.CommandText = "MicroD_Start"
        dg = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Quanti = dg.Rows.Count
        Dim sumDoc() As Long
        Dim valori(Quanti) As Single
        ReDim peso(Quanti)
        ReDim sumDoc(Quanti + 1)
        ReDim id(ir + 1)

        ' The arrays are filled 1-based, so row k of dg goes to slot k + 1. The rows must be
        ' grouped by document id in column 0, with term index in column 1 and weight in column 2.
        For k = 0 To Quanti - 1
            valori(k + 1) = dg.Rows(k).Item(1)
            peso(k + 1) = dg.Rows(k).Item(2)
            sumDoc(dg.Rows(k).Item(0)) = sumDoc(dg.Rows(k).Item(0)) + dg.Rows(k).Item(2)
            ' id(d) records the 1-based position of the first row for document d, detected where
            ' the id changes from the previous row. For rows with ids 1,1,2, id(1) is 1 and id(2)
            ' is 3.
            If k = 0 Then
                id(1) = 1
            ElseIf dg.Rows(k).Item(0) <> dg.Rows(k - 1).Item(0) Then
                id(dg.Rows(k).Item(0)) = k + 1
            End If
        Next
        ' A sentinel after the last document makes the range id(k) to id(k + 1) - 1 also end
        ' correctly for document ir. In the example above, id(3) becomes 4, so document 2 covers
        ' row 3 only.
        id(ir + 1) = Quanti + 1

        ' FOR NORMALIZING VECTORS
        ReDim somma(ir)
        ' somma(k) is the sum of squared weights of document k, that is, its squared vector
        ' length.
        For k = 1 To ir
            For _columnIndex = id(k) To id(k + 1) - 1
                somma(k) = somma(k) + peso(_columnIndex) ^ 2
            Next
        Next

        ' Each weight is divided by its document's vector length, giving every vector unit length.
        ' Weights 3 and 4 have somma 25 and root 5, so they become 0.6 and 0.8.
        For k = 1 To ir
            For _columnIndex = id(k) To id(k + 1) - 1
                peso(_columnIndex) = peso(_columnIndex) / Math.Sqrt(somma(k))
            Next
        Next

        For k = 0 To Quanti - 1

            ' Normalized weights are scattered into the dense matrix at (document, term). Terms a
            ' document lacks stay 0.
            matAgg(dg.Rows(k).Item(0), dg.Rows(k).Item(1)) = peso(k + 1)

        Next

        ' Each entry is the dot product of two unit vectors, which is their cosine similarity.
        ' With document 1 = (0.6, 0.8) and document 2 = (1, 0), the entry is 0.6. The full ir by
        ' ir matrix is computed, so each pair appears in both orders, and cost grows as ir × ir ×
        ' irstart.
        ReDim matSim(ir, ir)
        For k = 1 To ir
            For _columnIndex = 1 To ir
                For j = 1 To irstart
                    matSim(k, _columnIndex) = matSim(k, _columnIndex) + matAgg(k, j) * matAgg(_columnIndex, j)
                Next
            Next
        Next

        AppUtilities.RunConditionalUpdate("XHIST")
        AppUtilities.CommandText = "EMPTY XHIST"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' Columns added without a type default to String, so the ids and similarities are held as
        ' text until the bulk copy into XHIST.
        dghist = New DataTable
        dghist.Columns.Add("IDFIRST")
        dghist.Columns.Add("IDSSEC")
        dghist.Columns.Add("REP")
        For k = 1 To ir
            For _columnIndex = 1 To ir
                riga = dghist.NewRow
                riga("IDFIRST") = k
                riga("IDSSEC") = _columnIndex
                riga("REP") = matSim(k, _columnIndex)
                dghist.Rows.Add(riga)
            Next
        Next

        AppUtilities.BulkCopyValue(dghist, "XHIST")

        AppUtilities.RunConditionalUpdate("DocLinks2Crea")
        AppUtilities.CommandText = "EMPTY DOCLINKS"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.RunConditionalUpdate("   NOW PROCESSING (WAIT PLEASE ...)")
        AppUtilities.RunConditionalUpdate("NORMALIZE VECTORS")
        AppUtilities.RunConditionalUpdate("XHIST")

    End Sub

    Private Sub ConfirmAndExit(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfirmButton.Click
        Dim GD1 As Integer
        Dim z As Short
        Dim lastV As Object


#Region "CONFIRM"

        ' 687 marks a close this method has already started. A later call only closes the files
        ' opened through FileOpen and clears the flag.
        If AppUtilities.ConnectFailureCode = 687 Then
            FileClose()
            AppUtilities.ConnectFailureCode = 0
            Return
        End If

        ' State code 5 equal to 68 forces an immediate close without any further checks.
        If AppUtilities.StateCodes(5) = 68 Then
            AppUtilities.Labels(1) = "CLOSE"
            Cursor.Current = Cursors.Default
            AppUtilities.ConnectFailureCode = 687

            Me.Close()
            Return
        End If

        ' A leftover "CLOSE" label is cleared and the click is ignored, so it takes one more click
        ' to run the confirm logic.
        If AppUtilities.Labels(1) = "CLOSE" Then
            AppUtilities.Labels(1) = String.Empty
            Return
        End If

        AppUtilities.EndIndex = 0
        AppUtilities.SecondaryLevel = 0

        AppUtilities.ConnectFailureCode = 0
        AppUtilities.LastErrorCode = 0


        ' CONFERMA E IN CASO DI DATA GEST L ULTIMA DATA
        Dim ert As String
        ert = "CONFIRM"

        Dim va As Short = 0
        ' va becomes 1 only when the CONFIRM table exists and the DIRECTOTAL count is nonzero.
        If AppUtilities.TableExists(ert) = True Then va = 1

        If va = 1 Then

            AppUtilities.CommandText = "EMPTY DIRECTOTAL"
            AppUtilities.FileSizeBytes = 0

            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

            If AppUtilities.FileSizeBytes = 0 Then va = 0
        End If

        ' While paused, the form resets its state and closes without asking anything.
        If AppUtilities.IsPaused = True Then
            ResetState()
            Me.Close()
            Return
        End If

        ' Without data to confirm, a logged-in user is asked whether to close, and a user who is
        ' not logged in closes directly.
        If va = 0 Then
            If AppUtilities.IsLoggedIn = True Then
                z = MsgBox(AppUtilities.Messages(1417), MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
            Else
                z = MsgBoxResult.Yes
            End If

            If z = MsgBoxResult.Yes Then
                AppUtilities.Labels(1) = "CLOSE"
                Cursor.Current = Cursors.Default

                AppUtilities.ConnectFailureCode = 687
                Me.Close()
                Return
            Else
                Return
            End If

        End If

        If va = 1 Then
            AppUtilities.CommandText = "SELECT COUNT (*) FROM X_CODI;"
            AppUtilities.FileSizeBytes = 0
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            GD1 = AppUtilities.FileSizeBytes ' CONTEGGIO
        End If

        Dim va2 As Short
        Dim va3 As Short
        Dim dgPROVA As DataTable ' controllo
        va2 = 0

        ert = "CONFIRM"
        If AppUtilities.TableExists(ert) = True Then va2 = 1

        va3 = 0
        Dim Last As Integer
        If va2 = 1 Then
            AppUtilities.CommandText = "STATINFO"
            dgPROVA = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' The last STATINFO row is read, so the table must have at least one row here. va3 is
            ' 1 when that row is "TOD".
            Last = dgPROVA.Rows.Count - 1

            If dgPROVA.Rows(Last).Item(0) = "TOD" Then va3 = 1
        End If


        ' The code-edit dialog appears only with data to confirm, at least 50 X_CODI rows and a
        ' last statistics row that is not "TOD". In every other case, the method falls through to
        ' the final close.
        If va = 1 And GD1 >= 50 And va3 = 0 Then
            My.Forms.CodeEditForm.Text = AppUtilities.Messages(1410)
            My.Forms.CodeEditForm.MAIN.Text = AppUtilities.Messages(1422)
            My.Forms.CodeEditForm.MINOR.Text = AppUtilities.Messages(1414)
            My.Forms.CodeEditForm.VOICE.Text = AppUtilities.Messages(1423)
            My.Forms.CodeEditForm.INTE.Text = AppUtilities.Messages(907)
            My.Forms.CodeEditForm.NOTE.Text = AppUtilities.Messages(878)
            My.Forms.CodeEditForm.CONDITION.Text = UCase(AppUtilities.Messages(439))


            My.Forms.CodeEditForm.VOICE.Visible = True
            My.Forms.CodeEditForm.MAIN.Visible = True
            My.Forms.CodeEditForm.MINOR.Visible = True
            My.Forms.CodeEditForm.INTE.Visible = True
            My.Forms.CodeEditForm.NOTE.Visible = True
            My.Forms.CodeEditForm.CONDITION.Visible = True
            My.Forms.CodeEditForm.GROUPS.Visible = False
            My.Forms.CodeEditForm.CHOICES.Visible = False

            ' The dialog returns its choice in LastErrorCode: 1 confirms, 2 opens the selected
            ' item and 3 asks about closing.
            My.Forms.CodeEditForm.ShowDialog()
            My.Forms.CodeEditForm.Close()

            If AppUtilities.LastErrorCode = 1 Then

                va = 0
                ert = "X_CODI"
                If AppUtilities.TableExists(ert) = True Then va = 1

                If va = 1 Then

                    AppUtilities.CommandText = "SELECT * FROM X_CODI;"
                    dgPROVA = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    Last = dgPROVA.Rows.Count - 1


                    lastV = dgPROVA.Rows(Last).Item(0)
                    ' The prompt depends on whether the last X_CODI row is "TOD". Answering No
                    ' returns before PrepareData runs.
                    If lastV <> "TOD" Then
                        z = MsgBox(AppUtilities.Messages(297) & " '" & AppUtilities.Messages(1086) & "' 'MAIN' ?  SURE TO CONFIRM?", MsgBoxStyle.YesNo)
                    Else
                        z = MsgBox(AppUtilities.Messages(297), MsgBoxStyle.YesNo, AppUtilities.Messages(446))
                    End If


                    If z = MsgBoxResult.No Then Return

                End If

                PrepareData()

                AppUtilities.ConnectFailureCode = 22

            End If
            '
            If AppUtilities.LastErrorCode = 2 Then

                AppUtilities.EndIndex = 9
                ' OpenSelectedItem is called directly with InsertButton as the sender, and the
                ' form stays open.
                OpenSelectedItem(InsertButton, New System.EventArgs())
                Return
            End If

            If AppUtilities.LastErrorCode = 3 Then

                ' DefaultButton2 makes No the default answer. No clears the close code and keeps
                ' the form open.
                z = MsgBox(AppUtilities.Messages(293) & " " & AppUtilities.Messages(1424) & Str(AppUtilities.FileIndex) & AppUtilities.Messages(1415), MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2)

                If z = MsgBoxResult.No Then
                    AppUtilities.ConnectFailureCode = 0
                    Return

                Else
                    AppUtilities.Labels(1) = "CLOSE"
                    Cursor.Current = Cursors.Default

                    AppUtilities.ConnectFailureCode = 687
                    Me.Close()

                    Return
                End If

            End If

        End If

        ' Every path that reaches this point sets the close flag before closing.
        AppUtilities.ConnectFailureCode = 687
        Me.Close()
        Return
#End Region

    End Sub

#End Region

End Class
