' Runs text-analysis steps that turn database tables into word counts, two-dimensional coordinates
' and grouped text files, and shows progress and result dialogs. RunScalingAnalysis reads a count
' matrix, turns it into distances between its columns, passes them to
' SimilarityAnalysis.OptimizeWeights for a two-column layout, centres that layout and writes the
' points to "matrice". CountWordFrequencies splits a text into uppercase words, counts them in a
' Scripting.Dictionary and bulk-copies them into "lista". ExportTextReport and ExportRowsToFile
' merge consecutive rows sharing a key into single lines of a file. Much of the flow depends on
' shared AppUtilities state such as LastErrorCode, FileTypeCode and CommandText, which these
' methods both read and set.
Partial Module ReportExporter2

    ''' <summary>
    ''' Column 0 of the loaded table is a label that every loop skips; columns 1 to maxcol hold the
    ''' counts. via chooses the source table, and when it equals "lemmi X preposizioni" it also
    ''' skips the word-table update further down.
    ''' </summary>
    Public Sub RunScalingAnalysis(ByRef via As String)
        'PULISCE E PREPARA INPUT

        Dim dtmatrice As New DataTable
        If via <> "lemmi X preposizioni" Then
            Dim elenco As String = Nothing
            AppUtilities.LoadColumnValues(AppUtilities.FooterText, elenco)
            dtmatrice = AppUtilities.FillDataTable(AppUtilities.FooterText)
            ' Blank cells become 0 so the sums below can add every cell; the "inputcorpo" branch
            ' gets no such pass, so its cells must already be numeric.
            For righe As Integer = 0 To dtmatrice.Rows.Count - 1
                For colonne As Integer = 1 To dtmatrice.Columns.Count - 1
                    If dtmatrice.Rows(righe)(colonne) Is DBNull.Value Then
                        dtmatrice.Rows(righe)(colonne) = 0
                    End If
                Next
            Next
        Else
            dtmatrice = AppUtilities.FillDataTable("inputcorpo")
        End If

        Dim maxrow As Integer = dtmatrice.Rows.Count
        Dim precedenteriga As Integer = maxrow - 1
        Dim maxcol As Integer = dtmatrice.Columns.Count - 1
        ' Both arrays start at zero; SOMMECOL has upper bound maxcol so columns are indexed 1 to
        ' maxcol directly, leaving index 0 unused.
        Dim SOMMERIGHE(precedenteriga) As Single
        Dim SOMMECOL(maxcol) As Single

        For r As Integer = 0 To precedenteriga
            For c As Integer = 1 To maxcol
                SOMMERIGHE(r) = SOMMERIGHE(r) + dtmatrice.Rows(r)(c)
                SOMMECOL(c) += dtmatrice.Rows(r)(c)
            Next
        Next

        'FASE 2
        Dim coseno(,) As Double
        ReDim coseno(precedenteriga, maxcol)
        'prepara matrice di coseno

        For r As Integer = 0 To precedenteriga
            For c As Integer = 1 To maxcol
                ' Rows or columns whose sum is 0 keep the ReDim default of 0 in coseno. Example:
                ' cell 4, row sum 16, column sum 4 gives 4 / (4 * 2) = 0.5.
                If SOMMERIGHE(r) <> 0 AndAlso SOMMECOL(c) <> 0 Then
                    coseno(r, c) = dtmatrice.Rows(r)(c) / (Math.Sqrt(SOMMERIGHE(r)) * Math.Sqrt(SOMMECOL(c)))
                End If
            Next
        Next

        'matrice quadrata da colonne

        Dim mtx(maxcol, maxcol) As Single

        ' Each pass adds one row's squared difference, so mtx(c, x) ends as the squared Euclidean
        ' distance between normalised columns c and x; x starts at 2, which leaves mtx(1, 1) at 0,
        ' a column's distance to itself, and mtx(c, 1) is filled by the mirror step below.
        For r As Integer = 0 To precedenteriga
            For c As Integer = 1 To maxcol
                For x As Integer = 2 To maxcol
                    mtx(c, x) += (coseno(r, c) - coseno(r, x)) ^ 2
                Next
            Next
        Next

        'fase 3

        'radice quadrata
        For r As Integer = 1 To maxcol
            ' The root applies to the whole square, so squared differences summing to 0.25 give a
            ' distance of 0.5.
            For c As Integer = 1 To maxcol
                mtx(r, c) = Math.Sqrt(mtx(r, c))
            Next
        Next

        Dim vett As Integer = 2
        Dim length As Integer = maxcol

        'matrice da analizzare
        Dim DATO(,) As Single
        ReDim DATO(length, vett)
        Dim MTXcad(,) As Single
        ReDim MTXcad(length, length)
        AppUtilities.Threshold = 0
        ' Mirroring in place keeps the upper triangle: entry (c, r) with r < c is written at pass
        ' r from mtx(r, c) before that entry changes, so the matrix ends symmetric with each lower
        ' value copied from above.
        For r As Integer = 1 To length
            For c As Integer = 1 To length
                mtx(c, r) = mtx(r, c)
            Next
        Next
        'copia la matrice da cui partire senza averla trasposta
        For r As Integer = 1 To length
            For c As Integer = 1 To length
                MTXcad(r, c) = mtx(r, c)
            Next
        Next

        ' esegue le procedure numeriche di calcolo
        SimilarityAnalysis.OptimizeWeights(length, vett, MTXcad, DATO, via)

        Dim riga As Integer = vett
        Dim unitp, unitm, unitmaxp, unitmaxm As Single ' piu, meno, unoo
        ' DATO rows 1 to length hold one point per matrix column, x in column 1 and y in column 2;
        ' seeded from row 1, the scan ends with unitmaxp and unitp as the largest and smallest x,
        ' and unitm and unitmaxm as the largest and smallest y.
        unitmaxp = DATO(1, 1)
        unitp = DATO(1, 1)
        unitm = DATO(1, 2)
        unitmaxm = DATO(1, 2)

        For r As Integer = 1 To length
            For c As Integer = 1 To riga

                If DATO(r, 1) > unitmaxp Then
                    unitmaxp = DATO(r, 1)
                End If
                If DATO(r, 1) < unitp Then
                    unitp = DATO(r, 1)
                End If
                If DATO(r, 2) > unitm Then
                    unitm = DATO(r, 2)
                End If
                If DATO(r, 2) < unitmaxm Then
                    unitmaxm = DATO(r, 2)
                End If
            Next
        Next

        Dim unitpmin, unitmmin As Single
        unitpmin = 0
        unitmmin = 0
        ' Each offset is the midpoint of its axis range, so subtracting it centres the points: x
        ' from -2 to 6 gives 6 - (8 / 2) = 2, and the shifted values run from -4 to 4.
        unitpmin = unitmaxp - ((unitmaxp - unitp) / 2)

        unitmmin = unitm - ((unitm - unitmaxm) / 2)

        For r As Integer = 1 To length
            For c As Integer = 1 To 1
                DATO(r, c) = DATO(r, c) - unitpmin
            Next
        Next

        For r As Integer = 1 To length
            For c As Integer = 2 To 2
                DATO(r, c) = DATO(r, c) - unitmmin
            Next
        Next

        Dim via0 As String = "matrice"
        AppUtilities.RunConditionalUpdate(via0)

        If via <> "lemmi X preposizioni" Then

            If AppUtilities.LevelIndex = 5 Then
                Dim viae As String = EnvironmentProbe.GetString(-354069505)
                AppUtilities.RunConditionalUpdate(viae)
                AppUtilities.ExecuteNonQuery(EnvironmentProbe.GetString(-353843088))
            End If
            If AppUtilities.IsPaused = False Then
                Dim viam As String = "parolemultidimensioni"
                AppUtilities.RunConditionalUpdate(viam)
                AppUtilities.ExecuteNonQuery(EnvironmentProbe.GetString(-354148778))
            End If
            AppUtilities.ExecuteNonQuery("listastras")

            AppUtilities.FileSizeBytes = 0
            AppUtilities.ReadFirstLong(EnvironmentProbe.GetString(-354156038), AppUtilities.FileSizeBytes)
            Dim totale As Integer = CInt(AppUtilities.FileSizeBytes)
            Dim dtparole As DataTable = AppUtilities.FillDataTable(EnvironmentProbe.GetString(-354156103))
            Dim righeparole As Integer = dtparole.Rows.Count
            ' Column 3 receives column 2 divided by the total read just above, so 5 out of 200
            ' gives 0.025; with no rows the loop does nothing.
            For r As Integer = 0 To righeparole - 1
                dtparole.Rows(r)(3) = dtparole.Rows(r)(2) / totale
            Next
            AppUtilities.ExecuteNonQuery(EnvironmentProbe.GetString(-354156174))
            AppUtilities.BulkCopyValue(dtparole, "parolemultidimensioni")

        End If

        via0 = "matrice"
        AppUtilities.RunConditionalUpdate(via0)
        AppUtilities.ExecuteNonQuery(EnvironmentProbe.GetString(-353843165))

        Dim dttabellapuntilemmi As New DataTable
        dttabellapuntilemmi.Columns.Add("Col0")
        dttabellapuntilemmi.Columns.Add("Col1")
        dttabellapuntilemmi.Columns.Add("CO.X")
        dttabellapuntilemmi.Columns.Add("CO.Y")

        Dim UHHH As String = "contents"
        Dim dt As DataTable = AppUtilities.FillDataTable(UHHH)

        Dim CC As Byte = 0
        Dim Hpl As DataRow

        ' Row xu of "contents" labels point xu + 1 of DATO, since the DataTable counts from 0 and
        ' DATO from 1, so "contents" needs at least length rows in the same order as the matrix
        ' columns.
        For xu As Integer = 0 To length - 1

            Hpl = dttabellapuntilemmi.NewRow

            Hpl("Col0") = EnvironmentProbe.GetString(-354027036)

            Hpl("Col1") = LTrim(dt.Rows(xu)(0))
            Hpl("CO.X") = DATO(xu + 1, 1)
            Hpl("CO.Y") = DATO(xu + 1, 2)

            ' After centring, a coordinate equal to its axis maximum is half the range and
            ' therefore positive, so CC stays 0 only when neither axis has any spread, for example
            ' when every point coincides; in that case nothing is written to "matrice".
            If DATO(xu + 1, 1) > 0 Or DATO(xu + 1, 2) > 0 Then
                CC = 1
            End If

            dttabellapuntilemmi.Rows.Add(Hpl)
        Next

        If CC = 0 Then
            MsgBox("Co-occurrences not present")
        Else
            AppUtilities.BulkCopyValue(dttabellapuntilemmi, "matrice")
        End If

    End Sub


    ''' <summary>
    ''' Writes one tab-separated line, via followed by the file name, to report.txt in the Documents
    ''' nlp_info folder; a name not ending in ".txt" gets via and the extension appended, so
    ''' nomefile "out" with via "A" logs "outA.txt".
    ''' </summary>
    Public Sub AppendLogLine(ByRef via As String, ByRef nomefile As String)

        Dim sPersonal As String = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\nlp_info\report.txt"
        Dim nomecompleto As String

        If Right(nomefile, 4) <> ".txt" Then
            nomecompleto = nomefile & via & ".txt"
        Else
            nomecompleto = nomefile
        End If

        If System.IO.File.Exists(sPersonal) = True Then
            System.IO.File.AppendAllText(sPersonal, String.Format("{0}{1}{2}{3}", via, vbTab, nomecompleto, Environment.NewLine))

        Else
            ' File.Create returns an open FileStream, and closing it at once releases the handle
            ' so AppendAllText can open the same file; neither call creates the nlp_info folder.
            System.IO.File.Create(sPersonal).Close()
            System.IO.File.AppendAllText(sPersonal, String.Format("{0}{1}{2}{3}", via, vbTab, nomecompleto, Environment.NewLine))
        End If

    End Sub

    ''' <summary>
    ''' Text longer than a limit picked by LastErrorCode and ColumnCount is rejected with a message
    ''' before any counting: 100000 characters for codes 8775 and 8, otherwise 2000, or 8000 when
    ''' ColumnCount is 2.
    ''' </summary>
    Public Sub CountWordFrequencies(ByRef via As String)

        Dim word As String
        Dim Lun As Single = Len(via)
        If AppUtilities.LastErrorCode = 8775 Then
            If Lun > 100000 Then
                MsgBox("Text learning limit exceeded (" & Str(Lun) & " characters) in BASIC SETTINGS Panel. Limit is: 25.000.000 characters.")
                AppUtilities.RunConditionalUpdate("lista")
                ' Only the 8775 rejection also changes LastErrorCode, setting it to 1541.
                AppUtilities.LastErrorCode = 1541
                Exit Sub
            End If
        ElseIf AppUtilities.LastErrorCode = 8 Then
            If Lun > 100000 Then
                MsgBox("Text learning limit exceeded (" & Str(Lun) & " characters) in BASIC SETTINGS Panel. Limit is: 1.000.000 characters.")
                AppUtilities.RunConditionalUpdate("lista")
                Exit Sub
            End If
        ElseIf AppUtilities.ColumnCount <> 2 Then
            If Lun > 2000 Then
                MsgBox("Text learning limit exceeded (" & Str(Lun) & " characters) in BASIC SETTINGS Panel. Limit is: 50.000 characters.")
                AppUtilities.RunConditionalUpdate("lista")
                Exit Sub
            End If
        Else
            If Lun > 8000 Then
                MsgBox("Text learning limit exceeded (" & Str(Lun) & " characters) in BASIC SETTINGS Panel. Limit is: 50.000 characters.")
                AppUtilities.RunConditionalUpdate("lista")
                Exit Sub
            End If
        End If

        ' prepara dizionario
        Dim via1 As String = via


        Dim dizio
        ' The dictionary is created late-bound through COM, so its members resolve at run time,
        ' and its keys and items come back below in insertion order.
        dizio = CreateObject("scripting.dictionary")
        dizio.removeall

        ' inizia conteggio parole
        Dim i As Integer
        'puntatore parola
        Dim numero
        Dim Lem As String
        ' Text is scanned one character at a time; DetectDelimiter sets IsConnected when the
        ' character counts as a separator, and any other character is appended to Lem, so "ab ab"
        ' with a space separator yields "AB" twice.
        For i = 1 To Len(via1)
            word = Mid(via1, i, 1)
            AppUtilities.IsConnected = False
            AppUtilities.PendingText = EnvironmentProbe.GetString(-353919301)
            AppUtilities.DetectDelimiter(word, AppUtilities.PendingText, AppUtilities.IsConnected)
            If AppUtilities.IsConnected = False Then
                Lem = Lem & word
            Else
                If Lem <> "" Then
                    If Len(Lem) > 50 Then Lem = Left(Lem, 50)
                    Lem = UCase(Lem)  ' erano in maiuscolo
                    ' Reading a missing key returns Empty, and Empty + 1 evaluates to 1, so a
                    ' first occurrence starts at 1 and each repeat adds one.
                    numero = dizio(Lem)
                    numero = numero + 1
                    CallByName(dizio, EnvironmentProbe.GetString(-354301111), CallType.Method, Lem)
                    CallByName(dizio, EnvironmentProbe.GetString(-354121116), CallType.Method, Lem, numero)
                    numero = ""
                End If
                Lem = ""
            End If
        Next

        ' The word still pending when the text ends is counted here; unlike words closed by a
        ' separator, it is uppercased without being cut to 50 characters.
        If Lem <> "" Then
            Lem = UCase(Lem)  ' erano in maiuscolo
            numero = dizio(Lem)
            numero = numero + 1
            CallByName(dizio, EnvironmentProbe.GetString(-354301111), CallType.Method, Lem)
            CallByName(dizio, EnvironmentProbe.GetString(-354121116), CallType.Method, Lem, numero)
            numero = ""
        End If

        AppUtilities.RunConditionalUpdate("lista")
        AppUtilities.CommandText = "contents"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        Dim Hd As New DataTable
        Hd.Columns.Add("frequenze")
        Hd.Columns.Add("lemmi")

        Dim contatore As Integer = 0
        Dim campi, valori

        ' keys and items return parallel arrays, so index contatore pairs each word with its
        ' count.
        campi = dizio.keys
        valori = dizio.items
        ' Do While tests before running the body, so an empty dizio adds no rows.
        Do While contatore < dizio.count
            Dim riga = Hd.NewRow
            riga("frequenze") = valori(contatore)
            riga("lemmi") = campi(contatore)
            Hd.Rows.Add(riga)
            contatore += 1
        Loop

        AppUtilities.BulkCopyValue(Hd, "lista")

        ' Once the rows are saved, a list of fewer than 20 words shows a hint chosen by
        ' FileTypeCode, except when LastErrorCode is 8775 or 877; codes outside 1 to 4 show no
        ' hint but still run the "lista" update.
        If AppUtilities.LastErrorCode <> 8775 Then ' se non è LSA
            If contatore < 20 And AppUtilities.LastErrorCode <> 877 Then ' solo se è meno di 20 lemmi e se non è text mining k
                Select Case AppUtilities.FileTypeCode
                    Case 1 : MsgBox("To switch to a higher detail level, please use a full-text document.")
                    Case 2 : MsgBox("You can create a big text using many short texts with the Improved Open Answers Socio-Semantic Analysis")
                    Case 3 : MsgBox("You can create a big text using many short texts with the APContent Socio-Semantic Analysis")
                    Case 4 : MsgBox("You can create a big text using many short texts with the Socio-Semantic Analysis of Structured Interviews")
                End Select
                AppUtilities.RunConditionalUpdate("lista")
            End If
        End If

    End Sub

    Public Function RemoveFontStyle(ByVal t1 As Font, ByVal t2 As FontStyle) As Font ' stile carattere
        ' And Not clears only the bits set in t2, so Bold Or Italic with t2 Bold leaves Italic;
        ' the result is a new Font object, separate from t1.
        Dim t3 As FontStyle = t1.Style And Not t2
        RemoveFontStyle = New Font(t1, t3)

    End Function

    Public Sub ShowStartupScreen2()

        My.Forms.ProcessingForm.StatusLabel.Text = "Processing, press SHIFT+F1 for info"
        My.Forms.ProcessingForm.Show()

    End Sub
    Public Sub CloseMainForm() ' chiude feedback "processing, please wait"
        ' Disposing releases the My.Forms default instance, so the next access in
        ' ShowStartupScreen2 builds a fresh form.
        My.Forms.ProcessingForm.Dispose()
    End Sub
    Public Sub ShowResultsView()

        Dim text0 As String = String.Empty
        ' A FileTypeCode outside 1 to 4 leaves the subheading empty.
        Select Case AppUtilities.FileTypeCode
            Case 1 : text0 = "terms prevail on the notes"
            Case 2 : text0 = "documents of each panel"
            Case 3 : text0 = "documents of each panel with characteristic terms"
            Case 4 : text0 = "documents of each panel with Characteristic terms"
        End Select

        Dim td As New SelectionDialog
        td.Text = "Produced with GALLEFEN"
        td.HeadingLabel.Text = UCase(AppUtilities.Messages(219))
        td.SubheadingLabel.Text = UCase(text0)
        td.HeadingLabel.Visible = True
        td.SubheadingLabel.Visible = True
        td.DetailLabel.Visible = False
        td.DismissButton.Visible = False
        td.ApplyButton.Visible = False
        td.ExtraButton.Visible = False
        td.HelpIcon.Visible = False
        td.MarkerBox.Visible = True
        ' The dialog is modeless, so Show returns at once, and Refresh paints it immediately
        ' instead of waiting for the message loop.
        td.Show()
        td.Refresh()

    End Sub

    Public Sub ShowSummaryView()
        Dim td As New SelectionDialog
        td.Text = "Produced with GALLEFEN"
        ' Same dialog as ShowResultsView, but the heading is hidden and message 219 moves into the
        ' subheading.
        td.SubheadingLabel.Text = UCase(AppUtilities.Messages(219))
        td.HeadingLabel.Visible = False
        td.SubheadingLabel.Visible = True
        td.DetailLabel.Visible = False
        td.DismissButton.Visible = False
        td.ApplyButton.Visible = False
        td.ExtraButton.Visible = False
        td.HelpIcon.Visible = False
        td.MarkerBox.Visible = True
        td.Show()
        td.Refresh()
    End Sub


    ''' <summary>
    ''' Column 0 of "inputsenzacopertura" is a grouping key and column 1 is text; consecutive rows
    ''' with the same key are joined into one line of "ripulito", so keys 1, 1, 2 give two lines,
    ''' the second written because its row is the last.
    ''' </summary>
    Public Sub ExportTextReport()
        'CREA UN NUOVO FILE INPUT IN CUI VENGONO CONCATENATE LE RIGHE CON LA STESSA CHIAVE


        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        AppUtilities.CommandText = "inputsenzacopertura"

        Dim uhhh As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        Dim jkk As Integer = 0


        Try
            Dim via As String = "ripulito"
            AppUtilities.DeleteFileIfExists(via)
            Dim yha As String = String.Empty
            ' iis starts at 1, so if the first row's key is not 1, the else branch writes an empty
            ' line first.
            Dim iis As Long = 1
            Using sw As New System.IO.StreamWriter(via, True)
                Dim i As Integer
                For i = 0 To uhhh.Rows.Count - 1

                    If uhhh.Rows(i).Item(0) = iis Then
                        yha += EnvironmentProbe.GetString(-354032587) & LTrim(uhhh.Rows(i).Item(1))

                        If i = uhhh.Rows.Count - 1 Then
                            yha = LTrim(yha)
                            sw.WriteLine(yha)
                            Dim ckfty3 As Integer = yha.Split(New Char() {" "c}).Length

                            ' jkk counts written lines with more than three space-separated
                            ' pieces, so "a b c d" counts; an exception ends the loop after its
                            ' message and leaves jkk at the count reached so far.
                            If ckfty3 > 3 Then jkk += 1
                        End If
                    Else
                        yha = LTrim(yha)
                        sw.WriteLine(yha)
                        Dim ckfty As Integer = yha.Split(New Char() {" "c}).Length

                        If ckfty > 3 Then jkk += 1

                        iis = uhhh.Rows(i).Item(0)
                        yha = EnvironmentProbe.GetString(-354032587) & LTrim(uhhh.Rows(i).Item(1))

                        If i = uhhh.Rows.Count - 1 Then
                            yha = LTrim(yha)
                            sw.WriteLine(yha)
                            Dim ckfty2 As Integer = yha.Split(New Char() {" "c}).Length

                            If ckfty2 > 3 Then jkk += 1
                        End If
                    End If

                Next
                sw.Close()
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
        End Try

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        ' Fewer than 501 such lines sets LastErrorCode to 1711; otherwise the code is left
        ' unchanged.
        If jkk < 501 Then
            AppUtilities.LastErrorCode = 1711
        End If

    End Sub

    ''' <summary>
    ''' Uses the same grouping as ExportTextReport but writes to "preprocessato", reading
    ''' "corpuscompleto" when eln is 0 and "corpusdep" for any other value; the pieces are not
    ''' left-trimmed before joining, and no lines are counted.
    ''' </summary>
    Public Sub ExportRowsToFile(ByRef eln As Short)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim hjb As String
        If eln = 0 Then
            AppUtilities.CommandText = "corpuscompleto"
        Else
            AppUtilities.CommandText = "corpusdep"
        End If

        Dim uhhh As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText) ' creo corpus senza cop intera

        Try
            Dim via As String = "preprocessato"
            AppUtilities.DeleteFileIfExists(via)

            hjb = String.Empty
            Dim iis As Long = 1

            Using sw As New System.IO.StreamWriter(via, True)
                Dim i As Integer
                For i = 0 To uhhh.Rows.Count - 1

                    If uhhh.Rows(i).Item(0) = iis Then
                        hjb += EnvironmentProbe.GetString(-354032587) & uhhh.Rows(i).Item(1)
                        If i = uhhh.Rows.Count - 1 Then
                            hjb = LTrim(hjb)
                            sw.WriteLine(hjb)
                        End If
                    Else
                        hjb = LTrim(hjb)
                        sw.WriteLine(hjb)
                        iis = uhhh.Rows(i).Item(0)
                        hjb = EnvironmentProbe.GetString(-354032587) & uhhh.Rows(i).Item(1)
                        If i = uhhh.Rows.Count - 1 Then
                            hjb = LTrim(hjb)
                            sw.WriteLine(hjb)
                        End If
                    End If
                Next
                sw.Close()
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
        End Try

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

End Module
