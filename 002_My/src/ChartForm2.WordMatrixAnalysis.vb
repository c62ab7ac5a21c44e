' Runs a word-matrix analysis from database tables and handles the form's analysis buttons.
' Button4's handler shows OptionsDialog and reads the choice back through
' AppUtilities.LastErrorCode. Depending on that choice it runs BuildReport, RunAnalysis or
' RunCalculation; RunCalculation spreads dictionary frequencies over idents, finds each ident's
' top and runner-up column, bulk-copies the row shares and asks the user to confirm. Shared state
' travels through AppUtilities: CommandText holds each query before it runs, FileSizeBytes and
' TotalBytes take counts back, FileIndex gives the number of axes, and TimestampBuffer(13) = 3
' after a confirmed calculation makes Button4 refuse to run again. The co-occurrence and
' positional buttons branch on AppUtilities.IsDirty to rebuild tables or export reports.
Partial Class ChartForm2
    Inherits Form

    'Exec analysis of words matrix
    Private Sub RunCalculation()

        ' The wait cursor is restored after ExportResults, before any of the later message boxes,
        ' so the early exits further down need no reset of their own.
        Cursor.Current = Cursors.WaitCursor
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354343117)
        ' r ends up as the ident count, righe as the dictionary row count, colonne as the number
        ' of frequency columns, q as the number of ident/dictionary links, and trm as the axis
        ' count taken from FileIndex.
        Dim q, trm, righe, colonne, r, c, d, k As Integer

        Dim matrice_wrd_tot(,) As Double

        Dim vet_tot_riga() As Double
        Dim vet_colsum_riga() As Integer
        Dim trmsat As String
        Dim matrice_wrd_lem(,) As Double
        Dim strCos As String
        Dim sCommand As String
        Dim nMaxSel As Integer
        Dim idTrm1 As Object
        Dim sNote As String
        Dim answer As Short
        Dim nCount As Integer

        'Read the words dictionary
        Dim sTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        'Dictionary lines
        righe = sTable.Rows.Count

        'Compute the columns
        colonne = sTable.Columns.Count - 2
        ' Built from a fixed fragment plus the column count, e.g. colonne = 4 appends "4"; it is
        ' spliced five times into the word-selection query below.
        trmsat = EnvironmentProbe.GetString(-354025749) & Trim(colonne)

        'Compute the idents
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354343308)
        ' FileSizeBytes is cleared, handed to CountRows, and whatever it holds afterwards is taken
        ' as r, the number of idents; every ident-indexed array below is sized 0..r and used from
        ' 1.
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        r = AppUtilities.FileSizeBytes

        Dim words_4_rowsum() As String
        Dim rowsum As Double
        Dim max_sum_col As Double
        ' Indexed 1..colonne; slot 0 is never written.
        Dim nSumCell(colonne) As Double

        'Inizializza la matrice_wrd_tot con le frequenze
        ReDim matrice_wrd_tot(r, colonne)

        'Select words
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354342516) & trmsat & EnvironmentProbe.GetString(-354342482) & trmsat & EnvironmentProbe.GetString(-354342583) & trmsat & EnvironmentProbe.GetString(-354342560) & trmsat & EnvironmentProbe.GetString(-354342618) & trmsat
        ' Row c-1 of this table must hold, in field 1, the total for frequency column c; both the
        ' per-ident baseline and the dictionary normalisation below divide by that field.
        Dim sTable_W As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        For _rowIndex = 1 To colonne
            ' Baseline per ident: column total divided by ident count, e.g. 200 / 50 = 4.
            nSumCell(_rowIndex) = sTable_W.Rows(_rowIndex - 1)(1) / r
        Next

        ' Dictionary frequencies keep their source column index, so column c of the data sits at
        ' c+1 here and columns 0 and 1 stay zero.
        matrice_wrd_lem = New Double(righe, colonne + 1) {}
        For _rowIndex = 0 To righe - 1
            For c = 1 To colonne
                ' The first two columns of the dictionary table are skipped; data starts at column
                ' 2, matching colonne = Columns.Count - 2.
                matrice_wrd_lem(_rowIndex, c + 1) = sTable.Rows(_rowIndex)(c + 1)
            Next
        Next

        ' Divide the frequency by tot selected words
        For _rowIndex = 0 To righe - 1
            For c = 1 To colonne
                ' Turns each count into a share of its column total, e.g. 10 / 200 = 0.05; a zero
                ' column total would yield a non-finite value here.
                matrice_wrd_lem(_rowIndex, c + 1) /= sTable_W.Rows(c - 1)(1)
            Next c
        Next _rowIndex

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354342717)
        ' Field 0 of each row is taken as a 1-based ident index into matrice_wrd_tot and field 1
        ' as a 1-based dictionary row, shifted to 0-based when read.
        Dim sTable_ID As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        q = sTable_ID.Rows.Count

        For _rowIndex = 1 To r
            For d = 1 To colonne
                ' Every ident starts at the column baseline, so idents without a link keep the
                ' plain average.
                matrice_wrd_tot(_rowIndex, d) = nSumCell(d)
            Next
        Next

        For _rowIndex = 0 To q - 1
            For d = 1 To colonne
                ' Multiplying baseline by share gives count / r: 4 × 0.05 = 0.2 = 10 / 50. An
                ' ident linked to several dictionary rows is multiplied once per link.
                matrice_wrd_tot(sTable_ID.Rows(_rowIndex)(0), d) *= matrice_wrd_lem(sTable_ID.Rows(_rowIndex)(1) - 1, d + 1)
            Next
        Next

        'Somma di riga
        ReDim vet_colsum_riga(r)
        ReDim vet_tot_riga(r)
        ' vs holds each ident's runner-up column, vet_colsum_riga its top column, vet_tot_riga its
        ' row total and words_4_rowsum its label.
        Dim vs(r) As Integer
        ReDim words_4_rowsum(r)

        For _rowIndex = 1 To r

            'Inizializza la prima occorrenza dove il coseno è il massimo
            max_sum_col = 0 : rowsum = 0
            ' Strict ">" keeps the first column on ties, and the top column stays 0 when no value
            ' in the row is positive.
            For c = 1 To colonne
                vet_tot_riga(_rowIndex) = vet_tot_riga(_rowIndex) + matrice_wrd_tot(_rowIndex, c)
                If (matrice_wrd_tot(_rowIndex, c) > max_sum_col) Then
                    max_sum_col = matrice_wrd_tot(_rowIndex, c)
                    vet_colsum_riga(_rowIndex) = c
                End If
            Next

            For c = 1 To colonne
                ' Runner-up is the largest positive value outside the top column; it stays 0 when
                ' none exists, and column 0 of matrice_wrd_tot is never written, so it then reads
                ' as 0.
                If c <> vet_colsum_riga(_rowIndex) And matrice_wrd_tot(_rowIndex, c) > rowsum Then
                    rowsum = matrice_wrd_tot(_rowIndex, c)
                    vs(_rowIndex) = c
                End If
            Next
        Next

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354342013) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354341969)
        ' Row _rowIndex-1 of this result is matched to ident _rowIndex, so it needs at least r
        ' rows in ident order; field 0 is compared with the ident's top column.
        Dim sTable_Dic As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        Dim semaf As Single
        semaf = 0.5

        For _rowIndex = 1 To r
            If vet_tot_riga(_rowIndex) > 0 Then
                vet_tot_riga(_rowIndex) = vet_tot_riga(_rowIndex)
            Else
                ' A non-positive total is replaced by 0.0001 so the share divisions below and in
                ' the bulk-copy rows never divide by zero.
                vet_tot_riga(_rowIndex) = 0.0001
            End If

            ' Modo 2 considera anche la seconda occorrenza: TOT TOP SEL
            If vet_colsum_riga(_rowIndex) <> sTable_Dic.Rows(_rowIndex - 1)(0) Or (((matrice_wrd_tot(_rowIndex, vet_colsum_riga(_rowIndex)) / vet_tot_riga(_rowIndex)) - (matrice_wrd_tot(_rowIndex, vs(_rowIndex)) / vet_tot_riga(_rowIndex))) < semaf) Then
                words_4_rowsum(_rowIndex) = EnvironmentProbe.GetString(-354030486)
            Else
                ' Reached only when the top column matches and the lead is at least 0.5, e.g.
                ' shares 0.7 and 0.1.
                words_4_rowsum(_rowIndex) = EnvironmentProbe.GetString(-354026392)
            End If

        Next

        ' The same text is later used as the bulk-copy destination table name.
        sCommand = EnvironmentProbe.GetString(-354066139)
        AppUtilities.RunConditionalUpdate(sCommand)

        ' Howmany axis
        trm = AppUtilities.FileIndex

        'Costruzione della query del word_cos
        strCos = EnvironmentProbe.GetString(-354342127)
        ' Axes 1..trm-1 get one closing fragment and the last axis a different one, so the text is
        ' built in two steps.
        For k = 1 To trm - 1
            strCos = strCos & EnvironmentProbe.GetString(-354025688) & Trim(Str(k)) & EnvironmentProbe.GetString(-354121043)
        Next
        strCos = strCos & EnvironmentProbe.GetString(-354025688) & Trim(Str(trm)) & EnvironmentProbe.GetString(-354121027)

        AppUtilities.ExecuteNonQuery(strCos)

        ' Columns added by name only are String columns, so the numbers placed in them are stored
        ' as text.
        Dim ColsCos As New DataTable

        ColsCos.Columns.Add(EnvironmentProbe.GetString(-354121140))
        ColsCos.Columns.Add(EnvironmentProbe.GetString(-354342161))
        ColsCos.Columns.Add(EnvironmentProbe.GetString(-354121134))
        ColsCos.Columns.Add(EnvironmentProbe.GetString(-354342159))

        For k = 1 To trm - 1
            ' One share column per axis; the same naming expression must be used when filling rows
            ' or the indexer will not find the column.
            ColsCos.Columns.Add(EnvironmentProbe.GetString(-354025688) & Trim(Str(k)) & EnvironmentProbe.GetString(-354117844))
        Next

        ColsCos.Columns.Add(EnvironmentProbe.GetString(-354025688) & Trim(Str(trm)) & EnvironmentProbe.GetString(-354117844))

        For _rowIndex = 1 To r
            Dim nRowCos As DataRow
            nRowCos = ColsCos.NewRow()

            ' Fixed columns: ident number, the constant 3, top column, and the label chosen above.
            nRowCos(EnvironmentProbe.GetString(-354121140)) = Val(CStr(_rowIndex))
            'Tipo di dato double
            nRowCos(EnvironmentProbe.GetString(-354342161)) = 3
            nRowCos(EnvironmentProbe.GetString(-354121134)) = vet_colsum_riga(_rowIndex)
            nRowCos(EnvironmentProbe.GetString(-354342159)) = words_4_rowsum(_rowIndex)

            For k = 1 To trm - 1
                ' Axis k reads column k of matrice_wrd_tot, so FileIndex must not exceed colonne;
                ' e.g. 0.2 over a total of 0.8 stores 0.25.
                nRowCos(EnvironmentProbe.GetString(-354025688) & Trim(Str(k)) & EnvironmentProbe.GetString(-354117844)) = matrice_wrd_tot(_rowIndex, k) / vet_tot_riga(_rowIndex)
            Next

            nRowCos(EnvironmentProbe.GetString(-354025688) & Trim(Str(trm)) & EnvironmentProbe.GetString(-354117844)) = matrice_wrd_tot(_rowIndex, trm) / vet_tot_riga(_rowIndex)

            'Adding the row!
            ColsCos.Rows.Add(nRowCos)
        Next

        Dim sTableName As String = EnvironmentProbe.GetString(-354066139)
        ' Rows are written in one bulk copy into the table named by the same text run before the
        ' query was built.
        AppUtilities.BulkCopyValue(ColsCos, sTableName)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354342267) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354342210)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354342376)
        Dim sTable_Cos As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        nMaxSel = sTable_Cos.Rows(0)(0)
        ' The first row of this result must exist; its field 1 is kept in idTrm1 for the
        ' comparison after export.
        idTrm1 = sTable_Cos.Rows(0)(1)

        ' nMaxSel is taken from this scalar query, and the comparison with idTrm1 decides between
        ' the info message and the confirmation path.
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354341496)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        nMaxSel = AppUtilities.FileSizeBytes

        'Close the hourglass window
        OptionsDialog.Close()

        ' OptionsDialog is closed before ExportResults runs.
        ExportResults()

        Cursor.Current = Cursors.Default

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354341441)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

        ' Equal values end the run with TimestampBuffer(13) = 0, so Button4 stays usable.
        If nMaxSel = idTrm1 Then
            MsgBox(AppUtilities.Messages(1372))
            AppUtilities.TimestampBuffer(13) = 0
        Else
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354341648)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

            ' The counted rows must equal FileIndex, the axis count; otherwise the run stops with
            ' state 0 and the user sees the expected count.
            If AppUtilities.FileSizeBytes <> AppUtilities.FileIndex Then
                MsgBox(EnvironmentProbe.GetString(-354341733) & CDbl(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354341701))
                AppUtilities.TimestampBuffer(13) = 0
                Exit Sub
            End If

            sNote = AppUtilities.Messages(1587)
            ' The prompt shows the gap, the total and the gap as a fraction, e.g. nMaxSel 120 and
            ' idTrm1 90 give 30 and 0.25, with one character replaced in the formatted text.
            answer = MsgBox(Str(nMaxSel - idTrm1) & EnvironmentProbe.GetString(-354025432) & Str(nMaxSel) & EnvironmentProbe.GetString(-354044420) & Replace(Format((nMaxSel - idTrm1) / nMaxSel, EnvironmentProbe.GetString(-354341783)), EnvironmentProbe.GetString(-354028885), EnvironmentProbe.GetString(-354028877)) & EnvironmentProbe.GetString(-354341763) & LCase(AppUtilities.Messages(1360)) & EnvironmentProbe.GetString(-354032587) & AppUtilities.Messages(1373) & EnvironmentProbe.GetString(-354037057) & sNote & EnvironmentProbe.GetString(-354064331) & Str(idTrm1) & EnvironmentProbe.GetString(-354037057) & AppUtilities.Messages(920) & EnvironmentProbe.GetString(-354037057) & AppUtilities.Messages(1371), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)

            If answer = MsgBoxResult.No Then
                ' Declining leaves state 0, so Button4 can start a new analysis.
                AppUtilities.TimestampBuffer(13) = 0
                Exit Sub
            End If

            sCommand = EnvironmentProbe.GetString(-354341882)
            AppUtilities.RunConditionalUpdate(sCommand)
            ' State 3 is what OnMainActionClick checks to block a second run, so it is set only
            ' after the user agrees.
            AppUtilities.TimestampBuffer(13) = 3
            UpdateMenuState()

            PrimaryButton2.Enabled = False
            ' Chart controls are hidden before the results view is rebuilt.
            GetGraphControl().Visible = False
            GetPepcoControl().Visible = False
            GetGraphSheet().Visible = False
            GetChartControl().Visible = False

            ' IsTrialMode stays False while the combo box is cleared, refilled and given its Text,
            ' and is set True again just before ShowResultsView.
            AppUtilities.IsTrialMode = False
            ' Four fixed entries first; Messages(266) is also the entry selected further down.
            GetViewComboBox().Items.Clear()
            GetViewComboBox().Items.Add(AppUtilities.Messages(266))
            GetViewComboBox().Items.Add(AppUtilities.Messages(1223))
            GetViewComboBox().Items.Add(AppUtilities.Messages(672))
            GetViewComboBox().Items.Add(AppUtilities.Messages(1248))

            sCommand = EnvironmentProbe.GetString(-354341860)
            AppUtilities.RunConditionalUpdate(sCommand)

            If Not AppUtilities.IsDirty Then
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354144532)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                nCount = AppUtilities.FileSizeBytes
                ' Without IsDirty the extra view is offered only for at most 3000 rows and when
                ' Labels(1) differs from a fixed text.
                If nCount <= 3000 And AppUtilities.Labels(1) <> EnvironmentProbe.GetString(-354341835) Then
                    GetViewComboBox().Items.Add(AppUtilities.Messages(308))
                End If
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354340924)
                AppUtilities.TotalBytes = 0
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.TotalBytes)
                ' With IsDirty a different extra view is offered, limited to at most 3000 rows
                ' counted via TotalBytes.
                If AppUtilities.TotalBytes <= 3000 Then
                    GetViewComboBox().Items.Add(AppUtilities.Messages(1360))
                End If
            End If

            GetViewComboBox().Text = AppUtilities.Messages(266)
            GetTableViewRadio().ForeColor = Color.White
            GetGridViewRadio().ForeColor = Color.Yellow
            GetGridViewRadio().Checked = True
            AppUtilities.IsTrialMode = True
            ' Called only after IsTrialMode is back to True.
            ShowResultsView()
        End If

        ' Restores the cursor for the paths that did not exit early.
        Cursor.Current = Cursors.Default

    End Sub

    'Execute all words in "trmsel"
    Private Sub BuildReport()

        Dim trm As Integer
        Dim WideCurrent As String
        Dim sTable As DataTable
        Dim sCommand As String

        'Costruzione della query del word_cos senza considerare solo le category
        sCommand = EnvironmentProbe.GetString(-353957599)
        ' The cleared name is the same one WordCos is bulk-copied into below, so each run starts
        ' from an empty destination.
        AppUtilities.RunConditionalUpdate(sCommand)
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354340956)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' Seven String columns: a padded axis label, a constant, four copied fields and their
        ' ratio.
        Dim WordCos As New DataTable
        WordCos.Columns.Add(EnvironmentProbe.GetString(-353977346))
        WordCos.Columns.Add(EnvironmentProbe.GetString(-354341065))
        WordCos.Columns.Add(EnvironmentProbe.GetString(-354079288))
        WordCos.Columns.Add(EnvironmentProbe.GetString(-353977470))
        WordCos.Columns.Add(EnvironmentProbe.GetString(-353977462))
        WordCos.Columns.Add(EnvironmentProbe.GetString(-353931662))
        WordCos.Columns.Add(EnvironmentProbe.GetString(-353904405))

        'Every WordCos with itself dimension space
        For trm = 1 To AppUtilities.FileIndex
            WideCurrent = Trim(Str(trm))
            'TRIMSEL selection: indicates total
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354341063) & WideCurrent & EnvironmentProbe.GetString(-354341134) & WideCurrent & EnvironmentProbe.GetString(-354341211) & WideCurrent & EnvironmentProbe.GetString(-354348577) & WideCurrent & EnvironmentProbe.GetString(-354105510)
            sTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            For _rowIndex = 0 To sTable.Rows.Count - 1
                Dim W_cos As DataRow
                W_cos = WordCos.NewRow()
                ' VB converts the text to a number for this comparison, so axes 1 to 9 get one
                ' prefix and axis 10 and above another, e.g. "7" takes the first branch and "12"
                ' the second.
                If WideCurrent < 10 Then
                    W_cos(EnvironmentProbe.GetString(-353977346)) = EnvironmentProbe.GetString(-354348669) & String.Format(EnvironmentProbe.GetString(-353977797), WideCurrent)
                Else
                    W_cos(EnvironmentProbe.GetString(-353977346)) = EnvironmentProbe.GetString(-353933069) & String.Format(EnvironmentProbe.GetString(-353977797), WideCurrent)
                End If

                W_cos(EnvironmentProbe.GetString(-354341065)) = EnvironmentProbe.GetString(-353943629)

                W_cos(EnvironmentProbe.GetString(-354079288)) = sTable.Rows(_rowIndex)(0)
                W_cos(EnvironmentProbe.GetString(-353977470)) = sTable.Rows(_rowIndex)(1)
                W_cos(EnvironmentProbe.GetString(-353977462)) = sTable.Rows(_rowIndex)(2)
                W_cos(EnvironmentProbe.GetString(-353931662)) = sTable.Rows(_rowIndex)(3)
                ' Ratio of the third to the fourth field, e.g. 6 / 24 = 0.25; the fourth field
                ' must be non-zero.
                W_cos(EnvironmentProbe.GetString(-353904405)) = sTable.Rows(_rowIndex)(2) / sTable.Rows(_rowIndex)(3)

                WordCos.Rows.Add(W_cos)

            Next

        Next

        Dim sTableName As String = EnvironmentProbe.GetString(-353957599)
        ' All axes go in one bulk copy after the loop.
        AppUtilities.BulkCopyValue(WordCos, sTableName)

        sCommand = EnvironmentProbe.GetString(-354040336)
        AppUtilities.RunConditionalUpdate(sCommand)

        For _rowIndex = 1 To AppUtilities.FileIndex
            ' The same update runs at the start of every pass and once more after the loop.
            sCommand = EnvironmentProbe.GetString(-354348655)
            AppUtilities.RunConditionalUpdate(sCommand)
            ' Only the first pass uses a different middle fragment; every pass splices FileIndex
            ' four times and the pass number once.
            If _rowIndex = 1 Then
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354348617) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354348791) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354348958) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354349024) & Trim(Str(_rowIndex)) & EnvironmentProbe.GetString(-354349015) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354348159)
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354348617) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354348111) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354348958) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354349024) & Trim(Str(_rowIndex)) & EnvironmentProbe.GetString(-354349015) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354348159)
            End If
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' Passes after the first run one extra statement after the insert.
            If _rowIndex <> 1 Then
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354348405)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
        Next

        ' This trio of updates runs twice, before and after the four statements below.
        sCommand = EnvironmentProbe.GetString(-354348430)
        AppUtilities.RunConditionalUpdate(sCommand)

        sCommand = EnvironmentProbe.GetString(-354348536)
        AppUtilities.RunConditionalUpdate(sCommand)

        sCommand = EnvironmentProbe.GetString(-354348506)
        AppUtilities.RunConditionalUpdate(sCommand)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354348484)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354347668)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354347915)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354347013)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        sCommand = EnvironmentProbe.GetString(-354348430)
        AppUtilities.RunConditionalUpdate(sCommand)

        sCommand = EnvironmentProbe.GetString(-354348536)
        AppUtilities.RunConditionalUpdate(sCommand)

        sCommand = EnvironmentProbe.GetString(-354348506)
        AppUtilities.RunConditionalUpdate(sCommand)

        sCommand = EnvironmentProbe.GetString(-354348655)
        AppUtilities.RunConditionalUpdate(sCommand)

        ' Also run by ResetState and the positional handler.
        sCommand = EnvironmentProbe.GetString(-353978272)
        AppUtilities.RunConditionalUpdate(sCommand)

    End Sub

    'executes words checkbox
    Private Sub OnMainActionClick(ByVal sender As Object, ByVal e As EventArgs) Handles Button4.Click

        ' State 3 is set after a confirmed RunCalculation; from then on this handler only shows a
        ' message and disables Button4 and Button10.
        If AppUtilities.TimestampBuffer(13) = 3 Then
            MsgBox(EnvironmentProbe.GetString(-354347313))
            GetButton4().Enabled = False
            GetButton10().Enabled = False
            Exit Sub
        End If

        'Interval book setting
        OptionsDialog.Text = UCase(AppUtilities.Messages(1368)) & EnvironmentProbe.GetString(-354347295) & Str(AppUtilities.FileIndex) & EnvironmentProbe.GetString(-354032587) & AppUtilities.Messages(266) & EnvironmentProbe.GetString(-354033111)
        OptionsDialog.HeaderLabel.Visible = True
        OptionsDialog.HeaderLabel.Text = AppUtilities.Messages(1588)
        OptionsDialog.OptionButton1.Text = AppUtilities.Messages(1589) & EnvironmentProbe.GetString(-354032587) & AppUtilities.Messages(800)
        OptionsDialog.OptionButton2.Visible = True
        OptionsDialog.OptionButton1.Visible = True
        OptionsDialog.OptionButton2.Text = EnvironmentProbe.GetString(-354347275)
        OptionsDialog.OptionButton3.Text = EnvironmentProbe.GetString(-353995750)
        OptionsDialog.OptionButton4.Text = AppUtilities.Messages(1590)
        OptionsDialog.OptionButton5.Text = AppUtilities.Messages(1255)
        OptionsDialog.OptionButton3.Visible = True
        OptionsDialog.OptionButton4.Visible = True
        OptionsDialog.OptionButton5.Visible = True
        OptionsDialog.ExtraOption.Visible = True
        OptionsDialog.ProgressLabel.Visible = False

        AppUtilities.TimeSourceName = EnvironmentProbe.GetString(-354347370)
        ' LastErrorCode is read once the modal dialog returns: 3 aborts, 2 takes the report path,
        ' any other value the standard path.
        OptionsDialog.ShowDialog()

        If AppUtilities.LastErrorCode = 3 Then

            'abort the operation
            OptionsDialog.Close()
            Exit Sub
        End If

        OptionsDialog.Close()

        ' The timer is disabled only after the abort check, so cancelling leaves it running.
        RefreshTimer.Enabled = False

        If AppUtilities.LastErrorCode = 2 Then

            'Check the size the corpus
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354347360)
            AppUtilities.TotalBytes = 0L
            ' Corpus size comes back through TotalBytes; below 50 the report is refused and the
            ' count is shown.
            AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)

            If AppUtilities.TotalBytes < 50 Then
                'abort because the corpus is insufficient
                OptionsDialog.Close()
                MsgBox(AppUtilities.Messages(1591) & EnvironmentProbe.GetString(-354032587) & Str(AppUtilities.TotalBytes) & EnvironmentProbe.GetString(-354028804) & AppUtilities.Messages(1592) & EnvironmentProbe.GetString(-354347445) & AppUtilities.Messages(1593) & EnvironmentProbe.GetString(-354028877), vbCritical)
            Else
                Cursor.Current = Cursors.WaitCursor
                ' EndIndex is set to 222 before BuildReport starts.
                AppUtilities.EndIndex = 222
                BuildReport()
                Cursor.Current = Cursors.Default
            End If

        Else

            Cursor.Current = Cursors.WaitCursor

            'Standard mode
            If Not AppUtilities.IsDirty Then

                ' Without IsDirty the standard path uses RunAnalysis instead of the word-matrix
                ' calculation.
                RunAnalysis()
            Else

                'Analyze the words matrix all in trmsel
                RunCalculation()

                OptionsDialog.Close()
            End If

            'reset cursor
            Cursor.Current = Cursors.Default

        End If

    End Sub


    'analysis of significant words
    Private Sub ResetState()
        Cursor.Current = Cursors.WaitCursor
        ' ExportReport runs with LastErrorCode 45 and EndIndex 1414; LastErrorCode goes back to 0
        ' afterwards.
        AppUtilities.LastErrorCode = 45
        AppUtilities.EndIndex = 1414
        ExportReport()
        AppUtilities.LastErrorCode = 0
        AppUtilities.EndIndex = 1414
        Dim sCommand As String = EnvironmentProbe.GetString(-353957599)
        ' Runs the same two commands that begin and end BuildReport.
        AppUtilities.RunConditionalUpdate(sCommand)
        sCommand = EnvironmentProbe.GetString(-353978272)
        AppUtilities.RunConditionalUpdate(sCommand)
        Cursor.Current = Cursors.Default
    End Sub

    'MULTI-COMPARISON ANALYSIS MENU ITEMS
    'Cooccorrences
    Private Sub OnOpenClick(ByVal sender As Object, ByVal e As EventArgs) Handles CooccurrenceButton.Click

        'Set of temporary variables
        Dim ierror As Short
        Dim titolo As String
        Dim nValue As Object

        If Not AppUtilities.IsDirty Then
            'Standard cases
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354347424)
            AppUtilities.LoadFactor = 0.0F
            AppUtilities.ReadFirstSingle(AppUtilities.CommandText, AppUtilities.LoadFactor)
            ' The first single-precision value from the query is checked against 3.84; anything
            ' lower stops with an information message.
            nValue = AppUtilities.LoadFactor

            If nValue < 3.84 Then
                MsgBox(AppUtilities.Messages(482) & EnvironmentProbe.GetString(-354033414) & AppUtilities.Messages(840) & EnvironmentProbe.GetString(-354033414) & AppUtilities.Messages(954), vbInformation, EnvironmentProbe.GetString(-354033533))
                Exit Sub
            End If

            titolo = EnvironmentProbe.GetString(-354110357)
            AppUtilities.TableExists(titolo)

            Cursor.Current = Cursors.WaitCursor

            ierror = 0

            ' USE POSITIONAL CRITERION?
            If AppUtilities.TableExists(_filePaths(1)) Then
                ierror = 1
            End If

            If ierror = 1 Then
                RefreshView()
                Exit Sub
            End If

            'RESET cooccorence matrix
            AppUtilities.RunConditionalUpdate(_filePaths(1))

            ' ierror is always 0 here, so BuildDataTables runs whenever the existence check
            ' failed, with LastErrorCode 27 left set afterwards.
            If ierror = 1 Or ierror = 0 Then

                AppUtilities.LastErrorCode = 27

                BuildDataTables()

                ierror = 0
                If AppUtilities.TableExists(_filePaths(1)) Then
                    ierror = 1
                End If
            End If

        Else

            'Case HPP
            titolo = EnvironmentProbe.GetString(-354110357)
            AppUtilities.TableExists(titolo)

            Cursor.Current = Cursors.WaitCursor

            ierror = 0

            ' USE POSITIONAL CRITERION?
            titolo = EnvironmentProbe.GetString(-354347481)
            If AppUtilities.TableExists(titolo) Then
                ierror = 1
            End If

            If ierror = 1 Then
                ' LastErrorCode 25 is in force only during RefreshView and is cleared before the
                ' exit.
                AppUtilities.LastErrorCode = 25
                RefreshView()
                AppUtilities.LastErrorCode = 0
                Exit Sub
            End If

            'RESET cooccorence matrix
            titolo = EnvironmentProbe.GetString(-354347481)
            AppUtilities.RunConditionalUpdate(titolo)

            If ierror = 1 Or ierror = 0 Then

                ' Unlike the refresh branch, 25 is not cleared after BuildDataTables.
                AppUtilities.LastErrorCode = 25

                BuildDataTables()

                ierror = 0
                titolo = EnvironmentProbe.GetString(-354347481)
                If AppUtilities.TableExists(titolo) Then
                    ierror = 1
                End If
            End If

        End If

        Cursor.Current = Cursors.Default

    End Sub

    'Positional analysis and bipartite graph
    Private Sub OnMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles PositionalButton.Click

        ' With IsDirty the export goes through ResetState; otherwise two dialogs are shown first.
        If AppUtilities.IsDirty Then
            'HPP
            ResetState()
        Else

            'HPM
            OptionsDialog.Close()
            OptionsDialog.Text = AppUtilities.Messages(1053)
            OptionsDialog.HeaderLabel.Text = AppUtilities.Messages(846)
            OptionsDialog.OptionButton2.Text = AppUtilities.Messages(106)
            OptionsDialog.OptionButton1.Text = AppUtilities.Messages(113)
            OptionsDialog.OptionButton3.Text = AppUtilities.Messages(231)
            OptionsDialog.OptionButton4.Text = AppUtilities.Messages(689)
            OptionsDialog.OptionButton5.Text = AppUtilities.Messages(1255)
            OptionsDialog.OptionButton1.Visible = True
            OptionsDialog.HeaderLabel.Visible = True
            OptionsDialog.OptionButton2.Visible = True
            OptionsDialog.OptionButton3.Visible = True
            OptionsDialog.OptionButton4.Visible = True
            OptionsDialog.OptionButton5.Visible = True
            OptionsDialog.ExtraOption.Visible = False
            OptionsDialog.ProgressLabel.Visible = False
            OptionsDialog.ShowDialog()

            OptionsDialog.Close()
            ' The first dialog's choice is read through LastErrorCode: 3 exits, 2 sets BatchSize 5
            ' and anything else 1.
            If AppUtilities.LastErrorCode = 3 Then

                'exit
                OptionsDialog.Close()
                Exit Sub
            End If

            OptionsDialog.Close()

            If AppUtilities.LastErrorCode = 2 Then
                AppUtilities.BatchSize = 5
            Else
                AppUtilities.BatchSize = 1
            End If

            OptionsDialog.Text = AppUtilities.Messages(1055)
            OptionsDialog.HeaderLabel.Text = AppUtilities.Messages(422)
            OptionsDialog.OptionButton2.Text = UCase(AppUtilities.Messages(219))
            OptionsDialog.HeaderLabel.Visible = True
            OptionsDialog.OptionButton2.Visible = True
            OptionsDialog.OptionButton1.Visible = False
            OptionsDialog.OptionButton3.Visible = False
            OptionsDialog.OptionButton4.Visible = False
            OptionsDialog.OptionButton5.Visible = False
            OptionsDialog.ExtraOption.Visible = False
            OptionsDialog.ProgressLabel.Visible = True

            ' Shown modeless and refreshed so the progress dialog paints before ExportReport
            ' blocks the form.
            OptionsDialog.Show()
            OptionsDialog.Refresh()

            AppUtilities.LastErrorCode = 45
            ' Same 45-then-0 bracket as ResetState, but EndIndex is left as it was.
            ExportReport()
            AppUtilities.LastErrorCode = 0

            OptionsDialog.Close()

            Dim sCommand As String = EnvironmentProbe.GetString(-353978272)
            ' Runs the same closing update as ResetState and the end of BuildReport.
            AppUtilities.RunConditionalUpdate(sCommand)

            Cursor.Current = Cursors.Default

        End If

    End Sub


End Class
