' Builds a spanning tree over a square weight matrix read from the database and exports it as a
' macro text file. ExportSpanningTree loads the matrix through LoadAdjacencyMatrix and turns each
' positive cell above the diagonal into an Edge. It then picks MinimumSpanningTree or
' MaximumSpanningTree by the value of AppUtilities.Labels(0); both follow Kruskal's method over a
' union-find array kept by FindRoot and SetParent. The tree edges are bulk-copied into a database
' table, and SaveMacroFile then queries node and edge rows to assemble the macro text, asks where
' to save it, writes it and opens it. Much of the flow branches on AppUtilities.LastErrorCode
' being 1779, which changes which tables are filled and which RunConditionalUpdate calls run.
Option Strict Off

Module ReportExport

    ''' <summary>
    ''' Assembles the whole macro in the string TastoFunzione in this order: fixed header pieces,
    ''' the folder path, the LastError text, a title resource, one line per node row of tAB, one
    ''' line per edge row of dtR1, and a closing command resource. Only after the text is complete
    ''' is it written to the path chosen in the save dialog.
    ''' </summary>
    Private Sub SaveMacroFile()

        ' Same Labels(0) test that ExportSpanningTree uses to choose the minimum tree, so the
        ' suggested file name suffix and, further down, the wording after LastError follow the
        ' kind of tree that was built.
        If AppUtilities.Labels(0) = EnvironmentProbe.dgh(-354100121) Then
            AppUtilities.StatusText = UCase(AppUtilities.DomainName) & EnvironmentProbe.dgh(-353850709)
        Else
            AppUtilities.StatusText = UCase(AppUtilities.DomainName) & EnvironmentProbe.dgh(-353850808)
        End If

        ' af0 is appended both to the suggested file name and to the dialog filter, so the two end
        ' in the same string.
        Dim af0 As String = EnvironmentProbe.dgh(-354110465)
        Dim lw2 As String = AppUtilities.StatusText & af0

        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ''' ------------------------------------------------------------------
        ''' Create Dialog per salvare file
        ''' ------------------------------------------------------------------------------------
        Dim SaveFD As New SaveFileDialog

        SaveFD.FileName = lw2
        SaveFD.Filter = EnvironmentProbe.dgh(-353899580) & af0
        SaveFD.Title = EnvironmentProbe.dgh(-354143321)

        SaveFD.InitialDirectory = AppUtilities.DataFolderPath

        ' Cancelling or leaving the name empty runs the same three RunConditionalUpdate calls,
        ' with the same arguments, as the end of the method does after writing, then returns
        ' without building any text.
        If (SaveFD.ShowDialog() <> System.Windows.Forms.DialogResult.OK) Or SaveFD.FileName = String.Empty Then
            Windows.Forms.Cursor.Current = Cursors.Default
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353850771))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353850754))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353850866))
            Exit Sub
        End If

        Windows.Forms.Cursor.Current = Cursors.WaitCursor


        ''' ----------------------------------------------------------------------------
        ''' source-shortcut target name
        ''' ----------------------------------------------------------------------------------
        If AppUtilities.LastErrorCode <> 1779 Then

            ' When Labels(3) is empty the middle piece and Labels(3) are left out. LastError is
            ' rebuilt only outside the 1779 case; with 1779 it keeps whatever value it already
            ' had.
            If AppUtilities.Labels(3) = String.Empty Then
                AppUtilities.LastError = EnvironmentProbe.dgh(-354029760) + UCase(AppUtilities.DomainName) + EnvironmentProbe.dgh(-354100359)
            Else
                AppUtilities.LastError = EnvironmentProbe.dgh(-354029760) + UCase(AppUtilities.DomainName) + EnvironmentProbe.dgh(-354029097) & AppUtilities.Labels(3) & EnvironmentProbe.dgh(-354100359)
            End If
        End If

        ''' ----------------------------------------------------------------------------
        ''' Cartella dove verra posto lo shortcut_target in MSQ file
        ''' --------------------------------------------------------------------
        Dim msq_cartella As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & EnvironmentProbe.dgh(-354140824)

        ''' -------------------------------------------------------------------------------
        ''' inizializza la variabile che conterra il file MSQ
        ''' -------------------------------------------------------------------------------
        Dim TastoFunzione As String

        ' TastoFunzione accumulates the entire file text; every later step appends to it, so the
        ' order of the appends below is the order of the text in the saved file.
        TastoFunzione = EnvironmentProbe.dgh(-354140919)
        TastoFunzione &= EnvironmentProbe.dgh(-354140889)

        ' The common application data folder path plus a fixed suffix is embedded in the macro
        ' text between two fixed pieces.
        TastoFunzione = TastoFunzione & EnvironmentProbe.dgh(-354140986) + msq_cartella + EnvironmentProbe.dgh(-354140964)

        TastoFunzione &= EnvironmentProbe.dgh(-354140946)


        Dim msr_intestazione As String
        msr_intestazione = EnvironmentProbe.dgh(-354233788)

        ' If LastError begins with the header string, the header is cut off and surrounding blanks
        ' trimmed; with a 5-character header, a 12-character LastError keeps its last 7 characters
        ' before trimming.
        If AppUtilities.LastError.StartsWith(msr_intestazione) Then
            ' Rimuove l'intestazione
            AppUtilities.LastError = AppUtilities.LastError.Substring(msr_intestazione.Length).Trim()
        End If


        ''' source = macro per SPAD COMMAND

        ''' ------------------------------------------------------------------------------------
        ''' PAROLA TRASFORMAZIONE
        ''' ----------------------------------------------------------------------
        If AppUtilities.Labels(0) = EnvironmentProbe.dgh(-354100121) Then
            ' Only the closing piece after LastError differs between the two tree kinds.
            TastoFunzione = TastoFunzione & EnvironmentProbe.dgh(-353849979) & AppUtilities.LastError & EnvironmentProbe.dgh(-353849936)
        Else
            TastoFunzione = TastoFunzione & EnvironmentProbe.dgh(-353849979) & AppUtilities.LastError & EnvironmentProbe.dgh(-353850023)
        End If

        TastoFunzione &= EnvironmentProbe.dgh(-353850110)

        TastoFunzione &= EnvironmentProbe.dgh(-353850160)
        TastoFunzione &= EnvironmentProbe.dgh(-353850196)


        Dim RigaTitolo As String = String.Empty
        RigaTitolo = Resources2.ResourceString45()

        ' The title resource is written between two copies of the same separator piece.
        TastoFunzione = TastoFunzione & EnvironmentProbe.dgh(-354026867) & RigaTitolo & EnvironmentProbe.dgh(-354026867)

        ''' -------------------------------------------------------------------------------
        ''' Aggiunge le due righe iniziali del file msq
        ''' -------------------------------------------------------------------------------
        TastoFunzione &= EnvironmentProbe.dgh(-354144117)
        TastoFunzione &= EnvironmentProbe.dgh(-354144095)

        ''' -------------------------------------------------------------------------------
        ''' Step 1
        ''' ------------------------------------------------------------------------------
        Dim còunter As Integer = 0
        Dim den As Integer
        If AppUtilities.LastErrorCode <> 1779 Then

            ''' --------------------------------------------------------------------------------------
            ''' Step 1a
            ''' --------------------------------------------------------------------------------------
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354099775)

            AppUtilities.TotalBytes = 0
            ' Both counts start at 0 before their queries; the block below runs only when the two
            ' values left after the queries differ.
            AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)

            AppUtilities.CommandText = EnvironmentProbe.dgh(-353857428)
            den = 0
            AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, den)

            ' ------------------------------------------------------------------------------------
            ' succede quando si è usata l'opzione "blind selection"
            ' oppure un filtro SQL che non foisce falso o vero
            ' ------------------------------------------------------------------------------------
            If AppUtilities.TotalBytes <> den Then

                ' The same string names the table that BulkCopyValue fills below, and
                ' ExportSpanningTree passes it to RunConditionalUpdate again after this method
                ' returns.
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353857519))

                AppUtilities.CommandText = EnvironmentProbe.dgh(-353857495)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                Dim DTREP As New DataTable
                DTREP.Columns.Add(EnvironmentProbe.dgh(-354061972))
                DTREP.Columns.Add(EnvironmentProbe.dgh(-354029601))

                AppUtilities.CommandText = EnvironmentProbe.dgh(-354105706)
                Dim tiE As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                ' One row per row of tiE, numbered from 1: with 3 rows in tiE, DTREP gets 1, 2 and
                ' 3, each with the same constant string in its second column.
                For CJ As Integer = 0 To tiE.Rows.Count - 1
                    Dim DRX As DataRow = DTREP.NewRow
                    DRX(EnvironmentProbe.dgh(-354061972)) = CJ + 1
                    DRX(EnvironmentProbe.dgh(-354029601)) = EnvironmentProbe.dgh(-354041232)
                    DTREP.Rows.Add(DRX)
                Next

                AppUtilities.BulkCopyValue(DTREP, EnvironmentProbe.dgh(-353857519))

            End If

        Else
            ''' --------------------------------------------------------------------------------------
            ''' Step 1aBIS
            ''' --------------------------------------------------------------------------------------
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354068073))

            AppUtilities.CommandText = EnvironmentProbe.dgh(-353856514)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            Dim DTREP As New DataTable
            ' Three untyped columns: two upper-cased values from the first two columns of
            ' DT_CATABELLE and a running number starting at 1.
            DTREP.Columns.Add(EnvironmentProbe.dgh(-354079288))
            DTREP.Columns.Add(EnvironmentProbe.dgh(-354084187))
            DTREP.Columns.Add(EnvironmentProbe.dgh(-354029601))

            AppUtilities.CommandText = EnvironmentProbe.dgh(-354016617)
            Dim DT_CATABELLE As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            ' MaxI is the last row index, so an empty DT_CATABELLE gives -1 and the loop adds no
            ' rows.
            Dim MaxI As Integer = DT_CATABELLE.Rows.Count - 1
            còunter = 0
            While còunter <= MaxI
                ' ------------------------------------------------------------------------
                Dim DRX As DataRow = DTREP.NewRow
                DRX(EnvironmentProbe.dgh(-354079288)) = UCase(DT_CATABELLE.Rows(còunter)(0))
                DRX(EnvironmentProbe.dgh(-354084187)) = UCase(DT_CATABELLE.Rows(còunter)(1))

                ' Str puts a leading blank before non-negative numbers, so Str(4) is " 4"; Trim
                ' removes it and the stored value is "4".
                DRX(EnvironmentProbe.dgh(-354029601)) = Trim(Str(còunter + 1))
                ' ------------------------------------------------------------------------
                DTREP.Rows.Add(DRX)
                ' ------------------------------------------------------------------------
                còunter += 1

            End While

            ' ------------------------------------------------------------------------------
            AppUtilities.BulkCopyValue(DTREP, EnvironmentProbe.dgh(-354068073))
            ' ------------------------------------------------------------------------------
            '''  Assegna il contenuto del SELECT ai 3 campi definitivi
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353856687)
            ' The same query and CopyToWorkTable call appear in the non-1779 branch of
            ' ExportSpanningTree; here they run after the numbered table has been bulk-copied.
            Dim RW As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            Statistics.CopyToWorkTable(RW)

            AppUtilities.CommandText = EnvironmentProbe.dgh(-353856855)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            AppUtilities.CommandText = EnvironmentProbe.dgh(-353856914)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353447340))

        End If

        ''' -------------------------------------------------------------------------------
        ''' Step 2
        ''' ----------------------------------------------------------------------------
        If AppUtilities.LastErrorCode <> 1779 Then
            ''' -------------------------------------------------------------------------------
            ''' Step 2
            ''' ----------------------------------------------------------------------------
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353856107)
        Else
            ''' -------------------------------------------------------------------------------
            ''' Step 2 BIS
            ''' ----------------------------------------------------------------------------
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353856288)

        End If

        ' ------------------------------------------------------------------------------------
        Dim tAB As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        ' Runs after tAB has been read, so the node rows are already held in memory before this
        ' call.
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353850771))

        AppUtilities.CommandText = EnvironmentProbe.dgh(-353856328)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = EnvironmentProbe.dgh(-353855613)

        ' RaggruppI counts node rows and RG2 counts edge rows; each loop below stops one row short
        ' so the final row can be written with its own closing piece.
        Dim RaggruppI As Integer = tAB.Rows.Count
        Dim dtR1 = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim RG2 As Integer = dtR1.Rows.Count

        ' Suffisso ripetizione archivio
        Dim JJ As Integer = 0

        ' Example with RaggruppI = 3: the loop writes rows 0 and 1 with JJ = 0 and 1, then exits
        ' with còunter = 2 and JJ = 2, which the statement after the loop uses for the last row.
        ' Str(JJ) carries a leading blank.
        For còunter = 0 To RaggruppI - 2

            ' Each node line uses columns 0, 3 and 2 of the row, upper-cased, with double quotes
            ' (Chr(34)) around parts of it.
            TastoFunzione = TastoFunzione & EnvironmentProbe.dgh(-354141071) & Str(JJ) & EnvironmentProbe.dgh(-354141182) &
                UCase(tAB.Rows(còunter)(0)) & Chr(34) & EnvironmentProbe.dgh(-354232967) &
                UCase(tAB.Rows(còunter)(3)) & EnvironmentProbe.dgh(-354233079) & Chr(34) &
                UCase(tAB.Rows(còunter)(2)) & Chr(34) & EnvironmentProbe.dgh(-354144158) & EnvironmentProbe.dgh(-354026867)

            JJ += 1

        Next

        ' Identical to the loop body except that the piece before the final separator is a
        ' different string. It reads tAB.Rows(còunter), so tAB must hold at least one row here.
        TastoFunzione = TastoFunzione & EnvironmentProbe.dgh(-354141071) & Str(JJ) & EnvironmentProbe.dgh(-354141182) &
            UCase(tAB.Rows(còunter)(0)) & Chr(34) & EnvironmentProbe.dgh(-354232967) &
            UCase(tAB.Rows(còunter)(3)) & EnvironmentProbe.dgh(-354233079) & Chr(34) &
            UCase(tAB.Rows(còunter)(2)) & Chr(34) & EnvironmentProbe.dgh(-354032519) & EnvironmentProbe.dgh(-354026867)

        ' Fixed pieces written between the node lines and the edge lines.
        TastoFunzione &= EnvironmentProbe.dgh(-354144242)

        TastoFunzione &= EnvironmentProbe.dgh(-354144239)

        For còunter = 0 To RG2 - 2

            ' Columns 1 and 3 of each edge row are reduced by one before writing. Column 4 is
            ' converted to Double and formatted with a fixed format string, and every occurrence
            ' of one string in the result is replaced with another (start 1, count -1 means all).
            TastoFunzione = TastoFunzione & EnvironmentProbe.dgh(-354144211) & Str(UCase(dtR1.Rows(còunter)(1) - 1)) & EnvironmentProbe.dgh(-354144198) & Str(UCase(dtR1.Rows(còunter)(3) - 1)) & EnvironmentProbe.dgh(-354143285) & Replace(Format(CDbl(dtR1.Rows(còunter)(4)), EnvironmentProbe.dgh(-354025613)), EnvironmentProbe.dgh(-354028885), EnvironmentProbe.dgh(-354028877), 1, -1) & EnvironmentProbe.dgh(-354143269)

        Next
        ' Same split as for the labels: the last edge gets its own closing piece, and it is
        ' written only when dtR1 has at least one row.
        If RG2 > 0 Then
            TastoFunzione = TastoFunzione & EnvironmentProbe.dgh(-354144211) & Str(UCase(dtR1.Rows(còunter)(1) - 1)) & EnvironmentProbe.dgh(-354144198) & Str(UCase(dtR1.Rows(còunter)(3) - 1)) & EnvironmentProbe.dgh(-354143285) & Replace(Format(CDbl(dtR1.Rows(còunter)(4)), EnvironmentProbe.dgh(-354025613)), EnvironmentProbe.dgh(-354028885), EnvironmentProbe.dgh(-354028877), 1, -1) & EnvironmentProbe.dgh(-354110848)
        End If
        ' Closes the edge section, then appends a separator and the command-line resource as the
        ' last part of the text.
        TastoFunzione &= EnvironmentProbe.dgh(-354143250)
        Dim La_Riga_Comandi = String.Empty
        La_Riga_Comandi = Resources2.ResourceString17()
        TastoFunzione = TastoFunzione & EnvironmentProbe.dgh(-354026867) & La_Riga_Comandi


        ''' ----------------------------------------------------------------------------------------
        Try
            ' Any existing file is deleted first, so the StreamWriter opened in append mode starts
            ' from an empty file; the text goes out in one WriteLine, which adds a final line
            ' break.
            Dim fileToDelete As String = SaveFD.FileName
            AppUtilities.DeleteFileIfExists(fileToDelete)
            Using SW As New System.IO.StreamWriter(SaveFD.FileName, True)
                SW.WriteLine(TastoFunzione)
                SW.Close()

                Windows.Forms.Cursor.Current = Cursors.Default

                ' Process.Start receives the saved path only after the writer has been closed, so
                ' the file is complete on disk.
                Process.Start(SaveFD.FileName)

            End Using

        Catch ex As Exception
            ' A failure while deleting, writing or starting shows the exception message, and the
            ' method still goes on to the RunConditionalUpdate calls below.
            MessageBox.Show(ex.Message)
        Finally
        End Try


        ''' --------------------------------------------------------------------------
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353850771))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353850754))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353850866))

        ' The string filled by Step 1aBIS is passed to RunConditionalUpdate only when that branch
        ' ran, that is when LastErrorCode is 1779.
        If AppUtilities.LastErrorCode = 1779 Then
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354068073))
        End If

    End Sub


    ''' <summary>
    ''' Reads the matrix, builds candidate edges, computes the tree, and stores its edges by label.
    ''' Outside the 1779 case it also refreshes the work table, then calls SaveMacroFile and finally
    ''' runs one more RunConditionalUpdate.
    ''' </summary>
    Public Sub ExportSpanningTree()

        ''' -----------------------------------------------------------------------------------------
        ''' Carica il SELECT che contiene la matrice di corrispondenza
        ''' In ingresso viene caricata la stessa matrice utilizzata per l'analisi corrispondenze
        ''' matrix[parola_name[rowi], col[nprotocollo name]] = freq
        ''' -----------------------------------------------------------------------------------------
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353855804)

        Dim T1 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' LoadAdjacencyMatrix also replaces DBNull cells with 0 in T1 itself.
        Dim tupla = LoadAdjacencyMatrix(T1)

        Dim MATRIX As Double(,) = tupla.Item1
        Dim labels As String() = tupla.Item2

        ''' --------------------------------------------------------------
        ''' inizializza la struttura che conterra i nodi 
        ''' --------------------------------------------------------------------------------------
        Dim Raggruppo As New List(Of Edge)
        Dim dimensione = MATRIX.GetLength(0)

        ''' --------------------------------------------------------------------------------------
        For ji As Integer = 0 To dimensione - 1
            ' Only cells above the diagonal are read, so the matrix is treated as symmetric and
            ' each pair yields at most one edge; with dimensione = 3 the pairs are (0,1), (0,2)
            ' and (1,2).
            Dim beta As Integer = ji + 1
            For jb As Integer = beta To dimensione - 1
                If IsDBNull(MATRIX(ji, jb)) Then
                    MATRIX(ji, jb) = 0
                End If

                ' Zero and negative weights give no edge, so a node whose cells are all zero joins
                ' no edge and the result is a forest rather than one tree.
                If MATRIX(ji, jb) > 0 Then
                    Raggruppo.Add(New Edge(ji, jb, MATRIX(ji, jb)))
                End If
            Next
        Next

        ''' ---------------------------------------------------------------------------------------------
        ''' inizializza la lista che conterra i raggruppamenti
        ''' ---------------------------------------------------------------------------------------------
        Dim rag As New List(Of Edge)

        ' The same Labels(0) value picks the minimum tree here and the file name suffix in
        ' SaveMacroFile.
        If AppUtilities.Labels(0) = EnvironmentProbe.dgh(-354100121) Then
            rag = MinimumSpanningTree(Raggruppo, dimensione)

        Else
            rag = MaximumSpanningTree(Raggruppo, dimensione)

        End If

        ' ------------------------------------------------------------------------------------------------
        Dim Riga_Comandi = EnvironmentProbe.dgh(-353850754)

        ' RunConditionalUpdate gets the same string that names the destination of BulkCopyValue
        ' below, before the new edges are copied there.
        AppUtilities.RunConditionalUpdate(Riga_Comandi)

        ' ------------------------------------------------------------------------------------
        ' inizializza la tabella nel database che conterra il raggruppamento
        ' ----------------------------------------------------------------------------------
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353849687)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' Three untyped columns: the two end labels and the weight of each tree edge.
        Dim tBAG As New DataTable
        tBAG.Columns.Add(EnvironmentProbe.dgh(-353906551))
        tBAG.Columns.Add(EnvironmentProbe.dgh(-353906531))
        tBAG.Columns.Add(EnvironmentProbe.dgh(-353849843))

        Dim RowORG As DataRow

        ' ----------------------------------------------------------------------------------
        ' leggi il Select che contiene la matrice di partenza
        ' ----------------------------------------------------------------------------------------
        For Each ELEMORG As Edge In rag

            RowORG = tBAG.NewRow
            ' Source and Target are matrix indices, mapped back to the labels read from column 0
            ' of the matrix query.
            RowORG(EnvironmentProbe.dgh(-353906551)) = labels(ELEMORG.Source)
            RowORG(EnvironmentProbe.dgh(-353906531)) = labels(ELEMORG.Target)
            RowORG(EnvironmentProbe.dgh(-353849843)) = Convert.ToDouble(ELEMORG.Weight)

            tBAG.Rows.Add(RowORG)

        Next

        AppUtilities.BulkCopyValue(tBAG, EnvironmentProbe.dgh(-353850754))

        ' Outside the 1779 case the work table is refreshed here; in the 1779 case the Step 1aBIS
        ' branch of SaveMacroFile makes the same CopyToWorkTable call.
        If AppUtilities.LastErrorCode <> 1779 Then

            AppUtilities.CommandText = EnvironmentProbe.dgh(-353856687)
            Dim TBX As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            Statistics.CopyToWorkTable(TBX)
            Riga_Comandi = EnvironmentProbe.dgh(-353857519)
            AppUtilities.RunConditionalUpdate(Riga_Comandi)

            AppUtilities.CommandText = EnvironmentProbe.dgh(-353855861)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            Riga_Comandi = EnvironmentProbe.dgh(-353447340)
            AppUtilities.RunConditionalUpdate(Riga_Comandi)

        End If

        ' SaveMacroFile runs only after the tree edges have been bulk-copied above.
        SaveMacroFile()
        ' The same string was used in Step 1a of SaveMacroFile for the numbered table; it is
        ' passed to RunConditionalUpdate once more after the export.
        Riga_Comandi = EnvironmentProbe.dgh(-353857519)
        AppUtilities.RunConditionalUpdate(Riga_Comandi)

    End Sub

    ''' <summary>
    ''' Expects N rows with the label in column 0 and the N weights in columns 1 to N, so the table
    ''' needs at least N+1 columns. Rows ("A", 0, 2) and ("B", 2, 0) give labels {A, B} and matrix
    ''' [[0, 2], [2, 0]]; an empty table gives zero-length arrays.
    ''' </summary>
    Public Function LoadAdjacencyMatrix(DT1 As DataTable) As (Double(,), String())

        Dim N2 As Integer = DT1.Rows.Count

        Dim labels(N2 - 1) As String
        For J As Integer = 0 To N2 - 1
            labels(J) = DT1.Rows(J)(0).ToString()
        Next

        Dim MATRIX = New Double(N2 - 1, N2 - 1) {}

        For J As Integer = 0 To N2 - 1
            For JC As Integer = 1 To N2
                ' DBNull cells are overwritten with 0 in DT1 itself before conversion, so the
                ' caller's table changes too.
                If IsDBNull(DT1.AsEnumerable().ElementAtOrDefault(J)(JC)) Then
                    DT1.Rows(J)(JC) = 0
                End If
                ' Table column JC lands in matrix column JC - 1.
                MATRIX(J, JC - 1) = Convert.ToDouble(DT1.Rows(J)(JC))
            Next
        Next

        Return (MATRIX, labels)

    End Function

    ''' -----------------------------------------
    ''' gli archi sono ordinati in ordine di peso
    ''' decrescente
    ''' -----------------------------------------------
    Public Function MaximumSpanningTree(arc As List(Of Edge), numero_di_nodi As Integer) As List(Of Edge)

        ' Kruskal's method: edges are taken heaviest first (comparing e2 to e1 sorts descending)
        ' and kept when their ends lie in different sets. The sort reorders the caller's list in
        ' place, and List.Sort gives no fixed order among equal weights.
        arc.Sort(Function(e1 As Edge, e2 As Edge) e2.Weight.CompareTo(e1.Weight))

        ''' ------------------------------------------------------------------------------------
        ''' inizializza la struttura che ha la funzione di contenere le etichette dei nodi
        ''' e anche di inizializzare il raggruppamento
        ''' Caso numero_node = 4 
        ''' NODI = [0, 1, 2, 3]
        ''' inzialmente ci sono 4 nodi NODI[0] = 0, NODI[1] = 1, NODI[2] = 2, NODI[3] = 3
        ''' NODI[i] = i
        ''' ------------------------------------------------------------------------------------
        Dim nodes(numero_di_nodi - 1) As Integer
        For ji0 As Integer = 0 To numero_di_nodi - 1
            nodes(ji0) = ji0
        Next

        Dim rx001 As Integer
        Dim ry001 As Integer

        Dim coll As New List(Of Edge)

        For Each ArcoI In arc

            ' Example with 4 nodes and edges (0,1,5), (0,2,4), (1,2,3), (2,3,1): (0,1) joins,
            ' nodes(0)=1; (0,2) finds roots 1 and 2, joins, nodes(1)=2; (1,2) finds root 2 for
            ' both and is skipped; (2,3) joins, nodes(2)=3. Three edges, weight 10.
            rx001 = FindRoot(ArcoI.Source, nodes)
            ry001 = FindRoot(ArcoI.Target, nodes)

            If rx001 <> ry001 Then
                coll.Add(ArcoI)
                ' The root of the source's set is hung under the root of the target's set; a
                ' connected graph yields numero_di_nodi - 1 edges, otherwise fewer.
                SetParent(rx001, ry001, nodes)
            End If

        Next

        Return coll

    End Function

    ''' <summary>
    ''' Same steps as MaximumSpanningTree but edges are sorted lightest first. With edges (0,1,5),
    ''' (0,2,4), (1,2,3), (2,3,1) the order is 1, 3, 4, 5; (2,3), (1,2) and (0,2) are kept for total
    ''' weight 8, and (0,1) is skipped because both ends already share root 3.
    ''' </summary>
    Public Function MinimumSpanningTree(TM2 As List(Of Edge), dimensione As Integer) As List(Of Edge)

        TM2.Sort(Function(e1 As Edge, e2 As Edge) e1.Weight.CompareTo(e2.Weight))

        ''' ------------------------------------------------------------------------------------
        ''' inizializza la struttura che ha la funzione di contenere le etichette dei nodi
        ''' e anche di inizializzare il raggruppamento
        ''' Caso numero_node = 4 
        ''' NODI = [0, 1, 2, 3]
        ''' inzialmente ci sono 4 nodi NODI[0] = 0, NODI[1] = 1, NODI[2] = 2, NODI[3] = 3
        ''' NODI[i] = i
        ''' ------------------------------------------------------------------------------------
        Dim nodi(dimensione - 1) As Integer
        For ji0 As Integer = 0 To dimensione - 1
            nodi(ji0) = ji0
        Next

        Dim ArcoI As Edge
        Dim rx001 As Integer
        Dim ry001 As Integer

        Dim coll As New List(Of Edge)

        For Each ArcoI In TM2

            rx001 = FindRoot(ArcoI.Source, nodi)
            ry001 = FindRoot(ArcoI.Target, nodi)

            If rx001 <> ry001 Then
                coll.Add(ArcoI)
                SetParent(rx001, ry001, nodi)
            End If

        Next

        Return coll

    End Function

    ''' <summary>
    ''' Walks parent links to the root and, on the way back out of the recursion, points each
    ''' visited entry straight at the root. Example: with nodes = [1, 2, 3, 3], FindRoot(0) returns
    ''' 3 and leaves nodes = [3, 3, 3, 3]. Recursion depth equals the length of the chain walked.
    ''' </summary>
    Public Function FindRoot(node As Integer, nodes As Integer()) As Integer

        ' se l'elemento è radice è il risultato
        ' ----------------------------------------------------------------------------------------
        If nodes(node) <> node Then
            nodes(node) = FindRoot(nodes(node), nodes)
        End If

        ' è un ciclio ricorsivo: 
        ' ----------------------------------------------------------------------------------------
        Return nodes(node)

    End Function

    ''' <summary>
    ''' Links root r1 under r2 by plain assignment with no rank or size check; both callers pass two
    ''' different roots just returned by FindRoot.
    ''' </summary>
    Public Sub SetParent(r1 As Integer, r2 As Integer, nodes As Integer())
        nodes(r1) = r2
    End Sub

    ''' <summary>
    ''' An undirected weighted link between two matrix indices; as ExportSpanningTree builds them,
    ''' Source is the lower index and Weight is the positive matrix cell value.
    ''' </summary>
    Public NotInheritable Class Edge

        Public Property Source As Integer
        Public Property Target As Integer
        Public Property Weight As Double

        Public Sub New(firstNode As Integer, secondNode As Integer, edgeWeight As Double)
            Source = firstNode
            Target = secondNode
            Weight = edgeWeight
        End Sub

    End Class

End Module
