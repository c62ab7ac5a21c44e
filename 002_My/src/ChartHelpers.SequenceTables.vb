' Orders a set of numbered partitions by following linked code pairs and stores the order and its
' inverse in shared arrays. BuildSequenceTables first fills a target table through
' AppUtilities.BulkCopyValue. When TopMargin is not 8, the rows are generated from consecutive
' numbers 2 to TabIndex; otherwise they are copied from CO_DOC. It then reads the q1/q2 pairs from
' coworddata, sorted by row and col, and walks them depth-first from the first pair's q1, writing
' each visited number into AppUtilities.StateCounts. Any number from 1 to TabIndex that was never
' reached is filled in, and StateCodes receives the position of each number in StateCounts.
Partial Module ChartHelpers

    Public Sub BuildSequenceTables()
        Dim k, i, k1 As Integer
        Dim j As Short
        Dim k2 As Short
        Dim links As String
        Dim dt, dtNew As DataTable
        Dim dt1, dtDoc As DataTable
        Dim dtPar As DataTable
        Dim row, rowNew As DataRow
        Dim nItems As Short
        Dim Nmax As Integer
        Dim cod1(), cod2(), IDpar() As Short
        Dim j1 As Short
        Dim FlagDone As Boolean
        Dim cod As Short
        Dim co As Integer
        Dim Rif As Integer

        ' Forcing TabIndex to 20 here also sets the query range, nItems and how many
        ' StateCounts/StateCodes slots are reset and scanned below.
        If AppUtilities.SortColumn >= 1 Then AppUtilities.TabIndex = 20

        ' Pairs are stored from index 1; the arrays are sized again once the pairs are read back.
        ReDim cod1(50)
        ReDim cod2(50)
        ReDim IDpar(50)

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354414630))

        AppUtilities.CommandText = "DROP TABLE IF EXISTS COWORDNO"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)


        If AppUtilities.TopMargin <> 8 Then
            ' nItems starts at TabIndex-2 and becomes TabIndex-1 once any query returns more than
            ' one row; it limits how many pairs the walk scans.
            nItems = CShort(AppUtilities.TabIndex - 2)
            'crea var dt
            dt = New DataTable
            dt.Columns.Add("id")
            dt.Columns.Add("weight")
            For j = 2 To AppUtilities.TabIndex - 1
                If AppUtilities.TopMargin = 8 Then
                    AppUtilities.CommandText = "CREATE TABLE COWORDNO SELECT "
                    AppUtilities.CommandText = AppUtilities.CommandText & Trim(Str(j)) & " AS id, "
                    AppUtilities.CommandText = AppUtilities.CommandText & Trim(Str(j + 1)) & " AS weight,  "
                    AppUtilities.CommandText = AppUtilities.CommandText & Trim(Str(j)) & " AS q1,   "
                    AppUtilities.CommandText = AppUtilities.CommandText & Trim(Str(j + 1)) & " AS q2, "
                    AppUtilities.CommandText = AppUtilities.CommandText & Trim(Str(j)) & " AS row, "
                    AppUtilities.CommandText = AppUtilities.CommandText & Trim(Str(j + 1)) & " AS col FROM CO_DOC"
                Else
                    ' Every column is a constant, so each query returns one identical row per
                    ' CO_DOC row; with TabIndex 5 the loop runs j=2,3,4 and yields the pairs
                    ' (2,3), (3,4) and (4,5).
                    AppUtilities.CommandText = "SELECT "
                    AppUtilities.CommandText = AppUtilities.CommandText & Trim(Str(j)) & " AS id, "
                    AppUtilities.CommandText = AppUtilities.CommandText & Trim(Str(j + 1)) & " AS weight,  "
                    AppUtilities.CommandText = AppUtilities.CommandText & Trim(Str(j)) & " AS q1,   "
                    AppUtilities.CommandText = AppUtilities.CommandText & Trim(Str(j + 1)) & " AS q2, "
                    AppUtilities.CommandText = AppUtilities.CommandText & Trim(Str(j)) & " AS row, "
                    AppUtilities.CommandText = AppUtilities.CommandText & Trim(Str(j + 1)) & " AS col FROM CO_DOC"
                End If
                dt1 = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Nmax = dt1.Rows.Count
                If Nmax > 1 Then nItems = CShort(AppUtilities.TabIndex - 1)
                For k = 0 To Nmax - 1
                    row = dt.NewRow()
                    row("id") = dt1.Rows(k).Item(EnvironmentProbe.dgh(-353852209))
                    row("weight") = dt1.Rows(k).Item(EnvironmentProbe.dgh(-353852206))
                    dt.Rows.Add(row)
                Next
            Next
            AppUtilities.BulkCopyValue(dt, EnvironmentProbe.dgh(-354414630))
        Else
            'CREA DT
            dtNew = New DataTable
            dtNew.Columns.Add("id")
            dtNew.Columns.Add("weight")


            AppUtilities.CommandText = "Select * from co_doc"
            dtDoc = AppUtilities.FillDataTable(AppUtilities.CommandText)
            Nmax = dtDoc.Rows.Count
            'MOVE TO NEW DT
            nItems = CShort(Nmax)
            For k = 0 To Nmax - 1
                rowNew = dtNew.NewRow()
                rowNew("id") = dtDoc.Rows(k).Item(EnvironmentProbe.dgh(-354033294))
                rowNew("weight") = dtDoc.Rows(k).Item(EnvironmentProbe.dgh(-354033407))
                dtNew.Rows.Add(rowNew)
            Next
            AppUtilities.BulkCopyValue(dtNew, EnvironmentProbe.dgh(-354414630))
        End If

        AppUtilities.CommandText = "SELECT t1.q1, t1.q2 from coworddata as t1 order by t1.row,t1.col"
        dtPar = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' ReDim sets the upper bound, so the arrays run from 0 up to the larger of the pair count
        ' and nItems (at least 1), and slot 0 stays unused.
        ReDim cod1(Math.Max(Math.Max(dtPar.Rows.Count, CInt(nItems)), 1))
        ReDim cod2(Math.Max(Math.Max(dtPar.Rows.Count, CInt(nItems)), 1))
        ReDim IDpar(Math.Max(Math.Max(dtPar.Rows.Count, CInt(nItems)), 1))

        For k = 0 To dtPar.Rows.Count - 1
            cod1(k + 1) = CShort(dtPar.Rows(k).Item("q1")) 'PARTETION NUMBER
            cod2(k + 1) = CShort(dtPar.Rows(k).Item("q2"))
        Next
        For k = 1 To nItems
            IDpar(k) = 0
        Next
        For k = 1 To AppUtilities.TabIndex
            AppUtilities.StateCounts(k) = 0
        Next
        For k = 1 To AppUtilities.TabIndex
            AppUtilities.StateCodes(k) = 0
        Next
        ' The walk starts from the first pair's q1, which becomes StateCounts(1) and the node to
        ' expand.
        k1 = 1
        AppUtilities.StateCounts(k1) = cod1(1)
        IDpar(1) = 1
        k2 = cod1(1)
        FlagDone = False
        links = ""
        ' This is a depth-first walk that uses links as a stack: pairs (1,2),(2,3),(1,4) push 2
        ' and 4, pop 4, then pop 2, which pushes 3, then pop 3, giving StateCounts 1,4,2,3.
        Do
            j1 = 0
            For i = 1 To nItems
                ' While k1 is still 1, pairs already marked (including IDpar(1)) match again, so
                ' every pair leaving the start node is pushed.
                If cod1(i) = k2 And (IDpar(i) = 0 Or k1 = 1) Then
                    j1 = 1
                    IDpar(i) = 1
                    ' Each entry is kept as a right-aligned two-character field, so a value above
                    ' 99 keeps only its last two digits.
                    links = links & Right(" " & Trim(Str(cod2(i))), 2)
                End If
            Next
            If links <> "" Then
                k1 = k1 + 1
                AppUtilities.StateCounts(k1) = Val(Right(links, 2))
                k2 = Val(Right(links, 2))
                ' The last entry is popped, so the most recently pushed successor is followed
                ' first.
                links = Left(links, Len(links) - 2)
                j1 = 1
            End If
            'scrive i numeri delle partizieoni non nei legami della prima
            If j1 = 0 And links = "" Then
                k2 = 0
                For j = 1 To nItems
                    If IDpar(j) = 0 Then
                        k2 = cod1(j)
                        k1 = k1 + 1
                        AppUtilities.StateCounts(k1) = k2
                        Exit For
                    End If
                Next
                'TERMINATI I CICLI K DA 1 A N SIAMO A FINE ELENCO
                If k2 = 0 Then
                    FlagDone = True
                End If
            End If
        Loop Until FlagDone

        ' co ends as the highest slot still holding 0.
        For k = 1 To AppUtilities.TabIndex
            If AppUtilities.StateCounts(k) = 0 Then 'quella da sostituire
                co = k
            End If
        Next
        ' Each number from 1 to TabIndex missing from StateCounts is written into slot co, so if
        ' several are missing only the last one stays; with StateCounts 1,4,2,3,0 the value 5
        ' fills slot 5.
        For k = 1 To AppUtilities.TabIndex
            cod = 0
            For i = 1 To AppUtilities.TabIndex
                If AppUtilities.StateCounts(i) = k Then
                    cod = 1
                    Exit For
                End If
            Next
            If cod = 0 Then
                Rif = k
                AppUtilities.StateCounts(co) = Rif
            End If
        Next
        ' StateCodes becomes the inverse mapping, holding for each number the first slot that
        ' contains it; for StateCounts 1,4,2,3,5 it gives 1,3,4,2,5.
        For k1 = 1 To AppUtilities.TabIndex
            For i = 1 To AppUtilities.TabIndex
                If AppUtilities.StateCounts(i) = k1 Then
                    AppUtilities.StateCodes(k1) = i
                    If AppUtilities.StateCounts(i) = 0 Then
                        AppUtilities.StateCounts(i) = k1
                        AppUtilities.StateCodes(k1) = i
                    End If
                    Exit For
                End If
            Next
        Next
    End Sub

End Module
