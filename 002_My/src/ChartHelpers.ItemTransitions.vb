' Builds an HTML report of item-to-item transitions and fills the label and count arrays that a
' calling form passes in by reference. Item and attribute labels come from the database first,
' then a coded sequence is read and its values are used directly as matrix indices. In the
' VALORI_ASCENDENTI mode, consecutive codes are counted as from/to pairs, both overall and for
' each group range, and written to temp\out.txt as count, row-profile and correspondence-analysis
' cell-map tables. After that, input and context labels are built and the owner's controls are
' set. AppUtilities.CommandText serves as the scratch buffer for every query, and
' AppUtilities.Labels(11) names the optional grouping field.
Imports System.Data.OleDb
Imports System.IO
Imports System.Text.RegularExpressions

Partial Module ChartHelpers

    ''' <summary>
    ''' Results travel only through the ByRef arguments and the late-bound owner; the function never
    ''' assigns its return value, so callers receive Nothing. Owner is typed Object, so members such
    ''' as cmw, cxu and chb_view are resolved at run time and must exist on the form passed in. All
    ''' arrays are used from index 1; loops never touch index 0. The caller must fill groupStarts
    ''' and groupEnds before the call, and must size sequence with at least one slot past the row
    ''' count.
    ''' </summary>
    Function WriteReport(ByVal owner As Object, ByRef itemLabels As String(), ByRef attributeLabels As String(), ByRef positions As Single(), ByRef sequence As Single(), ByRef inputLabels As String(), ByRef contextLabels As String(),
                ByRef scaleValue As Single, ByRef isModified As Boolean, ByRef cancelled As Boolean, ByRef itemCount As Int16, ByRef rowIndex As Integer, ByRef columnIndex As Integer, ByRef expertMode As Boolean, ByRef rowCount As Integer,
                 ByRef distances As Double(,), ByRef maxValue As Integer, ByRef transitionCounts(,) As Integer, ByRef groupStarts() As Integer, ByRef groupEnds() As Integer, ByRef groupTransitions(,,) As Integer) As Object

        ' Indexed by group, then the from-code, then the to-code. It is only allocated when a
        ' grouping field is named in Labels(11).
        Dim groupCoocc(,,) As Integer
        Dim groupCount As Short
        Dim total As Double
        Dim hasSyllables As Short
        Dim i, j As Integer
        Dim writer As System.IO.StreamWriter
        Dim cellFlags(,) As Short
        ' Holds transition counts as (from-code, to-code). Row and column 0 collect transitions
        ' involving code 0, and every printing and totalling loop starts at 1, so those
        ' transitions never appear. Inside the group loop this array is overwritten with one
        ' group's counts.
        Dim coocc(,) As Double
        Dim groupIndex, rowTotal As Integer
        Dim rowTotals() As Integer
        Dim pageAttributes As System.Data.DataTable
        Dim previousPattern As String
        Dim attributeTable, sequenceTable, groupTable As System.Data.DataTable
        Dim dimensions As Short
        Dim indicatorsTable As System.Data.DataTable
        Dim itemTable As System.Data.DataTable
        Dim reportPath As String
        Dim attributeNumber As Short
        Dim chiSquare As Double
        Dim inputsTable As System.Data.DataTable
        Dim attributeLabel As String
        Dim analysisMatrix(,) As Double
        Dim rowCoordinates(), columnCoordinates() As Double
        Dim tooFewInputs As Boolean
        Dim hasPattern As Boolean
        Dim sameAttribute As Boolean

        ' The presence of this table switches both item labels and attribute labels from generated
        ' "item n" text to names read from the database.
        If AppUtilities.TableExists("SILLABI_CONDIZIONE") Then
            hasSyllables = 1
        End If

        If hasSyllables = 1 Then
            ' Column 0 is a constant, so each label comes from column 1. The loop runs over the
            ' returned rows, not itemCount. Any positions beyond the row count keep whatever the
            ' caller passed in, and itemLabels must have room for every row.
            AppUtilities.CommandText = "SELECT 14 AS dic, ITEM FROM WBD_ITEM ORDER BY NO_SILL"
            itemTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            For i = 1 To itemTable.Rows.Count
                itemLabels(i) = itemTable.Rows(i - 1).Item(1)
            Next i
        Else
            For i = 1 To itemCount
                ' Str puts a leading space before non-negative numbers, and Trim removes it, so
                ' item 3 becomes "item 3".
                itemLabels(i) = "item " + Trim(Str(i))
            Next
        End If

        AppUtilities.RunConditionalUpdate("SELECT 10 AS dic, * FROM WBD_ANAMENU ORDER BY ORDINE")
        AppUtilities.CommandText = "" + Trim(Str(itemCount)) + "" + Trim(Str(itemCount)) + ""
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        ' rowCount reflects this attribute table only until it is reassigned from the sequence
        ' table below.
        AppUtilities.CommandText = "SELECT DISTINCT VARIABILE, ATTRIBUTO FROM ANA_COR_" + Trim(Str(itemCount)) + " ORDER BY VARIABILE, ATTRIBUTO"
        attributeTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        rowCount = attributeTable.Rows.Count
        For i = 1 To rowCount
            ' A null ATTRIBUTO gives "NA". Otherwise Val takes the numeric value, which is then
            ' used to look up the attribute's name.
            If Not IsDBNull(attributeTable.Rows(i - 1).Item(1)) Then
                attributeNumber = Val(attributeTable.Rows(i - 1).Item(1))
                If hasSyllables = 1 Then
                    AppUtilities.CommandText = "SELECT item FROM ANA_ATTRIBUTI WHERE num_att=" + CStr(attributeNumber) + ""
                    ' Resetting before each ByRef lookup means the previous row's label is never
                    ' passed in to the lookup.
                    attributeLabel = Nothing
                    AppUtilities.QuerySecondColumn(AppUtilities.CommandText, attributeLabel)
                    attributeLabels(i) = attributeLabel
                Else
                    attributeLabels(i) = "item " + Trim(attributeTable.Rows(i - 1).Item(1))
                End If
            Else
                attributeLabels(i) = "NA"
            End If
        Next i

        ' Only indices 1 to itemCount are cleared; row and column 0 of distances are left as they
        ' were.
        For i = 1 To itemCount
            For j = 1 To itemCount
                distances(i, j) = 0
            Next
        Next

        ' A scale of 0 counts as unset and becomes 200 before it is copied to the owner's cmw
        ' member.
        If scaleValue = 0 Then scaleValue = 200
        isModified = False
        cancelled = False
        owner.cmw = scaleValue
        owner.chb_view.Checked = False

        hasSyllables = 0
        If AppUtilities.TableExists("SILLABI_CONDIZIONE") Then
            hasSyllables = 1
        End If
        ' Rows come back ordered by attributo then variabile, and column 2 holds the code for each
        ' position.
        AppUtilities.CommandText = "SELECT * FROM ANA_COR_" + Trim(Str(itemCount)) + "" + Trim(Str(itemCount)) + "" + Trim(Str(itemCount)) + "" + Trim(Str(itemCount)) + " ORDER BY attributo, variabile"
        sequenceTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        rowCount = sequenceTable.Rows.Count
        For i = 1 To rowCount
            positions(i) = i
            ' Codes that are not positive are stored as 0. For example, -1 becomes 0 and 3 stays
            ' 3. Because codes later index coocc, a positive code must not exceed itemCount.
            If sequenceTable.Rows(i - 1).Item(2) > 0 Then
                sequence(i) = sequenceTable.Rows(i - 1).Item(2)
            Else
                sequence(i) = 0
            End If
        Next i

        ' The report and the transition matrices are produced only in this mode; otherwise control
        ' goes straight to building the input labels.
        If owner.cxu.SelectedItem = "VALORI_ASCENDENTI" Then

            If AppUtilities.Labels(11) <> String.Empty Then
                ' The same name is used as both the table and the GROUP BY column. The row count
                ' of this query sizes groupCoocc.
                AppUtilities.CommandText = "SELECT * FROM " + AppUtilities.Labels(11) + " GROUP BY " + AppUtilities.Labels(11)
                groupCount = 0
                AppUtilities.CountRows(AppUtilities.CommandText, groupCount)
                ReDim groupCoocc(0 To groupCount, 0 To itemCount, 0 To itemCount)
            End If

            owner.chb_view.Checked = True

            'REDIM coocc
            ReDim coocc(0 To itemCount, 0 To itemCount)
            If AppUtilities.Labels(11) = String.Empty Then                 ' Nessuna variabile supplementare
                ' Each position pairs its code with the next one. For example, the codes 2,3,2 add
                ' 1 to coocc(2,3) and 1 to coocc(3,2). The last pass reads sequence(rowCount + 1),
                ' and Single codes are rounded to Integer when used as indices.
                For i = 1 To rowCount
                    coocc(sequence(i), sequence(i + 1)) = coocc(sequence(i), sequence(i + 1)) + 1
                Next i
            Else
                For i = 1 To rowCount
                    coocc(sequence(i), sequence(i + 1)) = coocc(sequence(i), sequence(i + 1)) + 1
                    For j = 1 To groupCount
                        ' The group ranges are inclusive positions in the sequence, and a
                        ' transition is credited by its starting position. If ranges overlap, the
                        ' same transition is counted in each group whose range covers it.
                        If i >= groupStarts(j) And i <= groupEnds(j) Then
                            groupCoocc(j, sequence(i), sequence(i + 1)) = groupCoocc(j, sequence(i), sequence(i + 1)) + 1
                        End If
                    Next
                Next i

            End If

            'STAMPO I RISULTATI
            reportPath = AppUtilities.NetworkTimeText + "\temp\out.txt"
            ' The old file is deleted first, so opening it for append still leaves only this run's
            ' report. The Using block closes the writer even if an exception is thrown while
            ' writing.
            AppUtilities.DeleteFileIfExists((reportPath))
            writer = New System.IO.StreamWriter(reportPath, True)
            Using writer

                writer.WriteLine("<HTML>")
                writer.WriteLine("<BR><FONT COLOR=" + ChrW(34) + "steelblue" + ChrW(34) + ">")
                writer.WriteLine("")
                writer.WriteLine("<BR>")
                writer.WriteLine("")
                writer.WriteLine("<FONT COLOR=" + ChrW(34) + "steelblue" + ChrW(34) + ">")
                writer.WriteLine("")
                writer.WriteLine("<BR>")
                writer.WriteLine("")
                writer.WriteLine("<BR>")
                writer.WriteLine("")
                writer.WriteLine("<FONT COLOR=" + ChrW(34) + "steelblue" + ChrW(34) + ">")
                writer.WriteLine("<BR> <TABLE BORDER=" + ChrW(34) + "4" + ChrW(34) + " CELLPADDING=" + ChrW(34) + "4" + ChrW(34) + ">")
                writer.WriteLine("<TR BGCOLOR=" + ChrW(34) + "white" + ChrW(34) + ">")
                writer.WriteLine("<TD ALIGN=middle> <FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">Variables</TD>")

                For i = 1 To itemCount
                    writer.WriteLine("<TD ALIGN=middle> <FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">" + itemLabels(i) + "</TD>")
                Next i

                writer.WriteLine("<TD ALIGN=middle> <FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">Totals</TD>")
                writer.WriteLine("</TR>")

                'CALCOLA MARGINALE RIGA
                ReDim rowTotals(0 To itemCount)
                ' Starting at -9999 lets the first count replace it. The value stays -9999 only
                ' when itemCount is 0.
                maxValue = -9999
                For i = 1 To itemCount
                    writer.WriteLine("<TD ALIGN=middle> <FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">" + itemLabels(i) + "</TD>")
                    rowTotal = 0
                    For j = 1 To itemCount
                        writer.WriteLine("<TD ALIGN=middle><FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">" + Str(coocc(i, j)) + "</TD>")
                        ' transitionCounts keeps the overall counts; the later group loop changes
                        ' coocc but not this copy.
                        transitionCounts(i, j) = coocc(i, j)
                        rowTotal = rowTotal + coocc(i, j)
                        If coocc(i, j) > maxValue Then maxValue = coocc(i, j)
                    Next
                    writer.WriteLine("<TD ALIGN=middle><FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">" + Str(rowTotal) + "</TD>")
                    writer.WriteLine("</TR>")
                    rowTotals(i) = rowTotal
                    ' total ends as the grand total of all counted transitions, and the
                    ' correspondence analysis below uses it.
                    total = total + rowTotals(i)
                Next
                writer.WriteLine("</TABLE>")
                writer.WriteLine("<BR>")
                writer.WriteLine("")
                writer.WriteLine("<BR>")
                writer.WriteLine("<BR> <TABLE BORDER=" + ChrW(34) + "4" + ChrW(34) + " CELLPADDING=" + ChrW(34) + "4" + ChrW(34) + ">")
                writer.WriteLine("<TR BGCOLOR=" + ChrW(34) + "white" + ChrW(34) + ">")
                writer.WriteLine("<TD ALIGN=middle> <FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">Variables</TD>")
                For i = 1 To itemCount
                    writer.WriteLine("<TD ALIGN=middle> <FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">" + itemLabels(i) + "</TD>")
                Next i

                writer.WriteLine("<TD ALIGN=middle> <FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">Totals</TD>")
                writer.WriteLine("</TR>")
                For i = 1 To itemCount
                    writer.WriteLine("<TD ALIGN=middle> <FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">" + itemLabels(i) + "</TD>")
                    For j = 1 To itemCount
                        If rowTotals(i) > 0 Then
                            ' Each cell becomes its share of the row. For example, row counts
                            ' 1,2,1 have a total of 4 and give 0.25, 0.5 and 0.25. Format rounds
                            ' to four decimals, CDbl turns that text back into a number, and Str
                            ' writes it with a period as the decimal separator.
                            writer.WriteLine("<TD ALIGN=middle><FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">" + Str(CDbl(Format(coocc(i, j) / rowTotals(i), "0.0000"))) + "</TD>") 'conversione in VALORI RELATIVI /tot_riga
                        Else
                            ' Rows with a zero total are printed as their raw counts, which are
                            ' all zero.
                            writer.WriteLine("<TD ALIGN=middle><FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">" + Str(CDbl(Format(coocc(i, j), "0.0000"))) + "</TD>")
                        End If
                    Next
                    ' The Totals column always shows 1, even for rows whose total is zero.
                    writer.WriteLine("<TD ALIGN=middle><FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">" + Str(1) + "</TD>")
                    writer.WriteLine("</TR>")
                Next
                writer.WriteLine("<BR>")
                writer.WriteLine("</TABLE>")
                writer.WriteLine("<BR>")

                chiSquare = 0
                ReDim analysisMatrix(0 To itemCount, 0 To itemCount)
                ' Seven dimensions size both coordinate vectors. cellFlags and analysisMatrix are
                ' sized like coocc.
                dimensions = 7
                ReDim rowCoordinates(0 To dimensions)
                ReDim columnCoordinates(0 To dimensions)
                ReDim cellFlags(0 To itemCount, 0 To itemCount)
                ' The analysis and its map run only with three or more items; with fewer, the flag
                ' array stays all zero and no map is written.
                If itemCount >= 3 Then
                    Statistics.CorrespondenceAnalysis(coocc, total, analysisMatrix, dimensions, rowCoordinates, columnCoordinates, cellFlags, chiSquare)

                    'STAMPO SCRATCH MAP
                    writer.WriteLine("<BR>")
                    writer.WriteLine("<BR> <TABLE BORDER=" + ChrW(34) + "4" + ChrW(34) + " CELLPADDING=" + ChrW(34) + "4" + ChrW(34) + ">")
                    writer.WriteLine("<TR BGCOLOR=" + ChrW(34) + "white" + ChrW(34) + ">")
                    writer.WriteLine("<TD ALIGN=middle> <FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">Variables</TD>")
                    For i = 1 To itemCount
                        writer.WriteLine("<TD ALIGN=middle> <FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">" + itemLabels(i) + "</TD>")
                    Next i
                    writer.WriteLine("</TR>")
                    For i = 1 To itemCount
                        writer.WriteLine("<TD ALIGN=middle> <FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">" + itemLabels(i) + "</TD>")
                        For j = 1 To itemCount
                            ' Each flag from 1 to 7 writes one marker cell. Any other value,
                            ' including 0, writes nothing for that position.
                            If cellFlags(i, j) = 1 Then
                                writer.WriteLine("<TR BGCOLOR=" + ChrW(34) + "firebrick" + ChrW(34) + "> <TD ALIGN=middle><FONT SIZE=" + ChrW(34) + "1" + ChrW(34) + ">##### </TD>") 'cella negativa
                            End If
                            If cellFlags(i, j) = 2 Then
                                writer.WriteLine("<TR BGCOLOR=" + ChrW(34) + "blue" + ChrW(34) + "> <TD ALIGN=middle><FONT SIZE=" + ChrW(34) + "1" + ChrW(34) + ">++ </TD>") 'cella Positiva
                            End If
                            If cellFlags(i, j) = 3 Then
                                writer.WriteLine("<TR BGCOLOR=" + ChrW(34) + "steelblue" + ChrW(34) + "> <TD ALIGN=middle><FONT SIZE=" + ChrW(34) + "1" + ChrW(34) + ">xx </TD>") 'cella Indeterminata
                            End If
                            If cellFlags(i, j) = 4 Then
                                writer.WriteLine("<TR BGCOLOR=" + ChrW(34) + "black" + ChrW(34) + "> <TD ALIGN=middle><FONT SIZE=" + ChrW(34) + "1" + ChrW(34) + ">::: </TD>") 'cella Vuota
                            End If
                            If cellFlags(i, j) = 5 Then
                                writer.WriteLine("<TR BGCOLOR=" + ChrW(34) + "slategray" + ChrW(34) + "> <TD ALIGN=middle><FONT SIZE=" + ChrW(34) + "1" + ChrW(34) + ">n.a. </TD>") 'cella Valore Atteso Negativo
                            End If
                            If cellFlags(i, j) = 6 Then
                                writer.WriteLine("<TR BGCOLOR=" + ChrW(34) + "black" + ChrW(34) + "> <TD ALIGN=middle><FONT SIZE=" + ChrW(34) + "1" + ChrW(34) + "> - </TD>") 'cella a segno
                            End If
                            If cellFlags(i, j) = 7 Then
                                writer.WriteLine("<TR BGCOLOR=" + ChrW(34) + "greenyellow" + ChrW(34) + "> <TD ALIGN=middle><FONT SIZE=" + ChrW(34) + "1" + ChrW(34) + "> - </TD>") 'cella a segno nella diagonale sotto
                            End If
                        Next
                        writer.WriteLine("</TR>")
                    Next
                    writer.WriteLine("<BR>")
                End If

                ' Only the heading cells (Dim, Pls 1 to 4 and Cog. 1 to 4) are written here.
                If itemCount >= 3 Then
                    ' Scrive in output le coordinate dell'analisi delle corrispondenze
                    writer.WriteLine("<BR>")
                    writer.WriteLine("")
                    writer.WriteLine("")
                    writer.WriteLine("")
                    writer.WriteLine("")
                    writer.WriteLine("")
                    writer.WriteLine("")
                    writer.WriteLine("")
                    writer.WriteLine("")
                    writer.WriteLine("")
                    writer.WriteLine("")
                    writer.WriteLine("<TH> Dim" + ChrW(34) + "(4)" + ChrW(34) + "</TH>")
                    writer.WriteLine("<TH> Pls " + ChrW(34) + "(1)" + ChrW(34) + "</TH>")
                    writer.WriteLine("<TH> Pls " + ChrW(34) + "(2)" + ChrW(34) + "</TH>")
                    writer.WriteLine("<TH> Pls " + ChrW(34) + "(3)" + ChrW(34) + "</TH>")
                    writer.WriteLine("<TH> Pls " + ChrW(34) + "(4)" + ChrW(34) + "</TH>")
                    writer.WriteLine("<TH> Cog. " + ChrW(34) + "(1)" + ChrW(34) + "</TH>")
                    writer.WriteLine("<TH> Cog. " + ChrW(34) + "(2)" + ChrW(34) + "</TH>")
                    writer.WriteLine("<TH> Cog. " + ChrW(34) + "(3)" + ChrW(34) + "</TH>")
                    writer.WriteLine("<TH> Cog. " + ChrW(34) + "(4)" + ChrW(34) + "</TH>")
                    writer.WriteLine("</TR>")
                    writer.WriteLine("<BR>")
                    writer.WriteLine("</TABLE>")
                End If

                If AppUtilities.Labels(11) <> String.Empty Then
                    ' The groups are read again and groupCount is reset from this row count.
                    ' groupCoocc was sized from the earlier count, so both queries must return the
                    ' same number of groups.
                    AppUtilities.CommandText = "SELECT * FROM " + AppUtilities.Labels(11) + " GROUP BY " + AppUtilities.Labels(11) + ""
                    groupTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    groupCount = groupTable.Rows.Count

                    For groupIndex = 1 To groupCount

                        'STAMPO LA TABELLA DELLE COOCC
                        writer.WriteLine("<BR>")
                        ' The caption shows the grouping field name and the group's value from
                        ' column 1 of its row.
                        writer.WriteLine("<CAPTION>[<i>" + AppUtilities.Labels(11) & "</i>] = " + groupTable.Rows(groupIndex - 1).Item(1) + "</CAPTION>")
                        writer.WriteLine("<FONT COLOR=" + ChrW(34) + "steelblue" + ChrW(34) + ">")
                        writer.WriteLine("<BR> <TABLE BORDER=" + ChrW(34) + "4" + ChrW(34) + " CELLPADDING=" + ChrW(34) + "4" + ChrW(34) + ">")
                        writer.WriteLine("<TR BGCOLOR=" + ChrW(34) + "white" + ChrW(34) + ">")
                        writer.WriteLine("<TD ALIGN=middle> <FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">Variables</TD>")
                        For i = 1 To itemCount
                            writer.WriteLine("<TD ALIGN=middle> <FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">" + itemLabels(i) + "</TD>")
                        Next i
                        writer.WriteLine("<TD ALIGN=middle> <FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">Totals</TD>")
                        writer.WriteLine("</TR>")

                        ReDim rowTotals(0 To itemCount)
                        total = 0
                        chiSquare = 0

                        ' Loading one group's slice into coocc and recomputing total makes the
                        ' analysis below describe that group alone. After the last group, coocc
                        ' holds only the last group's counts.
                        For i = 1 To itemCount
                            For j = 1 To itemCount
                                coocc(i, j) = groupCoocc(groupIndex, i, j)
                                total = total + coocc(i, j)
                            Next
                        Next
                        writer.WriteLine("</TR>")

                        'CALCOLA MARGINALE RIGA
                        For i = 1 To itemCount
                            writer.WriteLine("<TD ALIGN=middle> <FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">" + itemLabels(i) + "</TD>")
                            rowTotal = 0
                            rowTotals(i) = 0
                            For j = 1 To itemCount
                                writer.WriteLine("<TD ALIGN=middle><FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">" + Str(groupCoocc(groupIndex, i, j)) + "</TD>")
                                rowTotal = rowTotal + groupCoocc(groupIndex, i, j)
                                ' Each group's counts are copied out to the caller through
                                ' groupTransitions.
                                groupTransitions(groupIndex, i, j) = groupCoocc(groupIndex, i, j)
                            Next
                            rowTotals(i) = rowTotal
                            writer.WriteLine("<TD ALIGN=middle><FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">" + Str(rowTotal) + "</TD>")
                            writer.WriteLine("</TR>")
                        Next
                        writer.WriteLine("</TR>")
                        writer.WriteLine("</TABLE>")

                        'STAMPO TABELLA A PROFILI DI RIGA
                        writer.WriteLine("<BR>")
                        writer.WriteLine("<BR>")
                        writer.WriteLine("<CAPTION>[<i>" + AppUtilities.Labels(11) & "</i>] = " + groupTable.Rows(groupIndex - 1).Item(1) + "</CAPTION>")
                        writer.WriteLine("<FONT COLOR=" + ChrW(34) + "steelblue" + ChrW(34) + ">")
                        writer.WriteLine("<BR> <TABLE BORDER=" + ChrW(34) + "4" + ChrW(34) + " CELLPADDING=" + ChrW(34) + "4" + ChrW(34) + ">")
                        writer.WriteLine("<TR BGCOLOR=" + ChrW(34) + "white" + ChrW(34) + ">")
                        writer.WriteLine("<TD ALIGN=middle> <FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">Variables</TD>")
                        For i = 1 To itemCount
                            writer.WriteLine("<TD ALIGN=middle> <FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">" + itemLabels(i) + "</TD>")
                        Next i
                        writer.WriteLine("<TD ALIGN=middle> <FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">Totals</TD>")
                        writer.WriteLine("</TR>")
                        writer.WriteLine("</TR>")

                        For i = 1 To itemCount
                            writer.WriteLine("<TD ALIGN=middle> <FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">" + itemLabels(i) + "</TD>")
                            For j = 1 To itemCount
                                If rowTotals(i) > 0 Then
                                    ' The same four-decimal row-profile conversion as the overall
                                    ' table, applied to this group's counts and row totals.
                                    writer.WriteLine("<TD ALIGN=middle><FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">" + Str(CDbl(Format(groupCoocc(groupIndex, i, j) / rowTotals(i), "0.0000"))) + "</TD>") 'conversione in VALORI RELATIVI
                                Else
                                    writer.WriteLine("<TD ALIGN=middle><FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">" + Str(CDbl(Format(groupCoocc(groupIndex, i, j), "0.0000"))) + "</TD>")
                                End If
                            Next
                            writer.WriteLine("<TD ALIGN=middle><FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">" + Str(1) + "</TD>")
                            writer.WriteLine("</TR>")
                        Next
                        writer.WriteLine("</TR>")
                        writer.WriteLine("</TABLE>")

                        'CALCOLO E STAMPO L'ANALISI DELLE CORRISPONDENZE
                        writer.WriteLine("<BR>")
                        writer.WriteLine("")
                        ' Like the overall map, this call needs at least three items. It reuses
                        ' the arrays sized for the overall analysis, and cellFlags is not cleared
                        ' between groups.
                        If itemCount >= 3 Then
                            Statistics.CorrespondenceAnalysis(coocc, total, analysisMatrix, dimensions, rowCoordinates, columnCoordinates, cellFlags, chiSquare)
                        End If
                        'STAMPO SCRATCH MAP
                        writer.WriteLine("<BR> <TABLE BORDER=" + ChrW(34) + "4" + ChrW(34) + " CELLPADDING=" + ChrW(34) + "4" + ChrW(34) + ">")
                        writer.WriteLine("<TR BGCOLOR=" + ChrW(34) + "white" + ChrW(34) + ">")
                        writer.WriteLine("<TD ALIGN=middle> <FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">Variables</TD>")
                        For i = 1 To itemCount
                            writer.WriteLine("<TD ALIGN=middle> <FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">" + itemLabels(i) + "</TD>")
                        Next i
                        writer.WriteLine("</TR>")
                        For i = 1 To itemCount
                            writer.WriteLine("<TD ALIGN=middle> <FONT SIZE=" + ChrW(34) + "2" + ChrW(34) + ">" + itemLabels(i) + "</TD>")
                            rowTotal = 0
                            For j = 1 To itemCount
                                ' The flag codes map to markers exactly as in the overall map. The
                                ' flags come from this group's analysis when there are three or
                                ' more items.
                                If cellFlags(i, j) = 1 Then
                                    writer.WriteLine("<TR BGCOLOR=" + ChrW(34) + "firebrick" + ChrW(34) + "> <TD ALIGN=middle><FONT SIZE=" + ChrW(34) + "1" + ChrW(34) + ">##### </TD>") 'cella negativa
                                End If
                                If cellFlags(i, j) = 2 Then
                                    writer.WriteLine("<TR BGCOLOR=" + ChrW(34) + "blue" + ChrW(34) + "> <TD ALIGN=middle><FONT SIZE=" + ChrW(34) + "1" + ChrW(34) + ">++ </TD>") 'cella Positiva
                                End If
                                If cellFlags(i, j) = 3 Then
                                    writer.WriteLine("<TR BGCOLOR=" + ChrW(34) + "steelblue" + ChrW(34) + "> <TD ALIGN=middle><FONT SIZE=" + ChrW(34) + "1" + ChrW(34) + ">xx </TD>") 'cella Indeterminata
                                End If
                                If cellFlags(i, j) = 4 Then
                                    writer.WriteLine("<TR BGCOLOR=" + ChrW(34) + "black" + ChrW(34) + "> <TD ALIGN=middle><FONT SIZE=" + ChrW(34) + "1" + ChrW(34) + ">::: </TD>") 'cella Vuota
                                End If
                                If cellFlags(i, j) = 5 Then
                                    writer.WriteLine("<TR BGCOLOR=" + ChrW(34) + "slategray" + ChrW(34) + "> <TD ALIGN=middle><FONT SIZE=" + ChrW(34) + "1" + ChrW(34) + ">n.a. </TD>") 'cella Valore Atteso Negativo
                                End If
                                If cellFlags(i, j) = 6 Then
                                    writer.WriteLine("<TR BGCOLOR=" + ChrW(34) + "black" + ChrW(34) + "> <TD ALIGN=middle><FONT SIZE=" + ChrW(34) + "1" + ChrW(34) + "> - </TD>") 'cella a segno
                                End If
                                If cellFlags(i, j) = 7 Then
                                    writer.WriteLine("<TR BGCOLOR=" + ChrW(34) + "greenyellow" + ChrW(34) + "> <TD ALIGN=middle><FONT SIZE=" + ChrW(34) + "1" + ChrW(34) + "> - </TD>") 'cella a segno nella diagonale sotto
                                End If
                                rowTotal = rowTotal + groupCoocc(groupIndex, i, j)
                            Next
                            writer.WriteLine("</TR>")
                        Next
                        writer.WriteLine("</TABLE>")
                        writer.WriteLine("<BR>")

                    Next
                End If

                writer.WriteLine("<BR>")
                writer.WriteLine("<BR>")
                writer.WriteLine("</HTML>")
            End Using

            ' The progress form is closed once the report file has been written and closed.
            My.Forms.ProgressForm.Close()
            total = 3
            If total <> 3 Then
                cancelled = True
                GoTo cv_exit
            End If
        End If

        'RIEMPIE IL VETTORE ATTRIBUTI
        AppUtilities.CommandText = "SELECT * FROM PAG_ATTRIBUTI"
        ' PAG_ATTRIBUTI rows are read without an ORDER BY, so only adjacent rows that share the
        ' same key are merged into one label.
        pageAttributes = AppUtilities.FillDataTable(AppUtilities.CommandText)
        rowCount = pageAttributes.Rows.Count
        previousPattern = String.Empty

        AppUtilities.CommandText = "SELECT * FROM PAR_1_INPUTS ORDER BY NUMERO"
        inputsTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' With fewer than two inputs, the key starts as NO_PATTERN and every page-attribute row
        ' becomes a separate "b" label. Otherwise the key is built from columns 0 and 1 of the
        ' first row, which must exist.
        tooFewInputs = inputsTable.Rows.Count < 2
        If tooFewInputs Then previousPattern = "NO_PATTERN" Else previousPattern = pageAttributes.Rows(0).Item(0) + pageAttributes.Rows(0).Item(1)
        j = 0
        For i = 1 To rowCount
            hasPattern = previousPattern <> "NO_PATTERN"
            If hasPattern Then
                ' For example, rows (A,1,"x"), (A,1,"y") and (B,2,"z") append "x" and "y" to
                ' inputLabels(1), then move to inputLabels(2) = "z".
                sameAttribute = pageAttributes.Rows(i - 1).Item(0) + pageAttributes.Rows(i - 1).Item(1) = previousPattern
                If sameAttribute Then
                    ' The first group appends to whatever inputLabels(1) already held on entry,
                    ' because that entry is never cleared first.
                    inputLabels(j + 1) = inputLabels(j + 1) + pageAttributes.Rows(i - 1).Item(2)
                Else
                    j = j + 1
                    inputLabels(j + 1) = pageAttributes.Rows(i - 1).Item(2)
                End If
                previousPattern = pageAttributes.Rows(i - 1).Item(0) + pageAttributes.Rows(i - 1).Item(1)
            Else
                j = j + 1
                ' In this branch the labels are numbered 1 to rowCount, each holding "b".
                inputLabels(j) = "b"
            End If
        Next i

        AppUtilities.CommandText = "SELECT * FROM PAR_7_CONTEXT_INDICATORS ORDER BY NUMERO"
        indicatorsTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        rowCount = indicatorsTable.Rows.Count
        For i = 1 To rowCount
            ' Only the first entries, up to the number of indicator rows, are cut to 100
            ' characters. Each context label takes at most 100 characters from column 1 of its
            ' indicator row.
            inputLabels(i) = Left(inputLabels(i), 100)
            contextLabels(i) = Left(indicatorsTable.Rows(i - 1).Item(1), 100)
        Next i

        rowIndex = 0
        columnIndex = 0

        owner.chb_view.Checked = True

        rowIndex = 0
        columnIndex = 0
        ' The expert check box simply mirrors the expertMode argument.
        If expertMode = False Then
            owner.chb_expert.Checked = False
        Else
            owner.chb_expert.Checked = True
        End If
        ' The act and dec labels are left enabled and weg disabled whichever path ran.
        owner.lbl_act.Enabled = True
        owner.lbl_weg.Enabled = False
        owner.lbl_dec.Enabled = True

' Reached by normal flow as well as by the jump taken when the report step is cancelled.
cv_exit:
    End Function

End Module
