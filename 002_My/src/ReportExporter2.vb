' Turns one of six kinds of analysis results into a three-column table of label, item and integer
' value, and hands that table to AppUtilities.BulkCopyValue. It then builds an HTML page from a
' category query, writes it to a file the user picks and opens it. The fos argument picks which
' queries and conversion rules fill the table, and later, unless RedValue is 2, which footer
' fragment the page gets. Query texts and most HTML pieces come from EnvironmentProbe.dgh, while
' AppUtilities carries shared state: CommandText is the current query, FileSizeBytes a scalar
' result and ExportBuffer the page body. Each early exit and the normal end call
' RunConditionalUpdate with the same argument that BulkCopyValue receives.
Imports System.IO

Partial Module ReportExporter2
    ''' <summary>
    ''' fos is passed ByVal, so reassigning it to 3 further down only changes the footer choice
    ''' inside this call; a value outside 1 to 6 adds no rows but still exports the empty table and
    ''' builds the page.
    ''' </summary>
    Public Sub ExportReport(ByVal fos%)
        'VISUALIZZAZIONE IN FINESTRA DI OUTPUT
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354140067))
        ' CommandText is shared state, and every later query in this method overwrites it before
        ' use.
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353795867)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        ' The output table has three columns; p_1 and p_3 share one type name, p_4 uses another,
        ' all resolved by name with Type.GetType at run time.
        Dim output_tabella As New DataTable
        output_tabella.Columns.Add("p_1", System.Type.GetType(EnvironmentProbe.dgh(-354075063)))
        output_tabella.Columns.Add("p_3", System.Type.GetType(EnvironmentProbe.dgh(-354075063)))
        output_tabella.Columns.Add("p_4", System.Type.GetType(EnvironmentProbe.dgh(-354075031)))
        Select Case fos

            Case 1
                ' Case 1 stops with a message unless the table checked below exists.
                Dim rs_raw As Short = 0
                If AppUtilities.TableExists(EnvironmentProbe.dgh(-353957533)) = True Then
                    rs_raw = 1
                End If
                If rs_raw = 0 Then
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354140067))
                    MsgBox("MANCANO I DATI")
                    Exit Sub
                End If
                Dim confidence_level As Single
                ' The cut-off is 3.84 when the first label matches the fragment or is unset,
                ' otherwise 1.96; cells below the cut-off produce no row.
                If AppUtilities.Labels(0) = EnvironmentProbe.dgh(-354026392) Or AppUtilities.Labels(0) = Nothing Then
                    confidence_level = 3.84
                Else
                    confidence_level = 1.96
                End If
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353978750)
                Dim temp_tabella As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' Column 0 holds the row label, so only the remaining columns count toward the
                ' limit: 51 data columns stop the export before any row is added.
                If temp_tabella.Columns.Count - 1 > 50 Then
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354140067))
                    MsgBox("LIMITE DI COLONNE SUPERATO,NON POSSO PROCEDERE")
                    Exit Sub
                End If
                ' Walks column by column, so output rows are grouped by source column and then
                ' follow source row order.
                For co As Integer = 1 To temp_tabella.Columns.Count - 1
                    For ri As Integer = 0 To temp_tabella.Rows.Count - 1
                        If Val(temp_tabella.Rows(ri)(co)) >= confidence_level Then
                            Dim val_freq As Integer
                            ' Rounds to an integer clamped at 999. Math.Round sends halves to the
                            ' even neighbour, so the next line adds one when the remainder is at
                            ' least 0.5: 4.5 rounds to 4, 4.5 − 4 = 0.5, so 5 is stored; 5.5
                            ' rounds to 6 and stays 6. At 999 the bump is skipped, keeping the
                            ' cap.
                            If Int(Math.Round(Val(temp_tabella.Rows(ri)(co)))) > 999 Then
                                val_freq = 999
                            Else
                                val_freq = Int(Math.Round(Val(temp_tabella.Rows(ri)(co))))
                            End If
                            If val_freq < 999 AndAlso temp_tabella.Rows(ri)(co) - val_freq >= 0.5 Then val_freq += 1
                            Dim riga As DataRow = output_tabella.NewRow
                            With riga
                                ' Mid from position 4 drops the first three characters of the
                                ' column name, so a column named "abcWORD" gives the label "WORD".
                                .Item("p_1") = Trim(UCase(Mid(temp_tabella.Columns(co).ColumnName, 4, Len(temp_tabella.Columns(co).ColumnName))))
                                .Item("p_3") = Trim(UCase(temp_tabella.Rows(ri).Item(0)))
                                .Item("p_4") = val_freq
                                output_tabella.Rows.Add(riga)
                            End With
                        End If
                    Next
                Next

            Case 2
                ' FileSizeBytes is reset to 0 before the call writes the scalar into it.
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354357129)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                Dim rs_raw As Short = 0
                ' IsDirty picks which table name is checked. When that table exists, a categories
                ' query supplies the labels; otherwise labels are built from the query number.
                If AppUtilities.IsDirty = False Then
                    If AppUtilities.TableExists(EnvironmentProbe.dgh(-354131812)) = True Then
                        rs_raw = 1
                    End If
                Else
                    If AppUtilities.TableExists(EnvironmentProbe.dgh(-354347481)) = True Then
                        rs_raw = 1
                    End If
                End If
                Dim per As String
                Dim c As DataTable
                Dim fcr%
                Dim val_freq As Integer
                If rs_raw <> 1 Then
                    Try
                        ' Queries are numbered 1 to FileIndex and the number is spliced several
                        ' times into the text; Str puts a leading space before non-negative
                        ' numbers, which Trim removes.
                        For co As Integer = 1 To AppUtilities.FileIndex
                            per = Str(co)
                            If AppUtilities.IsDirty = False Then
                                AppUtilities.CommandText = EnvironmentProbe.dgh(-354374837) & Trim(per) & EnvironmentProbe.dgh(-354374790) & Trim(per) & _
                                EnvironmentProbe.dgh(-354374874) & Trim(per) & EnvironmentProbe.dgh(-354374790) & Trim(per) & _
                                EnvironmentProbe.dgh(-354374996) & Trim(per) & EnvironmentProbe.dgh(-354375086)
                            Else
                                AppUtilities.CommandText = EnvironmentProbe.dgh(-354374837) & Trim(per) & EnvironmentProbe.dgh(-354375046) & Trim(per) & _
                                EnvironmentProbe.dgh(-354375136) & Trim(per) & EnvironmentProbe.dgh(-354375046) & Trim(per) & _
                                EnvironmentProbe.dgh(-354374231) & Trim(per) & EnvironmentProbe.dgh(-354375086)
                            End If
                            c = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            fcr% = c.Rows.Count
                            ' The first number whose query returns no rows ends the loop, so later
                            ' numbers are never queried even if they would return data.
                            If fcr% > 0 Then
                                For cr As Integer = 0 To fcr% - 1
                                    ' A row is kept only when column 1 reaches 3.84 and column 2
                                    ' is positive.
                                    If Val(c.Rows(cr)(1)) >= 3.84 And Val(c.Rows(cr)(2)) > 0 Then
                                        Dim lz$ = Nothing
                                        ' Pads to two digits: 7 becomes "07", while 12 stays "12".
                                        If co < 10 Then
                                            lz$ = "0" & Format(Trim(Str(co)), "")
                                        Else
                                            lz$ = Format(Trim(Str(co)), "")
                                        End If
                                        If Int(Math.Round(Val(c.Rows(cr)(1)))) > 999 Then
                                            val_freq = 999
                                        Else
                                            val_freq = Int(Math.Round(Val(c.Rows(cr)(1))))
                                        End If
                                        If val_freq < 999 AndAlso Val(c.Rows(cr)(1)) - val_freq >= 0.5 Then val_freq += 1
                                        Dim riga As DataRow = output_tabella.NewRow
                                        With riga
                                            .Item("p_1") = "CRITICAL TEXT " & lz$
                                            .Item("p_3") = Trim(UCase(c.Rows(cr).Item(0)))
                                            .Item("p_4") = val_freq
                                            output_tabella.Rows.Add(riga)
                                        End With
                                    End If
                                Next
                            Else
                                Exit For
                            End If
                        Next
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    Finally
                    End Try
                Else
                    If AppUtilities.IsDirty = False Then
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-354374311)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-354374409)
                    End If
                    ' Row co − 1 of this table labels query number co, so it needs at least as
                    ' many rows as there are numbered queries returning data; a missing row throws
                    ' and is caught below.
                    Dim categorie As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    Try
                        For co As Integer = 1 To AppUtilities.FileIndex
                            per = Str(co)
                            If AppUtilities.IsDirty = False Then
                                AppUtilities.CommandText = EnvironmentProbe.dgh(-354374837) & Trim(per) & EnvironmentProbe.dgh(-354374790) & Trim(per) & _
                                EnvironmentProbe.dgh(-354374874) & Trim(per) & EnvironmentProbe.dgh(-354374790) & Trim(per) & _
                                EnvironmentProbe.dgh(-354374996) & Trim(per) & EnvironmentProbe.dgh(-354375086)
                            Else
                                AppUtilities.CommandText = EnvironmentProbe.dgh(-354374837) & Trim(per) & EnvironmentProbe.dgh(-354375046) & Trim(per) & _
                                EnvironmentProbe.dgh(-354375136) & Trim(per) & EnvironmentProbe.dgh(-354375046) & Trim(per) & _
                                EnvironmentProbe.dgh(-354374231) & Trim(per) & EnvironmentProbe.dgh(-354375086)
                            End If
                            c = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            fcr% = c.Rows.Count
                            If fcr% > 0 Then
                                For cr As Integer = 0 To fcr% - 1
                                    If Val(c.Rows(cr)(1)) >= 3.84 And c.Rows(cr)(2) > 0 Then
                                        ' No half-up bump follows here, so a value of 4.5 is
                                        ' stored as 4, while values above 999 are still clamped.
                                        If Int(Math.Round(Val(c.Rows(cr)(1)))) > 999 Then
                                            val_freq = 999
                                        Else
                                            val_freq = Int(Math.Round(Val(c.Rows(cr)(1))))
                                        End If
                                        Dim riga As DataRow = output_tabella.NewRow
                                        With riga
                                            .Item("p_1") = Trim(UCase(categorie.Rows(co - 1).Item(1)))
                                            .Item("p_3") = Trim(UCase(c.Rows(cr).Item(0)))
                                            .Item("p_4") = val_freq
                                            output_tabella.Rows.Add(riga)
                                        End With
                                    End If
                                Next
                            Else
                                Exit For
                            End If
                        Next
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    Finally
                    End Try
                End If
            Case 3
                Dim rs_raw As Short = 0
                ' Case 3 copies result rows as they come, and stops if the table is missing, the
                ' result is empty or it has too many columns.
                If AppUtilities.TableExists(EnvironmentProbe.dgh(-354067577)) = True Then
                    rs_raw = 1
                End If
                If rs_raw = 0 Then
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354140067))
                    MsgBox("MANCANO I DATI")
                    Exit Sub
                End If
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353796094)
                Dim temp_tabella As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                If temp_tabella.Columns.Count = 0 Or temp_tabella.Rows.Count = 0 Then
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354140067))
                    MsgBox("MANCANO I DATI")
                    Exit Sub
                End If
                Dim fcr% = temp_tabella.Rows.Count
                Dim num_col% = temp_tabella.Columns.Count
                ' Every column counts toward the limit of 50 here, the first one included.
                If num_col% > 50 Then
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354140067))
                    MsgBox("LIMITE DI COLONNE SUPERATO,NON POSSO PROCEDERE")
                    Exit Sub
                End If
                Dim aco As Short
                aco = num_col%
                Try
                    For cr As Integer = 0 To fcr% - 1
                        Dim riga As DataRow = output_tabella.NewRow
                        With riga
                            .Item("p_1") = Trim(UCase(temp_tabella.Rows(cr).Item(0)))
                            .Item("p_3") = Trim(UCase(temp_tabella.Rows(cr).Item(1)))
                            ' p_4 holds column 2 as text through Str, trimmed of its leading
                            ' space.
                            .Item("p_4") = Trim(UCase(Str(temp_tabella.Rows(cr).Item(2))))
                            output_tabella.Rows.Add(riga)
                        End With
                    Next
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                Finally
                End Try
            Case 4
                ' CommandText holds a key such as "PROFILE|MIXED" rather than query text and is
                ' passed to FillDataTable the same way; IsCollapsed overrides either choice with
                ' the KEY_NOPG key.
                If AppUtilities.RedValue = 2 Then
                    AppUtilities.CommandText = "PROFILE|MIXED"
                Else
                    AppUtilities.CommandText = "PROFILE|KEY"
                End If
                If AppUtilities.IsCollapsed = True Then
                    AppUtilities.CommandText = "PROFILE|KEY_NOPG"
                End If
                Dim tor_dati As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                For cr As Integer = 0 To tor_dati.Rows.Count - 1
                    Dim lz$ = Nothing
                    ' Column 0 is numeric; values below 10 are padded to two digits, as in case 2.
                    If tor_dati.Rows(cr).Item(0) < 10 Then
                        lz$ = "0" & Format(Trim(tor_dati.Rows(cr).Item(0)), "")
                    Else
                        lz$ = Format(Trim(tor_dati.Rows(cr).Item(0)), "")
                    End If
                    Dim vf As Single
                    If AppUtilities.RedValue = 2 And AppUtilities.IsCollapsed = False Then
                        vf = tor_dati.Rows(cr).Item(2)
                    Else
                        vf = tor_dati.Rows(cr).Item(2)
                    End If
                    Dim val_freq As Integer
                    ' Same clamp and half-up rounding as case 1: 1200.3 gives 999, and 12.5 first
                    ' rounds to 12, then is bumped to 13.
                    If Int(Math.Round(Val(vf))) > 999 Then
                        val_freq = 999
                    Else
                        val_freq = Int(Math.Round(Val(vf)))
                    End If
                    If val_freq < 999 AndAlso Val(vf) - val_freq >= 0.5 Then val_freq += 1
                    Dim riga As DataRow = output_tabella.NewRow
                    With riga
                        .Item("p_1") = "KEY TEXT " & Trim(lz$)
                        .Item("p_3") = UCase(tor_dati.Rows(cr).Item(1))
                        .Item("p_4") = val_freq
                        output_tabella.Rows.Add(riga)
                    End With
                Next
            Case 5
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354061014)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                ' A count above 50 stops case 5 with a message taken from a fragment.
                If AppUtilities.FileSizeBytes > 50 Then
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354140067))
                    MsgBox(EnvironmentProbe.dgh(-353794583))
                    Exit Sub
                End If
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353794661)
                Dim temp_tabella As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' Starting at 1 skips the first result row.
                For co As Integer = 1 To temp_tabella.Rows.Count - 1
                    Dim vf As Single
                    vf = temp_tabella.Rows(co).Item(2)
                    ' Column 2 is scaled by ten and rounded to an integer: 0.37 becomes 3.7 and is
                    ' stored as 4, while 0.25 becomes 2.5 and rounds to even, giving 2.
                    vf = Int(Math.Round(Val(vf * 10)))
                    Dim riga As DataRow = output_tabella.NewRow
                    With riga
                        .Item("p_1") = Trim(UCase(temp_tabella.Rows(co).Item(0)))
                        .Item("p_3") = Trim(UCase(temp_tabella.Rows(co).Item(1)))
                        .Item("p_4") = vf
                        output_tabella.Rows.Add(riga)
                    End With
                Next

            Case 6
                If AppUtilities.TableExists(EnvironmentProbe.dgh(-354068779)) = False Then
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354140067))
                    MsgBox("MANCANO I DATI")
                    Exit Sub
                End If
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353794801)
                AppUtilities.FileSizeBytes = 0
                ' CountRows supplies the figure here instead of a scalar read, with the same reset
                ' to 0 and limit of 50.
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                If AppUtilities.FileSizeBytes > 50 Then
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354140067))
                    MsgBox("LIMITE DI COLONNE SUPERATO,NON POSSO PROCEDERE")
                    Exit Sub
                End If
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353794875)
                Dim temp_tabella As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' As in case 5, the first row is skipped, and column 2 is copied without
                ' conversion.
                For co As Integer = 1 To temp_tabella.Rows.Count - 1
                    Dim riga As DataRow = output_tabella.NewRow
                    With riga
                        .Item("p_1") = Trim(UCase(temp_tabella.Rows(co).Item(0)))
                        .Item("p_3") = Trim(UCase(temp_tabella.Rows(co).Item(1)))
                        .Item("p_4") = temp_tabella.Rows(co).Item(2)
                        output_tabella.Rows.Add(riga)
                    End With
                Next
        End Select
        ' The table is handed over before the save dialog, so cancelling the dialog does not undo
        ' it.
        AppUtilities.BulkCopyValue(output_tabella, EnvironmentProbe.dgh(-354140067))
        'FINE VISUALIZZAZIONE IN FINESTRA DI OUTPUT

        'CREAZIONE DI UN FILE HTML PER PRESENTARE I RISULTATI
        Dim estens$ = ".htm"
        Dim nome_file$
        ' IsRefreshing picks the default file name here, and further down the title rows, credit
        ' rows, style and script.
        If AppUtilities.IsRefreshing = False Then
            nome_file$ = "GALLEFEN_AnaProfile_Table" & estens$
        Else
            nome_file$ = "TL_AnaProfile_Table" & estens$
        End If
        Dim scd As New SaveFileDialog()
        scd.FileName = nome_file$
        scd.Filter = EnvironmentProbe.dgh(-353899580) & estens$
        scd.Title = EnvironmentProbe.dgh(-354143321)
        scd.InitialDirectory = AppUtilities.DataFolderPath
        ' A cancelled dialog or an empty name restores the cursor and leaves without writing any
        ' file.
        If (scd.ShowDialog() <> DialogResult.OK) Or (scd.FileName = String.Empty) Then
            Cursor.Current = Cursors.Default
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354140067))
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        'CODICE COMUNE A TUTTE LE TABELLE
        AppUtilities.ExportBuffer = String.Empty
        ' ExportBuffer is rebuilt from scratch, collects the whole page body and is cleared once
        ' copied into the page.
        AppUtilities.ExportBuffer = EnvironmentProbe.dgh(-353795004)
        AppUtilities.ExportBuffer += EnvironmentProbe.dgh(-353794994)
        AppUtilities.ExportBuffer += ("</TR>" & vbCrLf)

        Dim dtb As DataTable
        Dim catego() As String
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354139394)

        dtb = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' One entry per category row; each category yields a header cell followed by its items.
        ReDim catego(0 To dtb.Rows.Count - 1)

        Dim dtb_2 As DataTable
        Dim num_tes%
        For ch As Integer = 0 To dtb.Rows.Count - 1
            catego(ch) = dtb.Rows(ch).Item(0)
            AppUtilities.ExportBuffer += EnvironmentProbe.dgh(-353795004)
            AppUtilities.ExportBuffer += ("<TD WIDTH='97%'  Align='CENTER' Bgcolor='FFFFC0'>" & "<B><FONT FACE='Verdana' SIZE='2'>" & UCase(catego(ch)) & "</FONT></B>" & "</TD>")
            AppUtilities.ExportBuffer += ("</TR>" & vbCrLf)
            ' The category text is spliced into the query between two fragments.
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353795050) & catego(ch) & EnvironmentProbe.dgh(-353794077)
            dtb_2 = AppUtilities.FillDataTable(AppUtilities.CommandText)
            num_tes% = 0
            ' All rows but the last get one closing fragment, and the last row is written
            ' afterwards with a different one. The query must return at least one row, because row
            ' num_tes is read after the loop. With 4 rows, indexes 0 to 2 are written here and
            ' num_tes ends at 3.
            For r As Integer = 0 To dtb_2.Rows.Count - 2
                ' Str leaves a leading space on non-negative numbers, so a value of 5 is written
                ' as " 5" inside the quotes.
                AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.dgh(-354144067) & UCase(dtb_2.Rows(r).Item(1)) & Chr(34) & EnvironmentProbe.dgh(-354233079) & Chr(34) & _
                    Str(dtb_2.Rows(r).Item(2)) & Chr(34) & EnvironmentProbe.dgh(-354144158) & EnvironmentProbe.dgh(-354026867)
                num_tes% = num_tes% + 1
            Next
            AppUtilities.ExportBuffer = AppUtilities.ExportBuffer & EnvironmentProbe.dgh(-354144067) & UCase(dtb_2.Rows(num_tes%).Item(1)) & Chr(34) & EnvironmentProbe.dgh(-354233079) & Chr(34) & _
                Str(dtb_2.Rows(num_tes%).Item(2)) & Chr(34) & EnvironmentProbe.dgh(-354032519) & EnvironmentProbe.dgh(-354026867)

            AppUtilities.ExportBuffer += EnvironmentProbe.dgh(-353794175)
            AppUtilities.ExportBuffer += EnvironmentProbe.dgh(-354110848)
            ' The separator fragment goes only between categories, never after the last one.
            If ch < dtb.Rows.Count - 1 Then
                AppUtilities.ExportBuffer += EnvironmentProbe.dgh(-354184707)
            End If
        Next
        AppUtilities.ExportBuffer += EnvironmentProbe.dgh(-353794175)
        AppUtilities.ExportBuffer += EnvironmentProbe.dgh(-354110848)

        ' This path under the common application data folder is embedded in the page header.
        Dim presa_scaletta$ = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Temp_lab.mdf"

        Dim und As String = Nothing

        und = EnvironmentProbe.dgh(-354140919)
        und += EnvironmentProbe.dgh(-354140889)
        und = und & EnvironmentProbe.dgh(-354140986) & presa_scaletta$ & EnvironmentProbe.dgh(-354140964)
        und += EnvironmentProbe.dgh(-353899036)

        If AppUtilities.IsRefreshing = False Then
            und += ("<TR>" & "<TH Align='CENTER' Bgcolor='DADADA' ColSpan='4'>" & _
                "<B><FONT FACE='Verdana' SIZE='1' >GALLEFEN</FONT></B>" & _
                               "</TH>" & "</TR>" & vbCrLf)
            ' LastError is placed in a header row of its own.
            und = und & EnvironmentProbe.dgh(-354141115) & AppUtilities.LastError & ("</FONT>" & _
                           "</TH>" & "</TR>" & vbCrLf)
        Else
            und += EnvironmentProbe.dgh(-353794128)
            und = und & EnvironmentProbe.dgh(-354141115) & AppUtilities.LastError & ("</FONT>" & _
                           "</TH>" & "</TR>" & vbCrLf)
        End If

        ' With IsRefreshing off, three credit rows are added, two links and an edition line;
        ' otherwise only an edition line is added.
        If AppUtilities.IsRefreshing = False Then
            und += ("<TR>" & "<TH Align='CENTER' Bgcolor='DADADA' ColSpan='4'>" & _
                       "<FONT FACE='Verdana' SIZE='2'>" & "<A HREF = 'http://www.author.example'>" & "Mario Bianchi" & "</A>" & "</FONT>" & _
                       "</TH>" & "</TR>" & vbCrLf)
            und += ("<TR>" & "<TH Align='CENTER' Bgcolor='DADADA' ColSpan='4'>" & _
                       "<FONT FACE='Verdana' SIZE='2'>" & "<A HREF = 'https://github.com/example-user/GALLEFEN'>" & "GitHub" & "</A>" & "</FONT>" & _
                       "</TH>" & "</TR>" & vbCrLf)
            und += ("<TR>" & "<TH Align='CENTER' Bgcolor='DADADA' ColSpan='4'>" & _
                       "<FONT FACE='Verdana' SIZE='1'>" & "Italian Edition" & "</FONT>" & _
                       "</TH>" & "</TR>" & vbCrLf)
        Else
            und += ("<TR>" & "<TH Align='CENTER' Bgcolor='DADADA' ColSpan='4'>" & _
                       "<FONT FACE='Verdana' SIZE='1'>" & "English Edition" & "</FONT>" & _
                       "</TH>" & "</TR>" & vbCrLf)
        End If

        ' RedValue 2 forces the blank-row footer of case 3, whatever kind of table was produced.
        If AppUtilities.RedValue = 2 Then
            fos = 3
        End If
        Select Case fos
            ' Cases 1, 2 and 4 share one fragment, case 5 has its own, and cases 3 and 6 add a
            ' blank row.
            Case 1
                und += EnvironmentProbe.dgh(-353794355)
            Case 2
                und += EnvironmentProbe.dgh(-353794355)
            Case 3
                und += ("<TR>" & "<TH>" & _
                                 "<BR></BR>" & "</TH>" & "</TR>" & vbCrLf)
            Case 4
                und += EnvironmentProbe.dgh(-353794355)
            Case 5
                und += EnvironmentProbe.dgh(-353794310)
            Case 6
                und += ("<TR>" & "<TH>" & _
                                 "<BR></BR>" & "</TH>" & "</TR>" & vbCrLf)
        End Select
        und += EnvironmentProbe.dgh(-353899954)

        Dim stile_pg As String
        If AppUtilities.IsRefreshing = False Then
            stile_pg = Resources2.ResourceString35()
        Else
            stile_pg = Resources2.ResourceString42()
        End If
        ' The style resource goes before the body and the script resource after it.
        und = und & EnvironmentProbe.dgh(-354026867) & stile_pg & EnvironmentProbe.dgh(-354026867)
        und += AppUtilities.ExportBuffer
        AppUtilities.ExportBuffer = String.Empty

        Dim scpt_pg As String
        If AppUtilities.IsRefreshing = False Then
            scpt_pg = Resources2.ResourceString04()
        Else
            scpt_pg = Resources2.ResourceString12()
        End If

        und = und & EnvironmentProbe.dgh(-354026867) & scpt_pg

        Try
            ' The old file is deleted first, so opening the writer in append mode still starts
            ' from an empty file.
            AppUtilities.DeleteFileIfExists(scd.FileName)
            Using sw1 As New StreamWriter(scd.FileName, True)
                sw1.WriteLine(und)
                sw1.Close()
                Cursor.Current = Cursors.Default
                ' Process.Start opens the written file with the program associated with its
                ' extension; a failure here or while writing is shown as a message.
                System.Diagnostics.Process.Start(scd.FileName)
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
        End Try

        ' Runs whether writing succeeded or not, since the catch above does not leave the method.
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354140067))
        'FINE CREAZIONE FILE HTML
        Exit Sub
    End Sub
End Module
