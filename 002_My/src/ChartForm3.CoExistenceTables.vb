' Builds a word co-occurrence analysis from the working tables and exports it as delimited text,
' all inside the single click handler. The handler counts word pairs that share idtemp and modali
' into tabCoStat, turns per-file counts into proportions, and multiplies them by per-pair
' fractions into the in-memory matrix salgio. It then picks each row's dominant column and writes
' the results to tables 7, ll5_2_cor_tmp1 and ll5_2_cor_tmp3 through BulkCopyValue. Finally it
' either offers to drop per-row tabmax_ tables or writes up to two text files. All SQL goes
' through the shared AppUtilities.CommandText, so each command is set immediately before it runs.
' Option Strict Off is what lets the late-bound arithmetic on DataRow values and the numeric use
' of the string s2 compile.
Option Strict Off

Partial Friend NotInheritable Class ChartForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole pipeline synchronously inside the click handler; the splash form and the wait
    ''' cursor are the only progress feedback. The local arrays are used 1-based: every fill loop
    ''' starts at index 1 for array1, salgio, arrmax, arrmax1, arrmax2 and vet1.
    ''' </summary>
    Private Sub ExportReportClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim ari As Short = 0
        Dim tof As String
        Dim risposta As Short
        Dim separatore As String
        Dim TotaleSommaParole As Integer
        Dim colMax As Integer
        Dim dtMax As DataTable
        Dim s4 As String
        Dim s2 As String
        Dim valore As Object
        Dim salgio(,) As Double
        Dim conta As Integer
        Dim dtEsporta As DataTable
        Dim s7 As String
        Dim s5 As String
        Dim elplet As Integer
        Dim DataTable2 As DataTable
        Dim dt6 As DataTable
        Dim arrmax1() As Double
        Dim DataTable3 As DataTable
        Dim DataTable4 As DataTable
        Dim sfd2 As SaveFileDialog
        Dim sfd1 As SaveFileDialog
        Dim arrmax() As Integer
        Dim DataTable1 As DataTable
        Dim dtMaxRighe As DataTable
        Dim DataTable5 As DataTable
        Dim dt2 As DataTable
        Dim dr2 As DataRow
        Dim dr As DataRow
        Dim s6 As String
        Dim s1 As String
        Dim vet1() As Short
        Dim dr1 As DataRow
        Dim DataTable6 As DataTable
        Dim dr0 As DataRow
        Dim sw1 As System.IO.StreamWriter
        Dim sw As System.IO.StreamWriter
        Dim somma As Double
        Dim différence As Double
        Dim i_1 As Short
        Dim valMax As Single
        Dim array1() As Double
        Dim dt1 As DataTable
        Dim dt4 As DataTable
        Dim dt5 As DataTable
        Dim s3 As String
        Dim TotaleColonne As Integer
        Dim riferimento As Integer
        Dim Riferimento1 As Integer
        Dim lun As Integer
        Dim arrmax2() As Integer
        Dim nomeFile As String
        Dim nomeFile1 As String

        tof = "7"

        ' Table 7 is written by this handler. When it already exists and DeleteButton is enabled,
        ' the user must answer Yes, or the handler returns before anything is changed.
        If AppUtilities.TableExists(tof) Then
            ari = 1
        End If
        If ari = 1 And DeleteButton.Enabled = True Then
            risposta = MsgBox(AppUtilities.Messages(983) + Chr(10) + AppUtilities.Messages(1210), MsgBoxStyle.Question + MsgBoxStyle.YesNo, Chr(10) + "GALLEFEN")
            If Not risposta = MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If

        separatore = Nothing
        ' DelimiterKind 0 gives tab, 1 gives semicolon and 2 gives comma, and any other value
        ' falls back to tab. The separator is used only by the two file exports at the end.
        If AppUtilities.DelimiterKind = 0 Then
            separatore = vbTab
        ElseIf AppUtilities.DelimiterKind = 1 Then
            separatore = ";"
        ElseIf AppUtilities.DelimiterKind = 2 Then
            separatore = ","
        Else
            separatore = vbTab
        End If

        ' Only labels 1 and 15 stay visible. After this point the splash is closed again on each
        ' normal exit path: the paused return, the tabmax_ branch and the export branch.
        frmMessaggiSplash.Close()
        frmMessaggiSplash.Text = AppUtilities.Messages(1410)
        frmMessaggiSplash._lblMessaggi_0.Visible = False
        frmMessaggiSplash._lblMessaggi_1.Text = AppUtilities.Messages(422)
        frmMessaggiSplash._lblMessaggi_1.Visible = True
        frmMessaggiSplash._lblMessaggi_2.Visible = False
        frmMessaggiSplash._lblMessaggi_4.Visible = False
        frmMessaggiSplash._lblMessaggi_6.Visible = False
        frmMessaggiSplash._lblMessaggi_10.Visible = False
        frmMessaggiSplash._lblMessaggi_12.Visible = False
        frmMessaggiSplash._lblMessaggi_15.Visible = True
        frmMessaggiSplash.Show()
        frmMessaggiSplash.Refresh()
        Cursor.Current = Cursors.WaitCursor

        'CREA TABELLA PULITA CON LE PAROLE 
        AppUtilities.RunConditionalUpdate("MTBS4")
        AppUtilities.CommandText = "select parola from tabBase where flag = 0 and margi <= 1 order by parola"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = "select parola from tabbaw order by parola"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.RunConditionalUpdate("MTBS4")
        ' Self-join of tabBw that counts a pair once per pair of rows sharing idtemp and modali.
        ' The condition a.riga < b.riga means a row never pairs with itself, and the same two rows
        ' are not counted twice in both orders. frequenze is the resulting co-occurrence count per
        ' word pair.
        AppUtilities.CommandText = "select a.parola,b.parola,count(*) as frequenze into [tabCoStat] from tabBw as a,tabBw as  b where a.idtemp = b.idtemp and a.riga < b.riga and a.modali = b.modali group by a.parola, b.parola"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.LoadColumnValues(AppUtilities.FooterText, "")
        DataTable2 = AppUtilities.FillDataTable(AppUtilities.FooterText)
        ' DataTable2 holds the bivariate counts: one row per FooterText row (TotaleColonne) and
        ' data in columns 1..FileIndex, with column 0 skipped by every loop below. FileIndex also
        ' sizes every matrix that follows.
        TotaleColonne = DataTable2.Rows.Count
        AppUtilities.FileIndex = DataTable2.Columns.Count - 1
        s2 = "V" + Trim(CStr(AppUtilities.FileIndex))

        AppUtilities.CommandText = "SELECT * from Temp order by parola"
        dt1 = AppUtilities.FillDataTable(AppUtilities.CommandText)

        AppUtilities.RunConditionalUpdate("MTBS4")
        AppUtilities.RunConditionalUpdate("MTBS4")
        AppUtilities.CommandText = "select parola from tabBase where flag = 0 and margi <= 1 order by parola"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = "select parola from tabbaw order by parola"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' With Labels(1) = "pre", pairs under 5 are kept but set to frequency 0. Otherwise pairs
        ' under 20 are deleted, which also lowers the count read into elplet below.
        If AppUtilities.Labels(1) = "pre" Then
            AppUtilities.CommandText = "update tabCoStat set frequenze = 0 where frequenze < 5"
        Else
            AppUtilities.CommandText = "delete from tabCoStat where frequenze < 20"
        End If
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' A unique index can only be built if Temp has no duplicate Parola values.
        AppUtilities.CommandText = "CREATE UNIQUE INDEX Parola3 ON Temp (Parola)"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = "select count(*) from tabcoStat"
        AppUtilities.FileSizeBytes = 0
        ' FileSizeBytes is zeroed first, so a value left over from an earlier call cannot reach
        ' elplet if nothing is written into it.
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        elplet = CInt(AppUtilities.FileSizeBytes)          '*******   NO. PAROLE(TOTALE)

        ' salgio has one row per tabCoStat pair (1..elplet) and one column per data column
        ' (1..FileIndex).
        ReDim array1(AppUtilities.FileIndex)
        ReDim salgio(elplet, AppUtilities.FileIndex)

        AppUtilities.CommandText = "SELECT * from Temp order by parola"
        dt4 = AppUtilities.FillDataTable(AppUtilities.CommandText)

        ' Sums column 1 of the first FileIndex rows of Temp, so Temp needs at least FileIndex
        ' rows.
        For _rowIndex = 1 To AppUtilities.FileIndex
            TotaleSommaParole = TotaleSommaParole + dt4.Rows(_rowIndex - 1)(1)
        Next

        ' array1 holds each column's share of that total. For example, counts 2, 3 and 5 give a
        ' total of 10 and shares 0.2, 0.3 and 0.5.
        For _rowIndex = 1 To AppUtilities.FileIndex
            array1(_rowIndex) = dt4.Rows(_rowIndex - 1)(1) / TotaleSommaParole
        Next

        'TRASFORMA FREQ. BIVARIATE IN PERCENTUALI
        For _rowIndex = 0 To TotaleColonne - 1
            ' Divides each non-null cell in column j by column 1 of Temp row j-1, so a cell of 4
            ' with a Temp count of 8 becomes 0.5. Null cells stay null and are treated as 0.0001
            ' further down.
            For _columnIndex = 1 To AppUtilities.FileIndex
                If DataTable2.Rows(_rowIndex)(_columnIndex) IsNot System.DBNull.Value Then
                    DataTable2.Rows(_rowIndex)(_columnIndex) = DataTable2.Rows(_rowIndex)(_columnIndex) / dt1.Rows(_columnIndex - 1)(1)
                End If
            Next
        Next

        AppUtilities.CommandText = "select * from tabcoStat1 order by Parola"
        dt6 = AppUtilities.FillDataTable(AppUtilities.CommandText)
        riferimento = dt6.Rows.Count

        ' Every salgio row starts from the same baseline, array1, so a row that no tabcoStat1
        ' entry points to keeps the plain column shares.
        For _rowIndex = 1 To elplet
            For _columnIndex2 = 1 To AppUtilities.FileIndex
                salgio(_rowIndex, _columnIndex2) = array1(_columnIndex2)
            Next
        Next

        ' Each tabcoStat1 row names a salgio row in column 0 (which must be 1..elplet) and a
        ' 1-based DataTable2 row in column 1. The matching salgio cell is multiplied by that
        ' fraction, or by 0.0001 when the fraction is null. A row that is hit several times
        ' therefore accumulates a product: baseline 0.2, then 0.5, then a null gives 0.2 × 0.5 ×
        ' 0.0001 = 0.00001.
        For _rowIndex = 0 To riferimento - 1
            For _columnIndex2 = 1 To AppUtilities.FileIndex
                If DataTable2.Rows(dt6.Rows(_rowIndex)(1) - 1)(_columnIndex2) Is System.DBNull.Value Then
                    salgio(dt6.Rows(_rowIndex)(0), _columnIndex2) = salgio(dt6.Rows(_rowIndex)(0), _columnIndex2) * 0.0001
                Else
                    salgio(dt6.Rows(_rowIndex)(0), _columnIndex2) = salgio(dt6.Rows(_rowIndex)(0), _columnIndex2) * DataTable2.Rows(dt6.Rows(_rowIndex)(1) - 1)(_columnIndex2)

                End If

            Next
        Next

        ReDim arrmax(elplet)
        ReDim arrmax1(elplet)
        ReDim arrmax2(elplet)

        ' For each row, arrmax1 is the row sum, arrmax is the column of the largest value and
        ' arrmax2 is the column of the next largest. somma and différence start at 0 and the test
        ' is a strict >, so ties go to the lowest column and a row with no positive value keeps
        ' index 0.
        For _rowIndex = 1 To elplet
            somma = 0
            différence = 0
            For _columnIndex = 1 To AppUtilities.FileIndex
                arrmax1(_rowIndex) = arrmax1(_rowIndex) + salgio(_rowIndex, _columnIndex)
                If salgio(_rowIndex, _columnIndex) > somma Then
                    somma = salgio(_rowIndex, _columnIndex)
                    arrmax(_rowIndex) = _columnIndex
                End If

            Next

            For _columnIndex = 1 To AppUtilities.FileIndex
                If (Not _columnIndex = arrmax(_rowIndex)) And salgio(_rowIndex, _columnIndex) > différence Then
                    différence = salgio(_rowIndex, _columnIndex)
                    arrmax2(_rowIndex) = _columnIndex
                End If

            Next

        Next

        ' Runs RunConditionalUpdate on the three output tables before BulkCopyValue fills them
        ' again.
        AppUtilities.RunConditionalUpdate("7")
        AppUtilities.RunConditionalUpdate("ll5_2_cor_tmp3")
        AppUtilities.RunConditionalUpdate("ll5_2_cor_tmp1")

        s2 = CStr(AppUtilities.FileIndex)

        ' Temp is rebuilt here from tabBaw as one row per Parola with its count. This happens only
        ' after the proportion maths above, which used the earlier Temp.
        AppUtilities.CommandText = "select Parola,Count(*) into Temp from tabBaw group by Parola order by parola"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = "Select * from tabbaw order by parola"
        dt5 = AppUtilities.FillDataTable(AppUtilities.CommandText)
        s2 = dt5.Rows.Count

        DataTable1 = New DataTable

        DataTable1.Columns.Add("ID")
        DataTable1.Columns.Add("PAROLE CON CO-ESISTENZE SIGNIFICATIVE")
        ' Builds one ID per tabBaw row. Numbers below 10 get two leading zeros and larger ones get
        ' none, so 7 gives "parola_007", 12 gives "parola_12" and 123 gives "parola_123".
        For _rowIndex = 1 To CInt(s2)
            dr1 = DataTable1.NewRow()
            If _rowIndex < 10 Then
                s3 = "00" + (Format(Trim(Str(_rowIndex)), ""))
            Else
                s3 = Format(Trim(Str(_rowIndex)), "")
            End If
            dr1.Item("ID") = "parola_" + s3
            dr1.Item("PAROLE CON CO-ESISTENZE SIGNIFICATIVE") = dt5.Rows(_rowIndex - 1)(0)
            DataTable1.Rows.Add(dr1)

        Next
        AppUtilities.CommandText = "MTBS4"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.BulkCopyValue(DataTable1, "ll5_2_cor_tmp1")

        AppUtilities.CommandText = "MTBS4"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = "select * from [ll5_2_cor_tmp1] order by parola"
        DataTable5 = AppUtilities.FillDataTable(AppUtilities.CommandText)

        s2 = DataTable5.Rows.Count

        ' Builds a quoted, comma-separated list of parola_ names. The loop stops one row short so
        ' that the last item is appended afterwards without a trailing comma; after the loop conta
        ' equals s2 (or 1 when s2 is 1), so Rows(conta - 1) is the final row.
        s7 = "'"
        For conta = 1 To s2 - 1
            valore = DataTable5.Rows(conta - 1)(0)
            s7 = s7 + "parola_" & valore & "','"
        Next
        valore = DataTable5.Rows(conta - 1)(0)
        s7 = s7 + "parola_" & valore & "'"

        AppUtilities.ExecuteNonQuery(s7)

        ' DataTable3 gets one column per ll5_2_cor_tmp1 row, named "parola_" plus that row's first
        ' field. The fill loop below looks these columns up by the same names.
        DataTable3 = New DataTable
        DataTable3.Columns.Add("ID_ROW")
        DataTable3.Columns.Add("PAROLA")
        For _rowIndex = 1 To CDbl(s2)
            valore = DataTable5.Rows(_rowIndex - 1)(0)
            DataTable3.Columns.Add("parola_" & valore & "")
        Next

        ' Writes each salgio row divided by its sum, so its cells add up to 1, with PAROLA set to
        ' the winning column index. Columns 1..FileIndex take their names from DataTable5 rows
        ' 0..FileIndex-1, so DataTable5 needs at least FileIndex rows. Rows whose sum is 0 leave
        ' these cells empty.
        For _rowIndex = 1 To elplet
            dr = DataTable3.NewRow()
            dr("ID_ROW") = Val(CStr(_rowIndex))
            dr("PAROLA") = arrmax(_rowIndex)
            For _columnIndex = 1 To AppUtilities.FileIndex
                If arrmax1(_rowIndex) <> 0 Then
                    valore = DataTable5.Rows(_columnIndex - 1)(0)
                    dr("parola_" & valore & "") = salgio(_rowIndex, _columnIndex) / arrmax1(_rowIndex)

                End If
            Next

            DataTable3.Rows.Add(dr)

        Next

        AppUtilities.BulkCopyValue(DataTable3, "7")

        ' When IsPaused is set, the handler stops after writing table 7. It runs its cleanup
        ' commands, closes the splash and returns, skipping ll5_2_cor_tmp3 and both exports.
        If AppUtilities.IsPaused = True Then
            AppUtilities.CommandText = "ll5_2_cor_tmp1"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = "MTBS4"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.RunConditionalUpdate("MTBS4")
            AppUtilities.RunConditionalUpdate("MTBS4")
            AppUtilities.RunConditionalUpdate("MTBS4")
            AppUtilities.RunConditionalUpdate("ll5_2_cor_tmp3")

            frmMessaggiSplash.Close()
            Exit Sub
        End If


        AppUtilities.CommandText = "ll5_2_cor_tmp3"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)


        ' ll5_2_cor_tmp3 records how dominant each row is. MAX2 is the winning column's share, and
        ' PAROLA is that column, or 999 when the share is under 0.5. For example, values 0.3 and
        ' 0.2 give a share of 0.6 and PAROLA = 1, while 0.2, 0.2 and 0.1 give 0.4 and PAROLA =
        ' 999. Rows with a zero sum get only ID_ROW.
        DataTable4 = New DataTable
        DataTable4.Columns.Add("ID_ROW")
        DataTable4.Columns.Add("PAROLA")
        DataTable4.Columns.Add("MAX2")
        For _rowIndex = 1 To elplet
            dr2 = DataTable4.NewRow()
            dr2("ID_ROW") = Val(CStr(_rowIndex))
            If arrmax1(_rowIndex) <> 0 Then
                If salgio(_rowIndex, arrmax(_rowIndex)) / arrmax1(_rowIndex) < 0.5 Then
                    dr2("PAROLA") = 999
                Else
                    dr2("PAROLA") = arrmax(_rowIndex)
                End If
                dr2("MAX2") = salgio(_rowIndex, arrmax(_rowIndex)) / arrmax1(_rowIndex)
            End If
            DataTable4.Rows.Add(dr2)

        Next

        AppUtilities.BulkCopyValue(DataTable4, "ll5_2_cor_tmp3")

        AppUtilities.CommandText = "ll5_2_MAX2_tmp3"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = "MTBS4"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = "MTBS4"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = "MTBS4"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)


        s2 = 0
        ' Counts the distinct (ID_ROW, PAROLA) pairs. Any row at all sends the handler into the
        ' tabmax_ branch, and only an empty ll5_2_cor_tmp3 leads to the exports.
        AppUtilities.CommandText = "select ID_ROW,PAROLA from [ll5_2_cor_tmp3] group by ID_ROW,PAROLA"

        dt2 = AppUtilities.FillDataTable(AppUtilities.CommandText)
        s2 = dt2.Rows.Count

        If s2 >= 1 Then
            frmMessaggiSplash.Close()

            ' Lists one tabmax_ name per grouped row, using its ID_ROW value as the suffix.
            s6 = AppUtilities.Messages(1427) + Chr(13) + AppUtilities.Messages(276) + Chr(13) + LCase(AppUtilities.Messages(313)) + Chr(13)
            For _rowIndex = 1 To CInt(s2)

                s6 = s6 + Chr(13) & ("tabmax_" + dt2.Rows(_rowIndex - 1)(0))
            Next

            MsgBox(s6)
            Cursor.Current = Cursors.Default
            risposta = MsgBox(AppUtilities.Messages(1356) + Chr(13) + AppUtilities.Messages(1427) + Chr(13) + AppUtilities.Messages(276) + Chr(13) + LCase(AppUtilities.Messages(313)) + " [tabmax_1]?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Chr(10) + "GALLEFEN")

            ' On Yes, three tables are dropped for each listed ID: tabmax_, ll5_1_tb2_perc_ and
            ' ll5_1_tb1_pos_ with that suffix. Labels(10) is left holding the last ID processed.
            If risposta = MsgBoxResult.Yes Then
                For _rowIndex = 1 To CInt(s2)
                    AppUtilities.Labels(10) = dt2.Rows(_rowIndex - 1)(0)

                    AppUtilities.CommandText = "drop table [tabmax_" + AppUtilities.Labels(10) + "]"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    AppUtilities.CommandText = "drop table [ll5_1_tb2_perc_" + AppUtilities.Labels(10) + "]"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    AppUtilities.CommandText = "drop table [ll5_1_tb1_pos_" + AppUtilities.Labels(10) + "]"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                Next

                MsgBox(AppUtilities.Messages(879) + Chr(13) + AppUtilities.Messages(1419) + ".")

            End If

            ' This branch writes no file and leaves DeleteButton and ConfirmButton as they were.
            AppUtilities.RunConditionalUpdate("MTBS4")
            AppUtilities.RunConditionalUpdate("MTBS4")
            AppUtilities.RunConditionalUpdate("ll5_2_cor_tmp1")
            AppUtilities.RunConditionalUpdate("7")
            AppUtilities.RunConditionalUpdate("ll5_2_cor_tmp3")

        Else
            AppUtilities.RunConditionalUpdate("MTBS4")
            AppUtilities.RunConditionalUpdate("MTBS4")

            AppUtilities.CommandText = "drop table ll5_1_cor_tmp2"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            AppUtilities.CommandText = "drop index [Parola3] ON temp"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)


            AppUtilities.RunConditionalUpdate("MTBS4")

            AppUtilities.CommandText = "drop index Parola ON tabBaw"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            AppUtilities.CommandText = "drop table ll5_1_tb2_perc_2"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            AppUtilities.RunConditionalUpdate("MTBS4")

            ' The per-row maximum file needs table 8 to exist and the mode not to be "pre". The
            ' co-occurrence file below is offered in either case.
            i_1 = 0
            tof = "8"
            If AppUtilities.TableExists(tof) Then i_1 = 1
            frmMessaggiSplash.Close()

            If i_1 = 1 And AppUtilities.Labels(1) <> "pre" Then
                AppUtilities.CommandText = "select * from [ll5_2_cor_tmp1] order by parola"
                DataTable6 = AppUtilities.FillDataTable(AppUtilities.CommandText)
                s2 = DataTable6.Rows.Count

                ' Selects ID_ROW and every parola_ column from table 7, aliasing each column to
                ' its own name. The last item is handled after the loop, as in the list above.
                s7 = "select ID_ROW"
                For conta = 1 To s2 - 1
                    valore = DataTable6.Rows(conta - 1)(0)
                    s7 = s7 + ", [parola_" & valore & "] as [parola_" & valore & "]"
                Next
                valore = DataTable6.Rows(conta - 1)(0)
                s7 = s7 + ", [parola_" & valore & "] as [parola_" & valore & "] from [7]"

                dtMax = AppUtilities.FillDataTable(s7)
                Riferimento1 = dtMax.Rows.Count
                ReDim vet1(Riferimento1)

                ' For each row of table 7, nulls become 0 (in dtMax only) and the column with the
                ' largest value is recorded. Starting at -9999 with a strict > means ties go to
                ' the leftmost column. For example, 0.1, null, 0.7 becomes 0.1, 0, 0.7 and gives
                ' column 3.
                For _rowIndex = 1 To dtMax.Rows.Count
                    valMax = -9999
                    For _columnIndex = 1 To dtMax.Columns.Count - 1
                        If IsDBNull(dtMax.Rows(_rowIndex - 1)(_columnIndex)) Then
                            dtMax.Rows(_rowIndex - 1)(_columnIndex) = 0
                        End If
                        If dtMax.Rows(_rowIndex - 1)(_columnIndex) > valMax Then
                            valMax = dtMax.Rows(_rowIndex - 1)(_columnIndex)
                            colMax = _columnIndex
                        End If
                    Next
                    vet1(_rowIndex) = colMax
                Next

                AppUtilities.RunConditionalUpdate("ll5_2_max_tmp")
                AppUtilities.CommandText = "MTBS4"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                ' ll5_2_max_tmp pairs each ID_ROW from table 7 with the position of its winning
                ' column in dtMax.
                dtMaxRighe = New DataTable
                dtMaxRighe.Columns.Add("ID_RIGA")
                dtMaxRighe.Columns.Add("COLONNA_MAX")
                For _rowIndex = 1 To dtMax.Rows.Count
                    dr0 = dtMaxRighe.NewRow()
                    dr0("ID_RIGA") = dtMax.Rows(_rowIndex - 1)(0)
                    dr0("COLONNA_MAX") = vet1(_rowIndex)
                    dtMaxRighe.Rows.Add(dr0)
                Next

                AppUtilities.BulkCopyValue(dtMaxRighe, "ll5_2_max_tmp")

                s1 = "tabmax_gallefen"
                nomeFile1 = s1 + ".txt"
                sfd1 = New SaveFileDialog
                sfd1.FileName = nomeFile1
                sfd1.Filter = "Tabulazione testo (*.txt)|*.txt"
                sfd1.Title = "Esporta tabella"
                ' The target file is deleted first, so the append-mode writer starts from an empty
                ' file. The Finally block disposes the writer even if a row fails to format.
                If sfd1.ShowDialog() = DialogResult.OK And sfd1.FileName <> String.Empty Then
                    AppUtilities.DeleteFileIfExists(sfd1.FileName)

                    sw1 = New System.IO.StreamWriter(sfd1.FileName, True, System.Text.Encoding.UTF8)
                    Try
                        ' The header is ID_RIGA, COLONNA_MAX, then each column name from its
                        ' eighth character onward, which drops the seven-character "parola_"
                        ' prefix ("parola_12" becomes "12"). Every line, header included, ends
                        ' with a separator.
                        s5 = "ID_RIGA" + separatore + "COLONNA_MAX" + separatore
                        For _rowIndex = 1 To dtMax.Columns.Count - 1
                            lun = Len(dtMax.Columns(_rowIndex).ColumnName)
                            s5 = s5 + Mid(dtMax.Columns(_rowIndex).ColumnName, 8, lun) + separatore
                        Next
                        sw1.WriteLine(s5)

                        For _rowIndex = 1 To dtMax.Rows.Count
                            ' Str puts a leading space before non-negative numbers, so the ID and
                            ' column fields begin with a space. The values are written with three
                            ' decimals.
                            s5 = Str(dtMax.Rows(_rowIndex - 1)(0)) + separatore
                            s5 = s5 + Str(vet1(_rowIndex)) + separatore
                            For _columnIndex = 1 To dtMax.Columns.Count - 1
                                s5 = s5 + Format(dtMax.Rows(_rowIndex - 1)(_columnIndex), "0.000") + separatore
                            Next
                            sw1.WriteLine(s5)
                        Next
                    Finally
                        sw1.Dispose()
                    End Try
                End If
            End If

            ' The second file dumps ll5_2_cor_tmp1 under a header made of all its column names.
            s1 = "tabcstat1_gallefen"
            nomeFile = s1 + ".txt"
            sfd2 = New SaveFileDialog
            sfd2.FileName = nomeFile
            sfd2.Filter = "Tabulazione testo (*.txt)|*.txt"
            sfd2.Title = "Esporta tabella"
            If sfd2.ShowDialog() = DialogResult.OK And sfd2.FileName <> String.Empty Then
                AppUtilities.DeleteFileIfExists(sfd2.FileName)

                AppUtilities.RunConditionalUpdate("MTBS4")

                AppUtilities.CommandText = "drop table concstat_1"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = "select * from [ll5_2_cor_tmp1]"
                dtEsporta = AppUtilities.FillDataTable(AppUtilities.CommandText)


                sw = New System.IO.StreamWriter(sfd2.FileName, True, System.Text.Encoding.UTF8)
                Try
                    s4 = Nothing
                    For _rowIndex = 0 To dtEsporta.Columns.Count - 1

                        s4 = s4 + (dtEsporta.Columns(_rowIndex).ColumnName) + separatore

                    Next

                    sw.WriteLine(s4)
                    For _rowIndex = 0 To dtEsporta.Rows.Count - 1
                        s4 = Nothing
                        For _columnIndex = 0 To (dtEsporta.Columns.Count - 1)
                            ' Only columns 0 to 4 are written, and any further column is ignored.
                            ' Case 0 assigns rather than appends, so each line starts fresh.
                            ' Columns 0 and 1 go through Str, column 3 turns null into 0 and gets
                            ' three decimals, and columns 2 and 4 are written as they are.
                            Select Case _columnIndex
                                Case 0
                                    s4 = Str(dtEsporta.Rows(_rowIndex)(_columnIndex)) + separatore

                                Case 1
                                    s4 = s4 + Str(dtEsporta.Rows(_rowIndex)(_columnIndex)) + separatore

                                Case 2
                                    s4 = s4 + dtEsporta.Rows(_rowIndex)(_columnIndex) & separatore

                                Case 3
                                    If IsDBNull(dtEsporta.Rows(_rowIndex)(_columnIndex)) Then
                                        dtEsporta.Rows(_rowIndex)(_columnIndex) = 0
                                    End If
                                    s4 = s4 + Format(dtEsporta.Rows(_rowIndex)(_columnIndex), "0.000") + separatore
                                Case 4
                                    s4 = s4 + dtEsporta.Rows(_rowIndex)(_columnIndex) & separatore

                            End Select
                        Next
                        sw.WriteLine(s4)
                    Next
                Finally
                    sw.Dispose()
                End Try
            End If
            ' After the export prompts, ExportReport4 runs. DeleteButton and ConfirmButton are
            ' then enabled only if table 3 exists.
            ExportReport4()
            If AppUtilities.TableExists("3") = False Then

                DeleteButton.Enabled = False
                ConfirmButton.Enabled = False

            Else

                DeleteButton.Enabled = True
                ConfirmButton.Enabled = True

            End If

            Cursor.Current = Cursors.Default
        End If

    End Sub


End Class
