' Reads a state table and an item table through AppUtilities, then counts how often each item's
' state is followed by the next item's state in table order, building a square count matrix. The
' counts are copied into AppUtilities.BaselineMatrix and the caller's transitionCounts, and
' maxCount receives the largest reported cell. A text report is then written to a file: the count
' table with row totals, a row-proportion table and, when there are at least three states and the
' primary files are used, a significance table from Statistics.ChiSquareTest followed by a fixed
' text block. Finally the file is opened with Process.Start and the progress form is closed.
Partial Module ChartHelpers

    ''' <summary>
    ''' Builds a transition report from the state and item tables. All arrays are 1-based and index
    ''' 0 is never used. The caller must size itemStates to at least itemCount, and stateNames,
    ''' transitionCounts and BaselineMatrix to cover stateCount.
    ''' </summary>
    Function WriteTransitionReport(ByRef useAlternateFiles As Boolean,
                   ByRef stateNames() As String, ByRef itemNames() As String, ByRef itemPositions() As Single, ByRef itemStates() As Single,
              ByRef stateCount As Int16, ByRef itemCount As Integer, ByRef frequencyMatrix(,) As Double, ByRef maxCount As Integer, ByRef transitionCounts(,) As Integer, ByRef rowValues() As Integer, ByRef cubeValues(,,) As Integer)

        Dim i As Integer
        Dim j As Integer
        ' coint is the working count matrix, indexed by row state then next-row state, and it
        ' feeds every table below.
        Dim coint(,) As Double
        Dim significance(,) As Short
        ' sumr keeps each row total of coint and serves as the divisor in the proportion table.
        Dim sumr() As Integer
        Dim sumcr As Integer
        Dim fin As DataTable
        Dim pfile As String
        Dim inmin As DataTable
        Dim degree As Int16
        ' sumcol starts at the Double default of 0 and collects the grand total of all reported
        ' transitions, which is passed to ChiSquareTest.
        Dim sumcol As Double

        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        '---------- INPUT
        If useAlternateFiles = False Then
            ' useAlternateFiles picks the query keys: File3/File4 when False, File8/File9 when
            ' True. It also drops some header lines and both statistics sections further down.
            AppUtilities.CommandText = AppUtilities.GetText("File3")
        Else
            AppUtilities.CommandText = AppUtilities.GetText("File8")
        End If
        inmin = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' Row i-1 goes to index i to keep the 1-based convention. The row count here is not
        ' compared with stateCount, which every later state loop uses.
        For i = 1 To inmin.Rows.Count
            stateNames(i) = inmin.Rows(i - 1)(0)
        Next

        If useAlternateFiles = False Then
            AppUtilities.CommandText = AppUtilities.GetText("File4")
        Else
            AppUtilities.CommandText = AppUtilities.GetText("File9")
        End If

        fin = AppUtilities.FillDataTable(AppUtilities.CommandText)

        ' The caller's ByRef itemCount is overwritten with the item row count.
        itemCount = fin.Rows.Count


        For i = 1 To itemCount
            itemNames(i) = fin.Rows(i - 1)(0)
        Next

        '--------------------------------------------------------------------
        For i = 1 To stateCount
            ' frequencyMatrix is only zeroed over 1..stateCount. Nothing later in this function
            ' writes to it.
            For j = 1 To stateCount
                frequencyMatrix(i, j) = 0
            Next j

        Next i

        For i = 1 To itemCount
            ' itemPositions just receives the sequence numbers 1..itemCount.
            itemPositions(i) = i
            ' The state code is the last two characters of column 1 passed through Val, so a value
            ' ending in "03" gives state 3. The code must fit the bounds of coint,
            ' 0..stateCount+1.
            itemStates(i) = Val(Right(fin.Rows(i - 1)(1), 2))
        Next i

        ' coint is sized one past stateCount in each dimension. Only indices 1..stateCount appear
        ' in the report.
        ReDim coint(stateCount + 1, stateCount + 1)

        ' With fewer than two items the loop does not run and every count stays 0. For example,
        ' states 1,2,2,1 give coint(1,2)=1, coint(2,2)=1 and coint(2,1)=1.
        For i = 1 To itemCount - 1
            ' Items are paired in file order, item i with item i + 1. The last item has no
            ' following item, so it only ends the previous pair.
            coint(itemStates(i), itemStates(i + 1)) = coint(itemStates(i), itemStates(i + 1)) + 1
            ' BaselineMatrix gets the running count after each increment, so it ends equal to
            ' coint for every pair that occurred. Pairs that never occur keep whatever
            ' BaselineMatrix already held.
            AppUtilities.BaselineMatrix(itemStates(i), itemStates(i + 1)) = coint(itemStates(i), itemStates(i + 1))
        Next i
        pfile = AppUtilities.NetworkTimeText & AppUtilities.GetText("Tx_Risultati_19")

        ' The writer below opens in append mode, so deleting first keeps an earlier report from
        ' being extended.
        AppUtilities.DeleteFileIfExists(pfile)

        '------------------------------------------------------------------ stampa

        Using outfile As New IO.StreamWriter(pfile, True)

            outfile.WriteLine(AppUtilities.GetText("ST106"))
            outfile.WriteLine(AppUtilities.GetText("ST206"))
            outfile.WriteLine(AppUtilities.GetText("Tx_053"))
            outfile.WriteLine(AppUtilities.GetText("ST213"))

            ' These two lines appear only for the primary files.
            If useAlternateFiles = False Then
                outfile.WriteLine(AppUtilities.GetText("Tx_065") & AppUtilities.GetText("Tx_064"))
                outfile.WriteLine(AppUtilities.GetText("ST213b"))
            End If

            outfile.WriteLine(AppUtilities.GetText("Tx_052"))
            outfile.WriteLine(AppUtilities.GetText("ST213"))
            outfile.WriteLine(AppUtilities.GetText("Tx_051"))
            outfile.WriteLine(AppUtilities.GetText("ST213"))

            If useAlternateFiles = False Then
                outfile.WriteLine(AppUtilities.GetText("Tx_304"))
            End If

            outfile.WriteLine(AppUtilities.GetText("ST213b"))
            outfile.WriteLine(AppUtilities.GetText("Tx_055"))
            outfile.WriteLine(AppUtilities.GetText("ST329"))

            ' Each state name is written on its own line to head the count table.
            outfile.WriteLine(AppUtilities.GetText("Tx_084"))
            For i = 1 To stateCount
                outfile.WriteLine(vbTab & stateNames(i) & vbTab)
            Next
            outfile.WriteLine(AppUtilities.GetText("ST202"))
            outfile.WriteLine(AppUtilities.GetText("ST127"))
            ReDim sumr(stateCount)
            ' maxCount starts at -9999 so the first cell replaces it. With stateCount 0 it stays
            ' -9999.
            maxCount = -9999
            For i = 1 To stateCount

                outfile.WriteLine(vbTab & stateNames(i) & vbTab)
                sumcr = 0
                For j = 1 To stateCount
                    ' Each count is written on its own line between the Tx_184 and ST078 texts.
                    ' Str adds a leading space for values that are not negative.
                    outfile.WriteLine(AppUtilities.GetText("Tx_184") & Str(coint(i, j)) & AppUtilities.GetText("ST078"))
                    transitionCounts(i, j) = coint(i, j)
                    sumcr = sumcr + coint(i, j)

                    If coint(i, j) > maxCount Then
                        maxCount = coint(i, j)
                    End If

                Next j

                ' The row total follows that row's cells.
                outfile.WriteLine(AppUtilities.GetText("Tx_184") & Str(sumcr) & AppUtilities.GetText("ST078"))
                outfile.WriteLine(AppUtilities.GetText("ST127"))
                sumr(i) = sumcr

                sumcol = sumcol + sumr(i)
            Next i

            outfile.WriteLine(AppUtilities.GetText("ST329b"))
            outfile.WriteLine(AppUtilities.GetText("ST213"))
            outfile.WriteLine(AppUtilities.GetText("Tx_191"))
            outfile.WriteLine(AppUtilities.GetText("ST213"))
            outfile.WriteLine(AppUtilities.GetText("Tx_055"))
            outfile.WriteLine(AppUtilities.GetText("ST329"))

            outfile.WriteLine(AppUtilities.GetText("Tx_084"))
            For i = 1 To stateCount
                outfile.WriteLine(vbTab & stateNames(i) & vbTab)
            Next
            outfile.WriteLine(AppUtilities.GetText("ST202"))
            outfile.WriteLine(AppUtilities.GetText("ST127"))

            For i = 1 To stateCount
                outfile.WriteLine(vbTab & stateNames(i) & vbTab)
                For j = 1 To stateCount

                    ' Each cell is divided by its row total: counts 2,1,1 with total 4 give 0.5,
                    ' 0.25 and 0.25. The result is rounded by the ST205 format string and turned
                    ' back into a number by CDbl. A row whose total is 0 prints its raw count
                    ' instead, which avoids a division by zero.
                    If sumr(i) > 0 Then
                        outfile.WriteLine(AppUtilities.GetText("Tx_184") & Str(CDbl(Format(coint(i, j) / sumr(i), AppUtilities.GetText("ST205")))) & AppUtilities.GetText("ST078"))
                    Else
                        outfile.WriteLine(AppUtilities.GetText("Tx_184") & Str(CDbl(Format(coint(i, j), AppUtilities.GetText("ST205")))) & AppUtilities.GetText("ST078"))
                    End If
                Next j
                ' The closing column is the constant 1 and is not summed from the printed
                ' proportions.
                outfile.WriteLine(AppUtilities.GetText("Tx_184") & Str(1) & AppUtilities.GetText("ST078"))
                outfile.WriteLine(AppUtilities.GetText("ST127"))
            Next i

            outfile.WriteLine(AppUtilities.GetText("ST213"))
            outfile.WriteLine(AppUtilities.GetText("ST329b"))

            outfile.WriteLine(AppUtilities.GetText("ST213"))

            '------------------------------------------------------------------ Chi2
            Dim chi_qua_procedure As Double
            Dim qui2(,) As Double

            chi_qua_procedure = 0
            ReDim qui2(stateCount, stateCount)

            ' degree is fixed at 7. It sizes rtwe and ctw as 0..7 arrays and is handed to
            ' ChiSquareTest.
            degree = 7
            Dim rtwe(degree) As Double
            Dim ctw(degree) As Double

            ' significance is sized 0..stateCount in both dimensions before ChiSquareTest receives
            ' it.
            ReDim significance(stateCount, stateCount)

            '------------------------------------------------------------------ Simil
            If (stateCount >= 3) And (useAlternateFiles = False) Then
                ' This runs only with at least three states and the primary files. The table below
                ' reads the codes that ChiSquareTest leaves in significance.
                Statistics.ChiSquareTest(coint, sumcol, qui2, degree, rtwe, ctw, significance, chi_qua_procedure)

                outfile.WriteLine(AppUtilities.GetText("ST213"))

                outfile.WriteLine(AppUtilities.GetText("Tx_055"))
                outfile.WriteLine(AppUtilities.GetText("ST329"))
                outfile.WriteLine(AppUtilities.GetText("Tx_084"))

                For i = 1 To stateCount
                    outfile.WriteLine(vbTab & stateNames(i) & vbTab)
                Next
                outfile.WriteLine(AppUtilities.GetText("ST127"))

                For i = 1 To stateCount
                    outfile.WriteLine(vbTab & stateNames(i) & vbTab)
                    For j = 1 To stateCount
                        ' Codes 1 to 7 each select one text line. Any other value, including the
                        ' default 0, writes nothing for that cell, so a row can have fewer than
                        ' stateCount lines.
                        If significance(i, j) = 1 Then
                            outfile.WriteLine(AppUtilities.GetText("Tx_ei_data"))
                        End If

                        If significance(i, j) = 2 Then
                            outfile.WriteLine(AppUtilities.GetText("Tx_072"))
                        End If

                        If significance(i, j) = 3 Then
                            outfile.WriteLine(AppUtilities.GetText("Tx_084c"))
                        End If

                        If significance(i, j) = 4 Then
                            outfile.WriteLine(AppUtilities.GetText("Tx_071"))
                        End If

                        If significance(i, j) = 5 Then
                            outfile.WriteLine(AppUtilities.GetText("Tx_070"))
                        End If

                        If significance(i, j) = 6 Then
                            outfile.WriteLine(AppUtilities.GetText("Tx_069"))
                        End If

                        If significance(i, j) = 7 Then
                            outfile.WriteLine(AppUtilities.GetText("Tx_068"))
                        End If

                    Next
                    outfile.WriteLine(AppUtilities.GetText("ST127"))
                Next
                outfile.WriteLine(AppUtilities.GetText("ST213"))

            End If


            '-------------------------------------------------Matrice valenza

            If (stateCount >= 3) And (useAlternateFiles = False) Then
                ' The fixed text block uses the same condition as the significance section, so
                ' both appear or neither does.
                outfile.WriteLine(AppUtilities.GetText("ST213"))

                outfile.WriteLine(AppUtilities.GetText("Tx_152"))
                outfile.WriteLine(AppUtilities.GetText("Tx_150"))

                outfile.WriteLine(AppUtilities.GetText("Tx_150"))

                outfile.WriteLine(AppUtilities.GetText("Tx_149"))
                outfile.WriteLine(AppUtilities.GetText("Tx_149"))
                outfile.WriteLine(AppUtilities.GetText("Tx_149"))
                outfile.WriteLine(AppUtilities.GetText("Tx_149"))
                outfile.WriteLine(AppUtilities.GetText("Tx_149"))
                outfile.WriteLine(AppUtilities.GetText("Tx_149"))

                outfile.WriteLine(AppUtilities.GetText("Tx_149"))
                outfile.WriteLine(AppUtilities.GetText("Tx_148"))
                outfile.WriteLine(AppUtilities.GetText("Tx_145"))
                outfile.WriteLine(AppUtilities.GetText("Tx_146"))
                outfile.WriteLine(AppUtilities.GetText("Tx_143"))
                outfile.WriteLine(AppUtilities.GetText("Tx_144"))
                outfile.WriteLine(AppUtilities.GetText("Tx_141"))

                outfile.WriteLine(AppUtilities.GetText("Tx_142"))
                outfile.WriteLine(AppUtilities.GetText("Tx_139"))
                outfile.WriteLine(AppUtilities.GetText("Tx_140"))
                outfile.WriteLine(AppUtilities.GetText("ST127"))
                outfile.WriteLine(AppUtilities.GetText("ST213"))
                outfile.WriteLine(AppUtilities.GetText("ST329b"))
            End If

            outfile.WriteLine(AppUtilities.GetText("ST213"))
            outfile.WriteLine(AppUtilities.GetText("ST213"))

            ' The closing text is written in every case, after the optional sections.
            outfile.WriteLine(AppUtilities.GetText("Tx_101"))

        End Using

        Windows.Forms.Cursor.Current = Cursors.Default

        ' The file is opened only after the Using block has closed the writer, so the whole report
        ' is on disk.
        Process.Start(pfile)

        ' The progress form is closed last, after the report has been opened.
        My.Forms.ProgressForm().Close()

    End Function

End Module
