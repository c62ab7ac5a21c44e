''' <summary>
''' Builds a 1-based table of tree nodes: one node per paragraph, holding its uppercased form name
''' and frequency, plus a set of terminal nodes stored after them. Select then either sets the
''' current page or adds an index to a chosen node. Save writes the tree that starts at the current
''' page's node to a file, so Select must set a page before Save is called.
''' </summary>
Friend NotInheritable Class ItemTable
    Private oAlbero() As TreeNode
    Private iPagine As Integer
    Private iPaginaCorrente As Integer
    ''' <summary>
    ''' Crea i nodi relativi a ciascun paragrafo e i nodi terminali.
    ''' </summary>
    ''' <param name="ultimoNumeroOrdine"> Nr. ordine ultimo paragrafo</param>
    ''' <param name="iUltimoForma">Nome della forma</param>
    ''' <param name="iUltimoFrequenza">Frequenza della forma</param>
    Public Sub New(ByVal ultimoNumeroOrdine As Integer,
                   ByVal iUltimoForma() As String, ByVal iUltimoFrequenza() As Integer)
        Dim lI As Integer
        Dim lJ As Integer
        iPagine = ultimoNumeroOrdine
        If AppUtilities.ConnectFailureCode <> 515 Then
            ' The upper bound is 2*n, which leaves room for slots 1..n (paragraph nodes) and
            ' n+1..2n (terminal nodes). Slot 0 is left empty.
            ReDim oAlbero(1 + (2 * ultimoNumeroOrdine - 1)) ' Alberi Omeomorfi 
        Else
            ReDim oAlbero(ultimoNumeroOrdine + AppUtilities.LastErrorCode)
        End If
        'Costruisce i nodi relativi a ciascun paragrafo
        lI = 1
        If AppUtilities.ConnectFailureCode <> 515 Then
            Do While lI <= ultimoNumeroOrdine
                oAlbero(lI) = New TreeNode(lI, UCase(iUltimoForma(lI)), iUltimoFrequenza(lI))
                ' Paragraph 3 of 5 gets terminal node 8, named FIN followed by "3", with frequency
                ' 1.
                oAlbero(ultimoNumeroOrdine + lI) = New TreeNode(ultimoNumeroOrdine + lI, FIN & CStr(lI), 1)
                ' Advances lI by one. The Math.Max result is discarded.
                Math.Max(System.Threading.Interlocked.Increment(lI), lI - 1)
            Loop
        Else
            Do While lI <= ultimoNumeroOrdine
                oAlbero(lI) = New TreeNode(lI, UCase(iUltimoForma(lI)), iUltimoFrequenza(lI))
                Math.Max(System.Threading.Interlocked.Increment(lI), lI - 1)
            Loop
            lJ = 1
            For lI = ultimoNumeroOrdine + 1 To ultimoNumeroOrdine + AppUtilities.LastErrorCode
                Str(lI)
                ' In this branch every terminal node is named just FIN, and there are
                ' LastErrorCode of them.
                oAlbero(ultimoNumeroOrdine + lJ) = New TreeNode(ultimoNumeroOrdine + lJ, FIN, 1)
                lJ += 1
            Next lI
        End If
    End Sub

    Public Sub [Select](ByVal iData1 As Integer, ByVal iMask As Integer)
        'Imposta Paginatura
        If iMask = 0 Then
            iPaginaCorrente = iData1
        Else
            ' A nonzero mask selects the node at that slot.
            oAlbero(iMask).AddIndex(iData1)
        End If
    End Sub
    'Stampa i risultati
    Public Sub Save(ByVal iStringaFileOutput As String)

        Dim oSW As System.IO.StreamWriter

        ' The output file is overwritten, not appended to.
        oSW = New System.IO.StreamWriter(iStringaFileOutput)
        oAlbero(iPaginaCorrente).WriteTo(oSW, oAlbero)

        oSW.Close()

    End Sub

End Class
