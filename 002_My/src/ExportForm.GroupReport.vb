' Handles a click on OptionsButton by exporting a report for the group number typed in
' pronuncia_group to a file the user picks, then opening that file. AppUtilities.IsDirty picks one
' of two branches, and both follow the same pattern. Each first rebuilds helper tables through
' AppUtilities: it resets a table, bulk-copies in a DataTable built from query results, counts the
' rows and rebuilds if the count is short. It then writes header lines, the group's tables and
' footer lines through one StreamWriter. The first branch prints the tables only when the value
' read into chi_quadro reaches 3.84, and can add a marked-up context section for every group. The
' other branch adds a date and domain header and prints both tables without a check, and
' pant_input shows progress throughout.
Imports System.IO
Imports Microsoft.VisualBasic.CompilerServices

Partial Public NotInheritable Class ExportForm
    Inherits Form

    ''' <summary>
    ''' Runs the whole export on the UI thread: the dialog, every query and every write happen
    ''' inline, so the form stays blocked until the file is opened. The locals below are shared by
    ''' both branches, and several are reassigned in more than one step, so check every use before
    ''' giving one a new meaning.
    ''' </summary>
    Private Sub ExportReport(sender As Object, e As EventArgs) Handles OptionsButton.Click
        ' Object so it can hold whatever type the group query's column 1 returns; it is passed to
        ' a late-bound Strings member before being printed in the group heading.
        Dim valore_gruppo As Object
        Dim testo_contesto As String
        Dim nome_dominio As String
        Dim radice_file As String
        Dim nome_base As String
        Dim nome_proposto As String
        Dim x As Integer
        ' Holds the group number as digit text inside an Object, which makes later comparisons
        ' with numbers late-bound.
        Dim labelbk As Object
        Dim codice As Object
        Dim n_righe_codici As Integer
        Dim n_righe_1 As Integer
        Dim n_righe_2 As Integer
        Dim flag_righe As Integer
        Dim n_scalare As Integer
        Dim n_righe_tabella As Integer
        Dim riga_corrente As Integer
        ' Object, so the comparisons with 3.84 below are late-bound; it is filled from
        ' AppUtilities.FileSizeBytes for the chosen group and from AppUtilities.LoadFactor in the
        ' context section.
        Dim chi_quadro As Object
        ' Flag that is 0 or 1, set from TableExists and set again inside each group loop before
        ' the group value is looked up.
        Dim tabella_presente As Short
        Dim intestazione As String
        Dim n_righe_a As Integer
        Dim ir As Integer
        Dim ic As Integer
        Dim n_righe_b As Integer
        Dim chiave As Object
        Dim n_occorrenze As Integer
        Dim elenco_parole As String
        Dim id_contesto As Object
        Dim id_contesto_2 As Object
        Dim n_parole As Integer
        Dim ip As Integer
        Dim posizione As Integer
        ' 1 when the table checked just below exists; in the context section it decides whether
        ' each word list starts with the context key.
        Dim stato As Short
        ' The chosen group number; each per-group loop in this method runs from iel_1 to iel_1, so
        ' it runs only for this one group.
        Dim iel_1 As Short
        Dim n_scalare_2 As Integer
        Dim nome_file_iel As String
        Dim csvDataTable As DataTable
        Dim dsbiel3bis As DataTable
        Dim dsbiel As DataTable
        Dim tabella_codici As DataTable
        Dim tabella_codici_2 As DataTable
        Dim dsbiel8 As DataTable
        Dim dsbiel2 As DataTable
        Dim tabella_a As DataTable
        Dim tabella_b As DataTable
        Dim csvRow As DataRow
        Dim riga_codice As DataRow
        Dim riga_lemma As DataRow
        Dim valore As String
        ' Long so that Rows.Count - 1 can be -1 for an empty result; it is narrowed with CInt only
        ' after the check that it is zero or more.
        Dim ultima_riga As Long
        ' Argument and copy-back arrays for NewLateBinding.LateGet: the True entry allows the
        ' called member to hand back a changed argument, and the code copies argomenti(0) back
        ' only when that entry is still True after the call.
        Dim argomenti As Object()
        Dim copia_indietro As Boolean()
        Dim risultato As Object
        Dim dlg_salva As SaveFileDialog

        ' The export runs only when AppUtilities.Labels(12) equals this fixed string; for any
        ' other value the handler returns without showing anything.
        If AppUtilities.Labels(12) <> EnvironmentProbe.GetString(-354346553) Then


        Else

            ' Val reads the leading number of the text and gives 0 when there is none, so "7b"
            ' yields 7. The Double is then converted to Short, which rounds halves to the nearest
            ' even number and throws OverflowException outside the Short range.
            iel_1 = Val(pronuncia_group.Text)

            stato = 0
            If AppUtilities.TableExists(EnvironmentProbe.GetString(-354110357)) = True Then
                stato = 1
            End If

            ' IsDirty False runs the export below, with its threshold check and optional context
            ' section; True runs the simpler export after Else. The same flag is read again after
            ' either export.
            If AppUtilities.IsDirty = False Then

                Windows.Forms.Cursor.Current = Cursors.WaitCursor

                ' Sets pant_input up as a wait display: the title and status come from
                ' AppUtilities.Messages (the status upper-cased), the five option controls are
                ' hidden and img_attesa is shown.
                pant_input.Text = AppUtilities.Messages(1055)
                pant_input.lbl_titolo.Text = AppUtilities.Messages(422)
                pant_input.lbl_stato.Text = UCase(AppUtilities.Messages(219))
                pant_input.lbl_titolo.Visible = True
                pant_input.lbl_stato.Visible = True
                pant_input.opz_1.Visible = False
                pant_input.opz_2.Visible = False
                pant_input.opz_3.Visible = False
                pant_input.opz_4.Visible = False
                pant_input.opz_5.Visible = False
                pant_input.img_attesa.Visible = True
                pant_input.Show()
                ' Refresh paints pant_input at once, because the code that follows keeps the UI
                ' thread busy and no paint message would be handled until it ends.
                pant_input.Refresh()

                ' Both names come from DomainName; only radice_file feeds the file name in this
                ' branch.
                radice_file = AppUtilities.DomainName
                nome_dominio = AppUtilities.DomainName
                ' The proposed name is DomainName, a fixed infix, the group number and a fixed
                ' tail. Trim removes the leading space Str puts before non-negative numbers, so
                ' group 4 contributes "4" rather than " 4". nome_proposto is then assigned twice
                ' and ends as nome_base plus one more fixed suffix.
                nome_base = radice_file & EnvironmentProbe.GetString(-354393648) & Trim(Str(iel_1)) & EnvironmentProbe.GetString(-354111582)
                nome_proposto = nome_base
                nome_proposto = nome_base & EnvironmentProbe.GetString(-354110465)

                ' The dialog opens in AppUtilities.DataFolderPath with the proposed name already
                ' filled in; its filter and title are fixed strings.
                dlg_salva = New SaveFileDialog()
                dlg_salva.FileName = nome_proposto
                dlg_salva.Filter = EnvironmentProbe.GetString(-354109448)
                dlg_salva.Title = EnvironmentProbe.GetString(-354109545)
                dlg_salva.InitialDirectory = AppUtilities.DataFolderPath
                ' Cancelling, or confirming with no name, closes pant_input and returns before any
                ' table is reset or any file is touched. Or evaluates both sides, so FileName is
                ' read even after a cancel, which does no harm.
                If dlg_salva.ShowDialog() <> Windows.Forms.DialogResult.OK Or dlg_salva.FileName = String.Empty Then
                    pant_input.Close()
                    Exit Sub
                End If
                nome_file_iel = dlg_salva.FileName
                ' Deletes any existing file at the chosen path first, so the StreamWriter, which
                ' opens in append mode, starts on an empty file rather than adding to old content.
                AppUtilities.DeleteFileIfExists(nome_file_iel)

                ' Everything in the report goes through fileReader5. The Using block disposes it
                ' even if a query or conversion throws partway through, which leaves a partial
                ' report on disk.
                Using fileReader5 As New StreamWriter(dlg_salva.FileName, True)

                    ' The table named here is the one bulk-copied into below and passed to
                    ' RunConditionalUpdate again at the end of the context section; this call and
                    ' the command after it run before the table is filled.
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353957599))
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354340956)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    ' Seven text columns. Rows are collected in memory and sent in a single bulk
                    ' copy after the loop, so nothing reaches the database while rows are being
                    ' built.
                    csvDataTable = New DataTable()
                    csvDataTable.Columns.Add(EnvironmentProbe.GetString(-353977346))
                    csvDataTable.Columns.Add(EnvironmentProbe.GetString(-354341065))
                    csvDataTable.Columns.Add(EnvironmentProbe.GetString(-354079288))
                    csvDataTable.Columns.Add(EnvironmentProbe.GetString(-353977470))
                    csvDataTable.Columns.Add(EnvironmentProbe.GetString(-353977462))
                    csvDataTable.Columns.Add(EnvironmentProbe.GetString(-353931662))
                    csvDataTable.Columns.Add(EnvironmentProbe.GetString(-353904405))
                    ' The range is iel_1 To iel_1, so the body runs exactly once, with x equal to
                    ' the chosen group.
                    For x = iel_1 To iel_1
                        ' Trim(Str(x)) yields only digits and a possible minus sign, so the four
                        ' places where labelbk is spliced into the command add no other
                        ' characters.
                        labelbk = Trim(Str(x))
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354341063) + labelbk + EnvironmentProbe.GetString(-354341134) + labelbk + EnvironmentProbe.GetString(-354341211) + labelbk + EnvironmentProbe.GetString(-354348577) + labelbk + EnvironmentProbe.GetString(-354105510)
                        dsbiel3bis = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        ' Adds one CSV row per result row; an empty result adds none, and the bulk
                        ' copy then writes nothing.
                        For _rowIndex = 0 To dsbiel3bis.Rows.Count - 1

                            csvRow = csvDataTable.NewRow()

                            ' labelbk is a String inside an Object, so < 10 is late-bound and
                            ' converts it to a number: "4" takes the first fixed prefix and "12"
                            ' the second. Both branches then append labelbk through the same
                            ' format string.
                            If labelbk < 10 Then
                                csvRow(EnvironmentProbe.GetString(-353977346)) = EnvironmentProbe.GetString(-354348669) & String.Format(EnvironmentProbe.GetString(-353977797), labelbk)
                            Else
                                csvRow(EnvironmentProbe.GetString(-353977346)) = EnvironmentProbe.GetString(-353933069) & String.Format(EnvironmentProbe.GetString(-353977797), labelbk)
                            End If

                            ' The second column gets the same fixed string on every row.
                            csvRow(EnvironmentProbe.GetString(-354341065)) = EnvironmentProbe.GetString(-353943629)

                            csvRow(EnvironmentProbe.GetString(-354079288)) = dsbiel3bis.Rows(_rowIndex).Item(0)
                            csvRow(EnvironmentProbe.GetString(-353977470)) = dsbiel3bis.Rows(_rowIndex).Item(1)
                            csvRow(EnvironmentProbe.GetString(-353977462)) = dsbiel3bis.Rows(_rowIndex).Item(2)
                            csvRow(EnvironmentProbe.GetString(-353931662)) = dsbiel3bis.Rows(_rowIndex).Item(3)
                            ' Result column 2 divided by column 3 using late-bound /, which
                            ' divides as floating point even for integer values, so 6 and 4 give
                            ' 1.5.
                            csvRow(EnvironmentProbe.GetString(-353904405)) = dsbiel3bis.Rows(_rowIndex).Item(2) / dsbiel3bis.Rows(_rowIndex).Item(3)

                            csvDataTable.Rows.Add(csvRow)

                        Next
                    Next

                    ' The bulk copy fills the table reset above, and two fixed commands follow.
                    ' LastErrorCode is read only after those commands, so its value reflects
                    ' whatever the calls leave behind.
                    AppUtilities.BulkCopyValue(csvDataTable, EnvironmentProbe.GetString(-353957599))
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354387237)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354387298)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    ' The code table is built only when LastErrorCode is not 45; with 45 the
                    ' method goes straight on to the steps after this block.
                    If AppUtilities.LastErrorCode <> 45 Then
                        ' Resets and recreates the code table, then fills it with one row for each
                        ' index from 1 to FileIndex; if FileIndex is below 1 the loop adds no
                        ' rows.
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354131812))
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354386472)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        tabella_codici = New DataTable()
                        tabella_codici.Columns.Add(EnvironmentProbe.GetString(-354028210))
                        tabella_codici.Columns.Add(EnvironmentProbe.GetString(-354386518))
                        ' The loop variable is the code index here, not a row position.
                        For _rowIndex = 1 To AppUtilities.FileIndex
                            riga_codice = tabella_codici.NewRow()
                            ' Indices below 10 get a fixed prefix and the rest are used as they
                            ' are, so 3 and 12 give a prefixed code and a bare code. The same rule
                            ' recurs in every later step that builds codice or suffisso.
                            If _rowIndex < 10 Then
                                codice = EnvironmentProbe.GetString(-354053509) & Format(Trim(Str(_rowIndex)))
                            Else
                                codice = Format(Trim(Str(_rowIndex)))
                            End If
                            ' The first column is another fixed prefix followed by the code; the
                            ' second is the first column returned by the query built around the
                            ' code.
                            riga_codice(EnvironmentProbe.GetString(-354028210)) = EnvironmentProbe.GetString(-354121708) & codice
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354386619) + codice + EnvironmentProbe.GetString(-354029258)
                            ' valore is reset before each lookup, so if QueryFirstColumn assigns
                            ' nothing the row gets an empty string instead of the previous index's
                            ' value.
                            valore = String.Empty
                            AppUtilities.QueryFirstColumn(AppUtilities.CommandText, valore)
                            riga_codice(EnvironmentProbe.GetString(-354386518)) = valore
                            tabella_codici.Rows.Add(riga_codice)
                        Next
                        AppUtilities.BulkCopyValue(tabella_codici, EnvironmentProbe.GetString(-354131812))
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354129866)
                        ' FileSizeBytes is a shared AppUtilities field used here only as an output
                        ' slot for counts. It is set to 0 before each call, so a call that assigns
                        ' nothing reads as 0 rather than as an older count.
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        n_righe_codici = CInt(AppUtilities.FileSizeBytes)
                        ' If the table holds fewer rows than FileIndex (6 rows for FileIndex 8,
                        ' say), it is reset and refilled using the alternative lookup query for
                        ' each code; the rebuilt count is not checked again.
                        If n_righe_codici < AppUtilities.FileIndex Then
                            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354131812))
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354386472)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            tabella_codici_2 = New DataTable()
                            tabella_codici_2.Columns.Add(EnvironmentProbe.GetString(-354028210))
                            tabella_codici_2.Columns.Add(EnvironmentProbe.GetString(-354386518))
                            For _rowIndex = 1 To AppUtilities.FileIndex
                                riga_codice = tabella_codici_2.NewRow()
                                If _rowIndex < 10 Then
                                    codice = EnvironmentProbe.GetString(-354053509) & Format(Trim(Str(_rowIndex)))
                                Else
                                    codice = Format(Trim(Str(_rowIndex)))
                                End If
                                riga_codice(EnvironmentProbe.GetString(-354028210)) = EnvironmentProbe.GetString(-354121708) & codice
                                ' The only difference from the first fill is this lookup command;
                                ' the code and row layout are built the same way.
                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354386786) + codice + EnvironmentProbe.GetString(-354029258)
                                valore = String.Empty
                                AppUtilities.QueryFirstColumn(AppUtilities.CommandText, valore)
                                riga_codice(EnvironmentProbe.GetString(-354386518)) = valore
                                tabella_codici_2.Rows.Add(riga_codice)
                            Next
                            AppUtilities.BulkCopyValue(tabella_codici_2, EnvironmentProbe.GetString(-354131812))
                        End If
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354385981)
                        AppUtilities.FileSizeBytes = 0
                        ' These two counts use CountRows rather than the scalar read above;
                        ' n_righe_2 and flag_righe are set only when the first count is positive.
                        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        n_righe_1 = CInt(AppUtilities.FileSizeBytes)
                        If n_righe_1 > 0 Then
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354388513)
                            AppUtilities.FileSizeBytes = 0
                            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                            n_righe_2 = CInt(AppUtilities.FileSizeBytes)
                            flag_righe = 1
                        End If
                    End If

                    ' Both outcomes of the error check continue from here: one fixed command, a
                    ' scalar read into n_scalare, and a query that splices in FileIndex four
                    ' times, whose rows go to dsbiel.
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354386072)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354136050)
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    n_scalare = CInt(AppUtilities.FileSizeBytes)
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354386287) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354386253) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354386338) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354386313) & Trim(Str(AppUtilities.FileIndex))
                    dsbiel = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    n_righe_tabella = dsbiel.Rows.Count
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354144532)
                    n_scalare_2 = 0
                    ' n_scalare_2 itself is the output slot, so it is zeroed first for the same
                    ' reason as FileSizeBytes.
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, n_scalare_2)

                    ' This loop also runs once, for the chosen group; inside it _rowIndex is the
                    ' group number.
                    For _rowIndex = iel_1 To iel_1
                        riga_corrente = _rowIndex
                        ' Concatenating riga_corrente with & gives its digits with no leading
                        ' space, unlike Str. The value read from the second column ends up in
                        ' chi_quadro.
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354393242) & riga_corrente & EnvironmentProbe.GetString(-354076082)
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.ReadSecondColumnLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        chi_quadro = AppUtilities.FileSizeBytes
                        tabella_presente = 0
                        ' The group value is looked up only when the code table exists; otherwise
                        ' valore_gruppo keeps whatever it already held.
                        If AppUtilities.TableExists(EnvironmentProbe.GetString(-354131812)) = True Then
                            tabella_presente = 1
                        End If
                        If tabella_presente = 1 Then
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354388513)
                            dsbiel8 = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            ' The caption of the first column of this result picks which query
                            ' variant reads the group value, so the lookup follows the column
                            ' layout the code table currently has.
                            intestazione = dsbiel8.Columns(0).Caption
                            If _rowIndex < 10 Then
                                codice = EnvironmentProbe.GetString(-354053509) & Format(Trim(Str(_rowIndex)))
                            Else
                                codice = Format(Trim(Str(_rowIndex)))
                            End If
                            If intestazione = EnvironmentProbe.GetString(-354028210) Then
                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354393286) + codice + EnvironmentProbe.GetString(-354393453)
                            Else
                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354393416) + codice + EnvironmentProbe.GetString(-354029474)
                            End If
                            dsbiel2 = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            ' The group value is column 1 of the last row returned; a group with
                            ' no row leaves it unset, as a missing table does.
                            ultima_riga = dsbiel2.Rows.Count - 1
                            If ultima_riga >= 0 Then valore_gruppo = dsbiel2.Rows(CInt(ultima_riga)).Item(1)
                        End If
                        ' Three fixed lines open the group block, before its heading.
                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354110589))
                        fileReader5.WriteLine(EnvironmentProbe.GetString(-353528559))
                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354110956))
                        argomenti = New Object() {valore_gruppo}
                        copia_indietro = New Boolean() {True}
                        ' Calls a Microsoft.VisualBasic.Strings member by the name held in the
                        ' fixed string, passing valore_gruppo; risultato is what gets printed. If
                        ' the runtime reports the argument as copied back, valore_gruppo takes the
                        ' returned value.
                        risultato = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetString(-354037125), argomenti, Nothing, Nothing, copia_indietro)
                        If copia_indietro(0) Then
                            valore_gruppo = argomenti(0)
                        End If
                        ' The heading uses Str, so group 3 appears as " 3" with a leading space,
                        ' and risultato sits between fixed strings.
                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354393582) & Str(_rowIndex) & EnvironmentProbe.GetString(-354393541) & risultato & EnvironmentProbe.GetString(-354392602))
                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354111763))

                        ' At 3.84 or more the group gets both tables; below that it gets only two
                        ' fixed lines. The comparison is late-bound on the Object, so a read of 3
                        ' prints the short form and a read of 4 prints the tables.
                        If chi_quadro >= 3.84 Then
                            fileReader5.WriteLine(EnvironmentProbe.GetString(-354114162))
                            fileReader5.WriteLine(EnvironmentProbe.GetString(-354392577))
                            fileReader5.WriteLine(EnvironmentProbe.GetString(-354117011))
                            If _rowIndex < 10 Then
                                codice = EnvironmentProbe.GetString(-354053509) & Format(Trim(Str(_rowIndex)))
                            Else
                                codice = Format(Trim(Str(_rowIndex)))
                            End If
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354392714) + codice + EnvironmentProbe.GetString(-354392954)
                            ' Table a prints result columns 2 through 5 of each row, one line per
                            ' cell between fixed strings, followed by a fixed line after each row;
                            ' columns 0 and 1 are read but not printed.
                            tabella_a = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            n_righe_a = tabella_a.Rows.Count
                            ' The loops count from 1, so rows are read at ir - 1; an empty result
                            ' prints only the fixed lines around the table.
                            For ir = 1 To n_righe_a
                                For ic = 2 To 5
                                    ' A cell containing the marker string is parsed with CDbl,
                                    ' which follows the current culture, and written back with
                                    ' Str, which always uses a period as decimal separator and
                                    ' puts a space before non-negative values. Any other cell is
                                    ' written as trimmed text. CDbl throws InvalidCastException if
                                    ' a marked cell is not a number.
                                    If InStr(1, CStr(tabella_a.Rows(ir - 1)(ic)), EnvironmentProbe.GetString(-354028885)) > 0 Then
                                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354116584) & Str(CDbl(Trim(CStr(tabella_a.Rows(ir - 1)(ic))))) & EnvironmentProbe.GetString(-354114389))
                                    Else
                                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354116584) & Trim(CStr(tabella_a.Rows(ir - 1)(ic))) & EnvironmentProbe.GetString(-354114389))
                                    End If
                                Next
                                fileReader5.WriteLine(EnvironmentProbe.GetString(-354115639))
                            Next
                            ' Fixed lines close table a and separate it from table b.
                            fileReader5.WriteLine(EnvironmentProbe.GetString(-354115623))
                            fileReader5.WriteLine(EnvironmentProbe.GetString(-354113641))
                            fileReader5.WriteLine(EnvironmentProbe.GetString(-354111763))
                            fileReader5.WriteLine(EnvironmentProbe.GetString(-354111763))
                            If _rowIndex < 10 Then
                                codice = EnvironmentProbe.GetString(-354053509) & Format(Trim(Str(_rowIndex)))
                            Else
                                codice = Format(Trim(Str(_rowIndex)))
                            End If
                            ' Table b's query combines the group code, FileIndex twice and the
                            ' group number.
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354392919) + codice + EnvironmentProbe.GetString(-354392244) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.GetString(-354392268) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.GetString(-354349024) + Trim(Str(_rowIndex)) + EnvironmentProbe.GetString(-354392366)
                            tabella_b = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            n_righe_b = tabella_b.Rows.Count
                            ' Table b uses the same framing lines as table a except for its title
                            ' line, and prints columns 0 through 3 with the same cell rule.
                            fileReader5.WriteLine(EnvironmentProbe.GetString(-354114162))
                            fileReader5.WriteLine(EnvironmentProbe.GetString(-354392444))
                            fileReader5.WriteLine(EnvironmentProbe.GetString(-354117011))
                            For ir = 1 To n_righe_b
                                For ic = 0 To 3
                                    If InStr(1, CStr(tabella_b.Rows(ir - 1)(ic)), EnvironmentProbe.GetString(-354028885)) > 0 Then
                                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354116584) & Str(CDbl(Trim(CStr(tabella_b.Rows(ir - 1)(ic))))) & EnvironmentProbe.GetString(-354114389))
                                    Else
                                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354116584) & Trim(CStr(tabella_b.Rows(ir - 1)(ic))) & EnvironmentProbe.GetString(-354114389))
                                    End If
                                Next
                                fileReader5.WriteLine(EnvironmentProbe.GetString(-354115639))
                            Next
                            fileReader5.WriteLine(EnvironmentProbe.GetString(-354115623))
                            fileReader5.WriteLine(EnvironmentProbe.GetString(-354113641))
                            fileReader5.WriteLine(EnvironmentProbe.GetString(-354111763))
                        Else
                            ' Below the threshold the group block ends with these two fixed lines
                            ' and no tables.
                            fileReader5.WriteLine(EnvironmentProbe.GetString(-354392545))
                            fileReader5.WriteLine(EnvironmentProbe.GetString(-354111763))
                        End If
                    Next

                    ' The context section is written only when BatchSize is 5 or 0. It covers
                    ' every group from 1 to FileIndex, not just the chosen one.
                    If AppUtilities.BatchSize = 5 Or AppUtilities.BatchSize = 0 Then
                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354110956))
                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354391677))
                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354111763))
                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354391621))
                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354110956))
                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354111928))
                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354110956))
                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354111971))
                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354110956))
                        For _rowIndex = 1 To AppUtilities.FileIndex
                            fileReader5.WriteLine(EnvironmentProbe.GetString(-354110956))
                            ' Each group heading is built with Str, so group 5 appears as " 5".
                            fileReader5.WriteLine(EnvironmentProbe.GetString(-354393582) & Str(_rowIndex) & EnvironmentProbe.GetString(-354030526))
                            fileReader5.WriteLine(EnvironmentProbe.GetString(-354111763))
                            riga_corrente = _rowIndex
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354391758) & riga_corrente & EnvironmentProbe.GetString(-354033111)
                            AppUtilities.LoadFactor = 0
                            ' This pass reads its value through ReadFirstSingle into LoadFactor,
                            ' not through the second-column read used for the chosen group above.
                            ' The same 3.84 cut applies, and a group below it gets only its
                            ' heading.
                            AppUtilities.ReadFirstSingle(AppUtilities.CommandText, AppUtilities.LoadFactor)
                            chi_quadro = AppUtilities.LoadFactor
                            If chi_quadro >= 3.84 Then
                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354391828) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354391964) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354349024) & Trim(Str(_rowIndex)) & EnvironmentProbe.GetString(-354391066)
                                Dim tabella_contesti As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                                ' Each row of tabella_contesti is one context: column 1 is the
                                ' key, column 2 the id, column 3 the text, and column 0 a value
                                ' printed after formatting.
                                For ix As Integer = 0 To tabella_contesti.Rows.Count - 1
                                    chiave = tabella_contesti.Rows(ix)(1)
                                    ' The key is concatenated with an empty string, which turns it
                                    ' into text for the command.
                                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354110229) & chiave & ""
                                    Dim tabella_parole As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                                    n_occorrenze = tabella_parole.Rows.Count
                                    Dim suffisso As String
                                    Dim tabella_lemmi As DataTable
                                    If stato = 1 Then
                                        ' When stato is 1 the list starts with a fixed string and
                                        ' the trimmed key; otherwise it starts empty.
                                        elenco_parole = EnvironmentProbe.GetString(-354119278) & Trim(CStr(chiave))
                                    Else
                                        elenco_parole = String.Empty
                                    End If
                                    For ic = 1 To n_occorrenze
                                        ' Every word is preceded by the separator, so with an
                                        ' empty start and the words w1 and w2 the list reads
                                        ' separator, w1, separator, w2.
                                        elenco_parole = elenco_parole & EnvironmentProbe.GetString(-354099142) & tabella_parole.Rows(ic - 1)(EnvironmentProbe.GetString(-354079288)).ToString()
                                    Next
                                    id_contesto = tabella_contesti.Rows(ix)(2)
                                    testo_contesto = CStr(tabella_contesti.Rows(ix)(3))
                                    fileReader5.WriteLine(EnvironmentProbe.GetString(-354119252) & elenco_parole & EnvironmentProbe.GetString(-354119346))
                                    fileReader5.WriteLine(EnvironmentProbe.GetString(-354110956))
                                    ' Column 0 is formatted with a fixed pattern, then each
                                    ' occurrence of the marker string is replaced with another
                                    ' fixed string before printing.
                                    fileReader5.WriteLine(EnvironmentProbe.GetString(-354119331) & Replace(Format(tabella_contesti.Rows(ix)(0), EnvironmentProbe.GetString(-354093154)), EnvironmentProbe.GetString(-354028885), EnvironmentProbe.GetString(-354028877)) & EnvironmentProbe.GetString(-354079796))
                                    fileReader5.WriteLine(EnvironmentProbe.GetString(-354110956))
                                    fileReader5.WriteLine(EnvironmentProbe.GetString(-354110956))
                                    id_contesto_2 = id_contesto
                                    ' suffisso follows the same below-10 prefix rule as codice,
                                    ' but without the Format call.
                                    If _rowIndex < 10 Then
                                        suffisso = EnvironmentProbe.GetString(-354053509) & Trim(Str(_rowIndex))
                                    Else
                                        suffisso = Trim(Str(_rowIndex))
                                    End If
                                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354391151) & suffisso & EnvironmentProbe.GetString(-354391313) & id_contesto_2 & EnvironmentProbe.GetString(-353981622)
                                    ' Each row of tabella_lemmi is one lemma for this context:
                                    ' column 0 is the text to look for and column 1 the value that
                                    ' chooses its markup.
                                    tabella_lemmi = AppUtilities.FillDataTable(AppUtilities.CommandText)
                                    n_parole = tabella_lemmi.Rows.Count
                                    For ip = 1 To n_parole
                                        posizione = 0
                                        ' Each lemma is searched for repeatedly, and each hit is
                                        ' wrapped in markup until the search finds nothing more.
                                        Do
                                            riga_lemma = tabella_lemmi.Rows(ip - 1)
                                            argomenti = New Object() {riga_lemma(0)}
                                            copia_indietro = New Boolean() {True}
                                            risultato = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetString(-354037125), argomenti, Nothing, Nothing, copia_indietro)
                                            If copia_indietro(0) Then
                                                riga_lemma(0) = argomenti(0)
                                            End If
                                            ' The upper-cased context and risultato are both
                                            ' padded with the same delimiter string, so only whole
                                            ' delimited tokens match, including the first and
                                            ' last. If the delimiter is d characters long, a hit
                                            ' at padded position p means the word starts at
                                            ' position p of the unpadded text. The text is
                                            ' upper-cased again on each pass, so the search sees
                                            ' markup already inserted, and each search starts one
                                            ' past the previous hit.
                                            posizione = InStr(posizione + 1, EnvironmentProbe.GetString(-354032587) & UCase(testo_contesto) & EnvironmentProbe.GetString(-354032587), CStr(EnvironmentProbe.GetString(-354032587) & risultato & EnvironmentProbe.GetString(-354032587)))
                                            If posizione > 0 Then
                                                ' A lemma whose column 1 is 3.84 or more gets one
                                                ' opening string, a lower one gets the other; both
                                                ' use the same closing string.
                                                If tabella_lemmi.Rows(ip - 1)(1) >= 3.84 Then
                                                    ' The splice keeps the original casing: the text
                                                    ' before the hit, the opening string, Len(lemma)
                                                    ' characters from the hit, the closing string, then
                                                    ' the rest. The length is taken from column 0 of the
                                                    ' lemma row, not from risultato.
                                                    testo_contesto = Strings.Left(testo_contesto, posizione - 1) & EnvironmentProbe.GetString(-354110160) & Mid(testo_contesto, posizione, Len(tabella_lemmi.Rows(ip - 1)(0))) & EnvironmentProbe.GetString(-354110256) & Mid(testo_contesto, posizione + Len(tabella_lemmi.Rows(ip - 1)(0)))
                                                Else
                                                    testo_contesto = Strings.Left(testo_contesto, posizione - 1) & EnvironmentProbe.GetString(-353981572) & Mid(testo_contesto, posizione, Len(tabella_lemmi.Rows(ip - 1)(0))) & EnvironmentProbe.GetString(-354110256) & Mid(testo_contesto, posizione + Len(tabella_lemmi.Rows(ip - 1)(0)))
                                                End If
                                            End If
                                        Loop Until posizione = 0
                                    Next
                                    ' The per-context tables are disposed once the text is marked
                                    ' up; tabella_contesti is disposed after its loop.
                                    tabella_parole.Dispose()
                                    tabella_lemmi.Dispose()
                                    ' The marked-up text goes through CleanText, then is written
                                    ' between a fixed opening line and the closing string used for
                                    ' the markup.
                                    AppUtilities.CleanText(testo_contesto)
                                    fileReader5.WriteLine(EnvironmentProbe.GetString(-354119576))
                                    fileReader5.WriteLine(testo_contesto)
                                    fileReader5.WriteLine(EnvironmentProbe.GetString(-354110256))
                                    fileReader5.WriteLine(EnvironmentProbe.GetString(-354110956))
                                    fileReader5.WriteLine(EnvironmentProbe.GetString(-354110956))
                                Next
                                tabella_contesti.Dispose()
                            End If
                        Next
                        ' After all groups, the table name used for the CSV rows at the start is
                        ' passed to RunConditionalUpdate again.
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353957599))
                    End If

                    ' Closing lines of the report; FileClose(3) acts on VB runtime file number 3,
                    ' which is separate from fileReader5.
                    fileReader5.WriteLine(EnvironmentProbe.GetString(-354111763))
                    fileReader5.WriteLine(EnvironmentProbe.GetString(-354119672))
                    FileClose(3)
                    pant_input.Close()
                    ' fileReader5 is closed before Process.Start so its buffered text is on disk
                    ' when the file is opened; the Dispose at End Using on the closed writer does
                    ' nothing further.
                    fileReader5.Close()
                    Process.Start(dlg_salva.FileName)
                End Using

                ' The cursor goes back to Default only when the Using block completes normally.
                Windows.Forms.Cursor.Current = Cursors.Default

            Else
                ' With IsDirty True, the same table preparation runs with this branch's own tables
                ' and queries, and both tables are printed for the chosen group with no threshold
                ' and no context section.
                Windows.Forms.Cursor.Current = Cursors.WaitCursor

                pant_input.Text = AppUtilities.Messages(1059)
                pant_input.lbl_titolo.Text = AppUtilities.Messages(422)
                pant_input.lbl_stato.Text = UCase(AppUtilities.Messages(219))
                pant_input.lbl_titolo.Visible = True
                pant_input.lbl_stato.Visible = True
                pant_input.opz_1.Visible = False
                pant_input.opz_2.Visible = False
                pant_input.opz_3.Visible = False
                pant_input.opz_4.Visible = False
                pant_input.opz_5.Visible = False
                pant_input.img_attesa.Visible = True
                ' Unlike the other branch, pant_input is shown without a Refresh call.
                pant_input.Show()

                nome_dominio = AppUtilities.DomainName
                radice_file = AppUtilities.DomainName
                ' This file name uses FileIndex where the other branch uses the chosen group, and
                ' a different fixed infix.
                nome_base = radice_file & EnvironmentProbe.GetString(-353528620) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354111582)
                nome_proposto = nome_base & EnvironmentProbe.GetString(-354110465)

                Dim dlg_salva_2 As SaveFileDialog = New SaveFileDialog()
                dlg_salva_2.FileName = nome_proposto
                dlg_salva_2.Filter = EnvironmentProbe.GetString(-354109448)
                dlg_salva_2.Title = EnvironmentProbe.GetString(-354109545)
                dlg_salva_2.InitialDirectory = AppUtilities.DataFolderPath
                ' Cancelling or giving no name closes pant_input and returns before anything is
                ' deleted or written, as in the other branch.
                If dlg_salva_2.ShowDialog() <> Windows.Forms.DialogResult.OK Or dlg_salva_2.FileName = String.Empty Then
                    pant_input.Close()
                    Exit Sub
                End If
                nome_file_iel = dlg_salva_2.FileName
                ' Deleting first and then appending gives an empty starting file here too.
                AppUtilities.DeleteFileIfExists(nome_file_iel)

                Using fileReader5 As New StreamWriter(dlg_salva_2.FileName, True)

                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353957599))
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354340956)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    csvDataTable = New DataTable()
                    csvDataTable.Columns.Add(EnvironmentProbe.GetString(-353977346))
                    csvDataTable.Columns.Add(EnvironmentProbe.GetString(-354341065))
                    csvDataTable.Columns.Add(EnvironmentProbe.GetString(-354079288))
                    csvDataTable.Columns.Add(EnvironmentProbe.GetString(-353977470))
                    csvDataTable.Columns.Add(EnvironmentProbe.GetString(-353977462))
                    csvDataTable.Columns.Add(EnvironmentProbe.GetString(-353931662))
                    csvDataTable.Columns.Add(EnvironmentProbe.GetString(-353904405))
                    For x = iel_1 To iel_1
                        labelbk = Trim(Str(x))
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354341063) + labelbk + EnvironmentProbe.GetString(-354341134) + labelbk + EnvironmentProbe.GetString(-354341211) + labelbk + EnvironmentProbe.GetString(-354348577) + labelbk + EnvironmentProbe.GetString(-354105510)
                        dsbiel3bis = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        For _rowIndex = 0 To dsbiel3bis.Rows.Count - 1

                            csvRow = csvDataTable.NewRow()

                            If labelbk < 10 Then
                                csvRow(EnvironmentProbe.GetString(-353977346)) = EnvironmentProbe.GetString(-354348669) & String.Format(EnvironmentProbe.GetString(-353977797), labelbk)
                            Else
                                csvRow(EnvironmentProbe.GetString(-353977346)) = EnvironmentProbe.GetString(-353933069) & String.Format(EnvironmentProbe.GetString(-353977797), labelbk)
                            End If

                            csvRow(EnvironmentProbe.GetString(-354341065)) = EnvironmentProbe.GetString(-353943629)

                            csvRow(EnvironmentProbe.GetString(-354079288)) = dsbiel3bis.Rows(_rowIndex).Item(0)
                            csvRow(EnvironmentProbe.GetString(-353977470)) = dsbiel3bis.Rows(_rowIndex).Item(1)
                            csvRow(EnvironmentProbe.GetString(-353977462)) = dsbiel3bis.Rows(_rowIndex).Item(2)
                            csvRow(EnvironmentProbe.GetString(-353931662)) = dsbiel3bis.Rows(_rowIndex).Item(3)
                            csvRow(EnvironmentProbe.GetString(-353904405)) = dsbiel3bis.Rows(_rowIndex).Item(2) / dsbiel3bis.Rows(_rowIndex).Item(3)

                            csvDataTable.Rows.Add(csvRow)

                        Next
                    Next

                    ' Here LastErrorCode is checked right after the bulk copy as well, to reset
                    ' one more table before the two fixed commands run; it is checked again after
                    ' them.
                    AppUtilities.BulkCopyValue(csvDataTable, EnvironmentProbe.GetString(-353957599))
                    If AppUtilities.LastErrorCode <> 45 Then
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354347481))
                    End If
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354387237)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354387298)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    If AppUtilities.LastErrorCode <> 45 Then
                        ' The build, count and rebuild steps match the other branch, but they use
                        ' the table named here and this branch's own count queries; the
                        ' 1-to-FileIndex loop and the below-10 rule are unchanged.
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354347481))
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354391388)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        tabella_codici = New DataTable()
                        tabella_codici.Columns.Add(EnvironmentProbe.GetString(-354028210))
                        tabella_codici.Columns.Add(EnvironmentProbe.GetString(-354386518))
                        For _rowIndex = 1 To AppUtilities.FileIndex
                            riga_codice = tabella_codici.NewRow()
                            If _rowIndex < 10 Then
                                codice = EnvironmentProbe.GetString(-354053509) & Format(Trim(Str(_rowIndex)))
                            Else
                                codice = Format(Trim(Str(_rowIndex)))
                            End If
                            riga_codice(EnvironmentProbe.GetString(-354028210)) = EnvironmentProbe.GetString(-354121708) & codice
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354386619) + codice + EnvironmentProbe.GetString(-354029258)
                            valore = String.Empty
                            AppUtilities.QueryFirstColumn(AppUtilities.CommandText, valore)
                            riga_codice(EnvironmentProbe.GetString(-354386518)) = valore
                            tabella_codici.Rows.Add(riga_codice)
                        Next
                        AppUtilities.BulkCopyValue(tabella_codici, EnvironmentProbe.GetString(-354347481))
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354391440)
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        n_righe_codici = CInt(AppUtilities.FileSizeBytes)
                        If n_righe_codici < AppUtilities.FileIndex Then
                            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354347481))
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354391388)
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                            tabella_codici_2 = New DataTable()
                            tabella_codici_2.Columns.Add(EnvironmentProbe.GetString(-354028210))
                            tabella_codici_2.Columns.Add(EnvironmentProbe.GetString(-354386518))
                            For _rowIndex = 1 To AppUtilities.FileIndex
                                riga_codice = tabella_codici_2.NewRow()
                                If _rowIndex < 10 Then
                                    codice = EnvironmentProbe.GetString(-354053509) & Format(Trim(Str(_rowIndex)))
                                Else
                                    codice = Format(Trim(Str(_rowIndex)))
                                End If
                                riga_codice(EnvironmentProbe.GetString(-354028210)) = EnvironmentProbe.GetString(-354121708) & codice
                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354386786) + codice + EnvironmentProbe.GetString(-354029258)
                                valore = String.Empty
                                AppUtilities.QueryFirstColumn(AppUtilities.CommandText, valore)
                                riga_codice(EnvironmentProbe.GetString(-354386518)) = valore
                                tabella_codici_2.Rows.Add(riga_codice)
                            Next
                            AppUtilities.BulkCopyValue(tabella_codici_2, EnvironmentProbe.GetString(-354347481))
                        End If
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354391526)
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        n_righe_1 = CInt(AppUtilities.FileSizeBytes)
                        If n_righe_1 > 0 Then
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354390717)
                            AppUtilities.FileSizeBytes = 0
                            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                            n_righe_2 = CInt(AppUtilities.FileSizeBytes)
                            flag_righe = 1
                        End If
                    End If

                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354386072)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354341496)
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    n_scalare = CInt(AppUtilities.FileSizeBytes)
                    ' The query splices in FileIndex four times, as in the other branch, with
                    ' different fixed parts.
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354342013) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354390659) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354386338) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354390758) & Trim(Str(AppUtilities.FileIndex))
                    dsbiel = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    n_righe_tabella = dsbiel.Rows.Count

                    fileReader5.WriteLine(EnvironmentProbe.GetString(-354110589))
                    fileReader5.WriteLine(EnvironmentProbe.GetString(-354390822))
                    fileReader5.WriteLine(EnvironmentProbe.GetString(-354110956))
                    ' The header records the current date and time from Today and TimeOfDay, both
                    ' formatted by the current culture, followed by nome_dominio between fixed
                    ' strings.
                    fileReader5.WriteLine(EnvironmentProbe.GetString(-354110874) & Today & EnvironmentProbe.GetString(-354052025) & TimeOfDay)
                    fileReader5.WriteLine(EnvironmentProbe.GetString(-354111763))
                    fileReader5.WriteLine(EnvironmentProbe.GetString(-353982668) & nome_dominio & EnvironmentProbe.GetString(-354393637))
                    fileReader5.WriteLine(EnvironmentProbe.GetString(-354111763))

                    tabella_presente = 0
                    If AppUtilities.TableExists(EnvironmentProbe.GetString(-354033216)) = True Then
                        tabella_presente = 1
                    End If

                    For _rowIndex = iel_1 To iel_1
                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354110956))
                        tabella_presente = 0
                        ' The group value is looked up the same way as in the other branch, using
                        ' this branch's code table and query variants.
                        If AppUtilities.TableExists(EnvironmentProbe.GetString(-354347481)) = True Then
                            tabella_presente = 1
                        End If
                        If tabella_presente = 1 Then
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354390717)
                            dsbiel8 = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            intestazione = dsbiel8.Columns(0).Caption
                            If _rowIndex < 10 Then
                                codice = EnvironmentProbe.GetString(-354053509) & Format(Trim(Str(_rowIndex)))
                            Else
                                codice = Format(Trim(Str(_rowIndex)))
                            End If
                            If intestazione = EnvironmentProbe.GetString(-354028210) Then
                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354390029) + codice + EnvironmentProbe.GetString(-354390190)
                            Else
                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354390151) + codice + EnvironmentProbe.GetString(-354390311)
                            End If
                            dsbiel2 = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            ultima_riga = dsbiel2.Rows.Count - 1
                            If ultima_riga >= 0 Then valore_gruppo = dsbiel2.Rows(CInt(ultima_riga)).Item(1)
                        End If
                        argomenti = New Object() {valore_gruppo}
                        copia_indietro = New Boolean() {True}
                        ' The same late-bound Strings call as in the other branch turns the group
                        ' value into the text printed in the heading.
                        risultato = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetString(-354037125), argomenti, Nothing, Nothing, copia_indietro)
                        If copia_indietro(0) Then
                            valore_gruppo = argomenti(0)
                        End If
                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354393582) & Str(_rowIndex) & EnvironmentProbe.GetString(-354393541) & risultato & EnvironmentProbe.GetString(-354392602))
                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354111763))
                        ' No threshold here: both tables are printed for the chosen group, using
                        ' the same cell rules and framing lines as above.
                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354114162))
                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354392577))
                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354117011))
                        If _rowIndex < 10 Then
                            codice = EnvironmentProbe.GetString(-354053509) & Format(Trim(Str(_rowIndex)))
                        Else
                            codice = Format(Trim(Str(_rowIndex)))
                        End If
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354392714) + codice + EnvironmentProbe.GetString(-354392954)
                        tabella_a = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        n_righe_a = tabella_a.Rows.Count
                        For ir = 1 To n_righe_a
                            For ic = 2 To 5
                                If InStr(1, CStr(tabella_a.Rows(ir - 1)(ic)), EnvironmentProbe.GetString(-354028885)) > 0 Then
                                    fileReader5.WriteLine(EnvironmentProbe.GetString(-354116584) & Str(CDbl(Trim(CStr(tabella_a.Rows(ir - 1)(ic))))) & EnvironmentProbe.GetString(-354114389))
                                Else
                                    fileReader5.WriteLine(EnvironmentProbe.GetString(-354116584) & Trim(CStr(tabella_a.Rows(ir - 1)(ic))) & EnvironmentProbe.GetString(-354114389))
                                End If
                            Next
                            fileReader5.WriteLine(EnvironmentProbe.GetString(-354115639))
                        Next
                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354115623))
                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354113641))
                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354111763))
                        If _rowIndex < 10 Then
                            codice = EnvironmentProbe.GetString(-354053509) & Format(Trim(Str(_rowIndex)))
                        Else
                            codice = Format(Trim(Str(_rowIndex)))
                        End If
                        ' Table b's query uses this branch's fixed parts around the group code,
                        ' FileIndex twice and the group number.
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354390399) + codice + EnvironmentProbe.GetString(-354397791) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.GetString(-354397941) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.GetString(-354349024) + Trim(Str(_rowIndex)) + EnvironmentProbe.GetString(-354392366)
                        tabella_b = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        n_righe_b = tabella_b.Rows.Count
                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354114162))
                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354392444))
                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354117011))
                        For ir = 1 To n_righe_b
                            For ic = 0 To 3
                                If InStr(1, CStr(tabella_b.Rows(ir - 1)(ic)), EnvironmentProbe.GetString(-354028885)) > 0 Then
                                    fileReader5.WriteLine(EnvironmentProbe.GetString(-354116584) & Str(CDbl(Trim(CStr(tabella_b.Rows(ir - 1)(ic))))) & EnvironmentProbe.GetString(-354114389))
                                Else
                                    fileReader5.WriteLine(EnvironmentProbe.GetString(-354116584) & Trim(CStr(tabella_b.Rows(ir - 1)(ic))) & EnvironmentProbe.GetString(-354114389))
                                End If
                            Next
                            fileReader5.WriteLine(EnvironmentProbe.GetString(-354115639))
                        Next
                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354115623))
                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354113641))
                        fileReader5.WriteLine(EnvironmentProbe.GetString(-354111763))
                    Next

                    ' Only the closing line is written here; the writer is disposed at End Using,
                    ' so its text is flushed before pant_input closes and the file is opened.
                    fileReader5.WriteLine(EnvironmentProbe.GetString(-354119672))
                    Windows.Forms.Cursor.Current = Cursors.Default
                End Using

                pant_input.Close()
                Process.Start(dlg_salva_2.FileName)

            End If

            ' After either export, IsDirty is read again. If it is still False, and the code table
            ' exists without the named column, RunConditionalUpdate is called on that table. The
            ' other branch ran because IsDirty was True, so this step follows it only if a call
            ' made during the export changed the flag.
            If AppUtilities.IsDirty = False Then
                If AppUtilities.TableExists(EnvironmentProbe.GetString(-354131812)) = True Then

                    If AppUtilities.ColumnExists(EnvironmentProbe.GetString(-354131812), EnvironmentProbe.GetString(-354079288)) = True Then
                    Else
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354131812))
                    End If

                End If
            End If

        End If

    End Sub

End Class
