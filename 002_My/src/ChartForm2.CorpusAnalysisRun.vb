' Drives one full analysis pass from the form. It issues a long, fixed sequence of database
' commands and stages four query results into work tables by re-creating each table and
' bulk-copying into it. It then turns further query results into in-memory matrices for
' Statistics.Calculate and StatisticsReport.RunAnalysis, binds one result table to the first grid,
' and writes derived tables back through bulk copies. Most steps go through shared members of the
' form such as CommandText, FooterText, FileSizeBytes, TotalBytes and FileIndex, so each query
' must be built and run before the next one overwrites them. The builtin and browse flags choose
' between parallel command variants and decide when the progress form closes.
Partial Friend NotInheritable Class ChartForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' builtin selects the built-in command variants over the others. browse changes the first
    ''' command and decides which step closes the progress form. footer is spliced into most command
    ''' texts; for a built-in run that is not a browse run it is replaced, and the caller gets the
    ''' new value back through ByRef. id sets the upper bound of the groups array filled near the
    ''' end.
    ''' </summary>
    Private Sub RunAnalysis(ByVal builtin As Boolean, ByVal browse As Boolean, ByRef footer As String, ByRef id As Int16)
        Dim stringa2 As String, stringa As String, Tumulti5 As String, st As String
        Dim i As Int32, co As Int32, x As Int32
        Dim TabEle As DataTable, Mat As DataTable, TabDiseq As DataTable
        Dim ExitTb As DataTable, AlfaEle As DataTable, Ele As DataTable, tabTit As DataTable
        Dim pq As Int16
        Dim numero1 As Int32, numero2 As Int32, numero3 As Int32, numero4 As Int32, numero5 As Int32
        Dim MatriceINCR(,) As Double
        Dim IndT As DataTable, tabValori As DataTable, dtenne As DataTable, Vt As DataTable
        Dim tabCOR As DataTable, TABELLA As DataTable, dtt As DataTable, TabelleX As DataTable
        Dim matrice() As Double
        Dim Riga As DataRow, rowa As DataRow
        Dim ndim1 As Int32
        Dim Ndim As Int16
        Dim ns As String
        Dim etichette() As String
        Dim vt2() As Single
        Dim matriceSingle(,) As Single, matriceSingle2(,) As Single
        Dim colonnaJoin As DataColumn
        Dim ordine As String, stringaNum As String
        Dim temp1 As Int32, temp2 As Int32, t1 As Int32, lungh2 As Int32
        Dim groups() As Int32
        Dim numeroAssi As Int16
        Dim conteggio As Int32
        Dim risultato As Boolean, normalizza As Boolean
        '
        If builtin = False Then
            ' Non-built-in path: the footer value is spliced into the first command and then kept
            ' in HeaderText.
            CommandText = EnvironmentProbe.DecodeString(-354360519) & footer & EnvironmentProbe.DecodeString(-354360675)
            ExecuteNonQuery(CommandText)
            HeaderText = footer
            stringa2 = EnvironmentProbe.DecodeString(-354037537)
            RunConditionalUpdate(stringa2)
            ' Comparing Labels(1) with one decoded value picks between two alternative commands.
            ' The same test reappears at several later steps, so the chosen variant stays
            ' consistent through the pass.
            If Labels(1) <> EnvironmentProbe.DecodeString(-354341835) Then
                CommandText = EnvironmentProbe.DecodeString(-354359831)
            Else
                CommandText = EnvironmentProbe.DecodeString(-354360094)
            End If
            ExecuteNonQuery(CommandText)
        Else
            ' Built-in path: a browse run keeps the caller's footer. Otherwise footer is rebuilt
            ' from FileIndex and written back to the caller.
            If browse = True Then
                CommandText = EnvironmentProbe.DecodeString(-354359407) & footer & EnvironmentProbe.DecodeString(-354359434) & footer & EnvironmentProbe.DecodeString(-354359742)
            Else
                ' Str puts a leading space before a non-negative number, so Trim is needed.
                ' FileIndex 3 gives " 3", which becomes "3" before it is appended to the decoded
                ' prefix.
                stringaNum = Str(FileIndex)
                footer = EnvironmentProbe.DecodeString(-354025749) & Trim(stringaNum)
                ' When TimestampBuffer(13) equals 3, only the middle fragment of the command
                ' changes. The prefix, both footer insertions and the closing fragment stay the
                ' same.
                If Not (TimestampBuffer(13) = 3) Then
                    CommandText = EnvironmentProbe.DecodeString(-354359696) & footer & EnvironmentProbe.DecodeString(-354359434) & footer & EnvironmentProbe.DecodeString(-354359742)
                Else
                    CommandText = EnvironmentProbe.DecodeString(-354359696) & footer & EnvironmentProbe.DecodeString(-354358827) & footer & EnvironmentProbe.DecodeString(-354359742)
                End If
            End If
            ExecuteNonQuery(CommandText)
            CommandText = EnvironmentProbe.DecodeString(-354359015)
            ExecuteNonQuery(CommandText)
            CommandText = EnvironmentProbe.DecodeString(-354359073)
            ExecuteNonQuery(CommandText)
            HeaderText = footer
            stringa2 = EnvironmentProbe.DecodeString(-354345688)
            RunConditionalUpdate(stringa2)
            CommandText = EnvironmentProbe.DecodeString(-354359124)
            ExecuteNonQuery(CommandText)
        End If
        ' These five names are passed to RunConditionalUpdate before any staging starts. Three of
        ' them are reused below as the bulk-copy targets of the staged tables.
        stringa2 = EnvironmentProbe.DecodeString(-354358366)
        RunConditionalUpdate(stringa2)
        stringa2 = EnvironmentProbe.DecodeString(-354358350)
        RunConditionalUpdate(stringa2)
        stringa2 = EnvironmentProbe.DecodeString(-354358461)
        RunConditionalUpdate(stringa2)
        stringa2 = EnvironmentProbe.DecodeString(-354358448)
        RunConditionalUpdate(stringa2)
        stringa2 = EnvironmentProbe.DecodeString(-354068779)
        RunConditionalUpdate(stringa2)
        ' First staging step: a command built around footer is run, and its result is read back
        ' with LoadColumnValues and FillDataTable. The table is then re-created and bulk-copied
        ' under a fixed name. The same sequence repeats below for AlfaEle, Ele and tabTit.
        If builtin = False Then
            CommandText = EnvironmentProbe.DecodeString(-354358426) & footer & EnvironmentProbe.DecodeString(-354358499) & footer & EnvironmentProbe.DecodeString(-354358585) & footer
        Else
            CommandText = EnvironmentProbe.DecodeString(-354358660) & footer & EnvironmentProbe.DecodeString(-354358729) & footer
        End If
        ExecuteNonQuery(CommandText)
        ' filtro is the single filter used by all four LoadColumnValues calls in this method.
        Dim filtro As String = EnvironmentProbe.DecodeString(-354357991)
        LoadColumnValues(FooterText, filtro)
        ExitTb = FillDataTable(FooterText)
        ' This name is passed to RunConditionalUpdate right after each FillDataTable in the
        ' staging steps.
        stringa2 = EnvironmentProbe.DecodeString(-354068779)
        RunConditionalUpdate(stringa2)
        ' The column list starts with a decoded opening fragment and skips column 0. Columns 1
        ' through Count-2 each get the same wrapping fragments, and the last column gets a closing
        ' one. With five columns the loop covers 1 to 3.
        stringa = EnvironmentProbe.DecodeString(-354129920)
        For _rowIndex = 1 To ExitTb.Columns.Count - 2
            stringa = stringa & EnvironmentProbe.DecodeString(-354077902) & Trim(ExitTb.Columns(_rowIndex).ColumnName.ToString) & EnvironmentProbe.DecodeString(-354077894)
        Next
        ' _rowIndex is used after the loop: a completed For leaves it one past the end value, so
        ' here it equals Count-1 and points at the last column (4 in the five-column case). With
        ' exactly two columns the loop body never runs and it stays at 1, which is still the last
        ' column.
        stringa = stringa & EnvironmentProbe.DecodeString(-354077902) & Trim(ExitTb.Columns(_rowIndex).ColumnName.ToString) & EnvironmentProbe.DecodeString(-354025791)
        Tumulti5 = EnvironmentProbe.DecodeString(-354358448)
        ' The created table takes its name from Tumulti5 and its column list from the loaded
        ' result. BulkCopyValue then loads the rows into it under that same name.
        CommandText = EnvironmentProbe.DecodeString(-354025770) & Tumulti5 & stringa
        ExecuteNonQuery(CommandText)
        BulkCopyValue(ExitTb, Tumulti5)
        ' The built-in and non-built-in variants pass different names here. The same two names are
        ' used again later as SecondaryText.
        If builtin = False Then
            stringa2 = EnvironmentProbe.DecodeString(-354131716)
            RunConditionalUpdate(stringa2)
            CommandText = EnvironmentProbe.DecodeString(-354357969)
        Else
            stringa2 = EnvironmentProbe.DecodeString(-354345766)
            RunConditionalUpdate(stringa2)
            CommandText = EnvironmentProbe.DecodeString(-354358082)
        End If
        ExecuteNonQuery(CommandText)
        stringa2 = EnvironmentProbe.DecodeString(-354358448)
        RunConditionalUpdate(stringa2)
        stringa2 = EnvironmentProbe.DecodeString(-354068779)
        RunConditionalUpdate(stringa2)
        ' Second staging step, with its result landing in AlfaEle. The built-in command here is
        ' identical to the one used for Ele in the third step.
        If builtin = False Then
            CommandText = EnvironmentProbe.DecodeString(-354357297) & footer & EnvironmentProbe.DecodeString(-354358499) & footer & EnvironmentProbe.DecodeString(-354357354) & footer
        Else
            CommandText = EnvironmentProbe.DecodeString(-354357555) & footer & EnvironmentProbe.DecodeString(-354357610) & footer & EnvironmentProbe.DecodeString(-354357574) & footer
        End If
        ExecuteNonQuery(CommandText)
        LoadColumnValues(FooterText, filtro)
        AlfaEle = FillDataTable(FooterText)
        stringa2 = EnvironmentProbe.DecodeString(-354068779)
        RunConditionalUpdate(stringa2)
        stringa = EnvironmentProbe.DecodeString(-354129920)
        For _rowIndex = 1 To AlfaEle.Columns.Count - 2
            stringa = stringa & EnvironmentProbe.DecodeString(-354077902) & Trim(AlfaEle.Columns(_rowIndex).ColumnName.ToString) & EnvironmentProbe.DecodeString(-354077894)
        Next
        stringa = stringa & EnvironmentProbe.DecodeString(-354077902) & Trim(AlfaEle.Columns(_rowIndex).ColumnName.ToString) & EnvironmentProbe.DecodeString(-354025791)
        Tumulti5 = EnvironmentProbe.DecodeString(-354358366)
        CommandText = EnvironmentProbe.DecodeString(-354025770) & Tumulti5 & stringa
        ExecuteNonQuery(CommandText)
        BulkCopyValue(AlfaEle, Tumulti5)
        stringa2 = EnvironmentProbe.DecodeString(-354364930)
        RunConditionalUpdate(stringa2)
        CommandText = EnvironmentProbe.DecodeString(-354365030)
        ExecuteNonQuery(CommandText)
        stringa2 = EnvironmentProbe.DecodeString(-354358366)
        RunConditionalUpdate(stringa2)
        ' numero2 holds a count read from the database, and a value of exactly 1 runs an extra
        ' command and sets BatchIndex to 1. numero2 is checked again later: a value of 1 skips
        ' another command, and a value above 1 with the matching Labels(1) triggers a length-based
        ' one. In the built-in path numero2 keeps its default of 0.
        If builtin = False Then
            CommandText = EnvironmentProbe.DecodeString(-354365079)
            ' FileSizeBytes is a shared member reused by every scalar read, so it is set to 0
            ' before each one.
            FileSizeBytes = 0
            TryExecuteScalarInt(CommandText, FileSizeBytes)
            numero2 = CInt(FileSizeBytes)
            If numero2 = 1 Then
                CommandText = EnvironmentProbe.DecodeString(-354365150)
                ExecuteNonQuery(CommandText)
                BatchIndex = 1
            End If
        Else
            CommandText = EnvironmentProbe.DecodeString(-354128930)
            FileSizeBytes = 0
            TryExecuteScalarInt(CommandText, FileSizeBytes)
            conteggio = CInt(FileSizeBytes)
            CommandText = EnvironmentProbe.DecodeString(-354108881)
            FileSizeBytes = 0
            TryExecuteScalarInt(CommandText, FileSizeBytes)
            conteggio = CInt(FileSizeBytes)
        End If
        stringa2 = EnvironmentProbe.DecodeString(-354068779)
        RunConditionalUpdate(stringa2)
        ' Third staging step, into Ele. Only the last fragment differs from the second step's
        ' non-built-in command.
        If builtin = False Then
            CommandText = EnvironmentProbe.DecodeString(-354357297) & footer & EnvironmentProbe.DecodeString(-354358499) & footer & EnvironmentProbe.DecodeString(-354365312) & footer
        Else
            CommandText = EnvironmentProbe.DecodeString(-354357555) & footer & EnvironmentProbe.DecodeString(-354357610) & footer & EnvironmentProbe.DecodeString(-354357574) & footer
        End If
        ExecuteNonQuery(CommandText)
        LoadColumnValues(FooterText, filtro)
        Ele = FillDataTable(FooterText)
        stringa2 = EnvironmentProbe.DecodeString(-354068779)
        RunConditionalUpdate(stringa2)
        stringa = EnvironmentProbe.DecodeString(-354129920)
        For _rowIndex = 1 To Ele.Columns.Count - 2
            stringa = stringa & EnvironmentProbe.DecodeString(-354077902) & Trim(Ele.Columns(_rowIndex).ColumnName.ToString) & EnvironmentProbe.DecodeString(-354077894)
        Next
        stringa = stringa & EnvironmentProbe.DecodeString(-354077902) & Trim(Ele.Columns(_rowIndex).ColumnName.ToString) & EnvironmentProbe.DecodeString(-354025791)
        Tumulti5 = EnvironmentProbe.DecodeString(-354358350)
        CommandText = EnvironmentProbe.DecodeString(-354025770) & Tumulti5 & stringa
        ExecuteNonQuery(CommandText)
        BulkCopyValue(Ele, Tumulti5)
        stringa2 = EnvironmentProbe.DecodeString(-354365378)
        RunConditionalUpdate(stringa2)
        stringa2 = EnvironmentProbe.DecodeString(-354364449)
        RunConditionalUpdate(stringa2)
        stringa2 = EnvironmentProbe.DecodeString(-354364424)
        RunConditionalUpdate(stringa2)
        ' The four non-built-in variants come from two independent choices: ColumnMode = 1 and the
        ' Labels(1) test. The built-in path runs the same command whatever ColumnMode is.
        If builtin = False Then
            If ColumnMode = 1 Then
                If Labels(1) <> EnvironmentProbe.DecodeString(-354341835) Then
                    CommandText = EnvironmentProbe.DecodeString(-354364528)
                Else
                    CommandText = EnvironmentProbe.DecodeString(-354364863)
                End If
            Else
                If Labels(1) <> EnvironmentProbe.DecodeString(-354341835) Then
                    CommandText = EnvironmentProbe.DecodeString(-354364219)
                Else
                    CommandText = EnvironmentProbe.DecodeString(-354363520)
                End If
            End If
            ExecuteNonQuery(CommandText)
        Else
            If ColumnMode = 1 Then
                CommandText = EnvironmentProbe.DecodeString(-354363781)
            Else
                CommandText = EnvironmentProbe.DecodeString(-354363781)
            End If
            ExecuteNonQuery(CommandText)
        End If
        stringa2 = EnvironmentProbe.DecodeString(-354068779)
        RunConditionalUpdate(stringa2)
        ' Fourth staging step, whose result tabTit becomes the source for the later guard and
        ' GetColumnCount calls that use its target name.
        If builtin = False Then
            CommandText = EnvironmentProbe.DecodeString(-354363097) & footer & EnvironmentProbe.DecodeString(-354358499) & footer & EnvironmentProbe.DecodeString(-354363176) & footer
        Else
            CommandText = EnvironmentProbe.DecodeString(-354363373) & footer & EnvironmentProbe.DecodeString(-354362410) & footer
        End If
        ExecuteNonQuery(CommandText)
        LoadColumnValues(FooterText, filtro)
        tabTit = FillDataTable(FooterText)
        stringa2 = EnvironmentProbe.DecodeString(-354068779)
        RunConditionalUpdate(stringa2)
        stringa = EnvironmentProbe.DecodeString(-354129920)
        For _rowIndex = 1 To tabTit.Columns.Count - 2
            stringa = stringa & EnvironmentProbe.DecodeString(-354077902) & Trim(tabTit.Columns(_rowIndex).ColumnName.ToString) & EnvironmentProbe.DecodeString(-354077894)
        Next
        stringa = stringa & EnvironmentProbe.DecodeString(-354077902) & Trim(tabTit.Columns(_rowIndex).ColumnName.ToString) & EnvironmentProbe.DecodeString(-354025791)
        ' The target name is passed to RunConditionalUpdate immediately before the create command
        ' that reuses it.
        stringa2 = EnvironmentProbe.DecodeString(-354365378)
        RunConditionalUpdate(stringa2)
        Tumulti5 = EnvironmentProbe.DecodeString(-354365378)
        CommandText = EnvironmentProbe.DecodeString(-354025770) & Tumulti5 & stringa
        ExecuteNonQuery(CommandText)
        BulkCopyValue(tabTit, Tumulti5)
        ' This command is skipped only when a non-built-in run counted exactly 1 earlier; built-in
        ' runs always execute it.
        If builtin = False Then
            If Not (numero2 = 1) Then
                CommandText = EnvironmentProbe.DecodeString(-354362568)
                ExecuteNonQuery(CommandText)
            End If
        Else
            CommandText = EnvironmentProbe.DecodeString(-354362568)
            ExecuteNonQuery(CommandText)
        End If
        If builtin = False Then
            ' ns is a decoded prefix plus Labels(2), and its length, turned to text with Str, is
            ' spliced into the command next to ns itself. The command runs only for non-built-in
            ' runs whose Labels(1) matches the decoded value and whose count numero2 exceeded 1.
            ns = EnvironmentProbe.DecodeString(-354029368) & Labels(2)
            lungh2 = Len(ns)
            If Labels(1) = EnvironmentProbe.DecodeString(-354341835) And numero2 > 1 Then
                CommandText = EnvironmentProbe.DecodeString(-354362743) & Str(lungh2) & EnvironmentProbe.DecodeString(-354362775) & ns & EnvironmentProbe.DecodeString(-354029258)
                ExecuteNonQuery(CommandText)
            End If
        End If
        stringa2 = EnvironmentProbe.DecodeString(-354358350)
        RunConditionalUpdate(stringa2)
        stringa2 = EnvironmentProbe.DecodeString(-354358461)
        RunConditionalUpdate(stringa2)
        ' The wait cursor and the white wait label mark the start of the longer computation.
        ' Refresh repaints the label now rather than after the method returns.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        GetWaitLabel().ForeColor = Color.White
        GetWaitLabel().Refresh()
        ' numero4 is the first of two guard counts, and a value below 1 stops the pass. A warning
        ' built from Messages(759) and Messages(1113) is shown, the cursor is reset, the progress
        ' form is closed, EndIndex is set to 69 and the form is closed. The Else branch wraps all
        ' remaining work, so nothing else runs after the close.
        If builtin = False Then
            CommandText = EnvironmentProbe.DecodeString(-354362756)
        Else
            CommandText = EnvironmentProbe.DecodeString(-354362839)
        End If
        FileSizeBytes = 0
        TryExecuteScalarInt(CommandText, FileSizeBytes)
        numero4 = CInt(FileSizeBytes)
        If numero4 < 1 Then
            MsgBox(Messages(759) & EnvironmentProbe.DecodeString(-354119777) & Messages(1113), MsgBoxStyle.Exclamation, EnvironmentProbe.DecodeString(-354033533))
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            My.Forms.ProgressForm.Close()
            EndIndex = 69
            Me.Close()
        Else
            If builtin = False Then
                SecondaryText = EnvironmentProbe.DecodeString(-354131716)
            Else
                SecondaryText = EnvironmentProbe.DecodeString(-354345766)
            End If
            ' GetColumnCount receives the variant's name in SecondaryText together with FileIndex
            ' before the second guard count is read.
            GetColumnCount(SecondaryText, FileIndex)
            CommandText = EnvironmentProbe.DecodeString(-354361888)
            FileSizeBytes = 0
            TryExecuteScalarInt(CommandText, FileSizeBytes)
            numero4 = CInt(FileSizeBytes)
            ' Second guard: it shows the same warning and exits, but here the cursor is restored
            ' and the progress form closed only for browse runs.
            If numero4 < 1 Then
                MsgBox(Messages(759) & EnvironmentProbe.DecodeString(-354119777) & Messages(1113), MsgBoxStyle.Exclamation, EnvironmentProbe.DecodeString(-354033533))
                If browse = True Then
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    My.Forms.ProgressForm.Close()
                End If
                EndIndex = 69
                Me.Close()
            Else
                ' With both guards passed, the tabTit target name goes through GetColumnCount and
                ' the fourth combo box is enabled.
                SecondaryText = EnvironmentProbe.DecodeString(-354365378)
                GetColumnCount(SecondaryText, FileIndex)
                GetComboBox4().Enabled = True
                ' temp2 comes from ExecuteScalarInt rather than the Try variant. Only a value
                ' above 1 runs the matrix step below; otherwise 1×1 arrays are used.
                CommandText = EnvironmentProbe.DecodeString(-354361954)
                TotalBytes = 0
                ExecuteScalarInt(CommandText, TotalBytes)
                temp2 = CInt(TotalBytes)
                If temp2 > 1 Then
                    stringa2 = EnvironmentProbe.DecodeString(-353965472)
                    RunConditionalUpdate(stringa2)
                    If builtin = False Then
                        If Labels(1) <> EnvironmentProbe.DecodeString(-354341835) Then
                            CommandText = EnvironmentProbe.DecodeString(-354361925)
                        Else
                            CommandText = EnvironmentProbe.DecodeString(-354362283)
                        End If
                    Else
                        CommandText = EnvironmentProbe.DecodeString(-354361486)
                    End If
                    ExecuteNonQuery(CommandText)
                    stringa2 = EnvironmentProbe.DecodeString(-353971539)
                    RunConditionalUpdate(stringa2)
                    stringa2 = EnvironmentProbe.DecodeString(-353971646)
                    RunConditionalUpdate(stringa2)
                    ' numero1 is the row count of the query in CommandText, and the same query is
                    ' then filled into IndT. As a result, the label array and the later matrix
                    ' share that size.
                    CommandText = EnvironmentProbe.DecodeString(-354361832)
                    ExecuteNonQuery(CommandText)
                    CommandText = EnvironmentProbe.DecodeString(-353971660)
                    FileSizeBytes = 0
                    CountRows(CommandText, FileSizeBytes)
                    t1 = CInt(FileSizeBytes)
                    numero1 = t1
                    IndT = FillDataTable(CommandText)
                    BulkCopyValue(IndT, EnvironmentProbe.DecodeString(-353971539))
                    ' etichette is 1-based: element 0 stays Nothing and row k-1 of IndT lands in
                    ' element k. With 3 rows, elements 1 to 3 get the first column of rows 0 to 2.
                    ReDim etichette(numero1)
                    For _rowIndex = 1 To IndT.Rows.Count
                        etichette(_rowIndex) = CStr(IndT.Rows(_rowIndex - 1)(0))
                    Next
                    ReDim vt2(numero1)
                    ' numero5 is the first dimension of the value matrix. Both variants read it as
                    ' a scalar and then set CommandText to the query that lists the values.
                    If builtin = False Then
                        stringa2 = EnvironmentProbe.DecodeString(-354369025)
                        RunConditionalUpdate(stringa2)
                        CommandText = EnvironmentProbe.DecodeString(-354369132)
                        ExecuteNonQuery(CommandText)
                        CommandText = EnvironmentProbe.DecodeString(-354369254)
                        ExecuteNonQuery(CommandText)
                        CommandText = EnvironmentProbe.DecodeString(-354369318)
                        TotalBytes = 0
                        ExecuteScalarInt(CommandText, TotalBytes)
                        numero5 = CInt(TotalBytes)
                        CommandText = EnvironmentProbe.DecodeString(-354369396)
                    Else
                        CommandText = EnvironmentProbe.DecodeString(-353995476)
                        TotalBytes = 0
                        ExecuteScalarInt(CommandText, TotalBytes)
                        numero5 = CInt(TotalBytes)
                        CommandText = EnvironmentProbe.DecodeString(-354368670)
                    End If
                    tabValori = FillDataTable(CommandText)
                    ' Each row of tabValori is a sparse triple: column 0 is the row index, column
                    ' 1 the column index and column 2 the value, converted with CInt and CSng. A
                    ' row (2, 5, 0.75) sets matriceSingle(2, 5) = 0.75, and cells with no row stay
                    ' 0. Indices must stay within 0..numero5 and 0..numero1.
                    ReDim matriceSingle(numero5, numero1)
                    For _rowIndex = 0 To tabValori.Rows.Count - 1
                        matriceSingle(CInt(tabValori.Rows(_rowIndex)(0)), CInt(tabValori.Rows(_rowIndex)(1))) = CSng(tabValori.Rows(_rowIndex)(2))
                    Next
                    stringa2 = EnvironmentProbe.DecodeString(-354369025)
                    RunConditionalUpdate(stringa2)
                    CommandText = EnvironmentProbe.DecodeString(-354368967)
                    Vt = FillDataTable(CommandText)
                    ' Only the column count of Vt is used: four columns are set aside, the rest
                    ' give ndim1, and ndim1 is raised to at least 2. Seven columns give 3; five
                    ' columns give 1, which becomes 2.
                    ndim1 = Vt.Columns.Count - 4
                    ' vt2 is re-created here, so it reaches Statistics.Calculate as a fresh
                    ' zero-filled array of numero1 + 1 elements.
                    ReDim vt2(numero1)
                    If ndim1 < 2 Then
                        ndim1 = 2
                    End If
                    ' Calculate receives the label count, the row dimension, vt2, the filled
                    ' matrix and ndim1. The same vt2 and matrix objects are later passed to
                    ' StatisticsReport.RunAnalysis.
                    Statistics.Calculate(numero1, numero5, vt2, matriceSingle, ndim1)
                    stringa2 = EnvironmentProbe.DecodeString(-353971539)
                    RunConditionalUpdate(stringa2)
                    stringa2 = EnvironmentProbe.DecodeString(-353971646)
                    RunConditionalUpdate(stringa2)
                Else
                    ' When the count is 1 or less, minimal arrays are created so that the
                    ' StatisticsReport call below still has arrays to receive. BatchIndex is set
                    ' to 1, as on the single-count path above.
                    ReDim matriceSingle(1, 1)
                    ReDim etichette(1)
                    ReDim vt2(1)
                    BatchIndex = 1
                End If
                ' A browse run closes the progress form here and restores the wait cursor;
                ' otherwise the status label shows Messages(266). In both cases the status text is
                ' then cleared.
                If browse = True Then
                    My.Forms.ProgressForm.Close()
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                Else
                    GetStatusLabel().Text = Messages(266)
                End If
                GetStatusLabel().Text = String.Empty
                If builtin = False Then
                    CommandText = EnvironmentProbe.DecodeString(-354368029)
                Else
                    CommandText = EnvironmentProbe.DecodeString(-354368070)
                End If
                Mat = FillDataTable(CommandText)
                ' Every column after the first is renamed according to the trimmed length of its
                ' name. A one-character name such as "7" gets one decoded prefix, and longer names
                ' such as "12" get another. Column 0 keeps its name.
                For _rowIndex = 1 To Mat.Columns.Count - 1
                    If Len(Trim(Mat.Columns(_rowIndex).ColumnName)) = 1 Then
                        Mat.Columns(_rowIndex).ColumnName = EnvironmentProbe.DecodeString(-354368227) & Trim(Mat.Columns(_rowIndex).ColumnName)
                    Else
                        Mat.Columns(_rowIndex).ColumnName = EnvironmentProbe.DecodeString(-354026533) & Trim(Mat.Columns(_rowIndex).ColumnName)
                    End If
                Next
                risultato = True
                stringa2 = EnvironmentProbe.DecodeString(-353970530)
                ' risultato is set to True just before this call, and Mat is disposed right after
                ' the call returns.
                StatisticsReport.RunAnalysis(Mat, matriceSingle, etichette, numero1, vt2, stringa2, risultato)
                HasRunOnce = False
                Mat.Dispose()
                ' The grid is unbound and cleared before tabCOR is assigned, so rows from an
                ' earlier pass do not remain. The header of column 0 is set only after binding,
                ' once the columns come from tabCOR.
                CommandText = EnvironmentProbe.DecodeString(-354368224)
                tabCOR = FillDataTable(CommandText)
                GetDataGridView1().DataSource = Nothing
                GetDataGridView1().Rows.Clear()
                GetDataGridView1().DataSource = tabCOR
                GetDataGridView1().Columns(0).HeaderCell.Value = EnvironmentProbe.DecodeString(-354046326)
                FormatGridView()
                ' Non-built-in runs update results first and then, outside browse, pass three
                ' names to RunConditionalUpdate. Built-in runs do these in the reverse order and
                ' also set EndIndex to 1414.
                If builtin = False Then
                    Statistics.UpdateResults()
                    If Not browse Then
                        stringa2 = EnvironmentProbe.DecodeString(-354041154)
                        RunConditionalUpdate(stringa2)
                        stringa2 = EnvironmentProbe.DecodeString(-354041272)
                        RunConditionalUpdate(stringa2)
                        stringa2 = EnvironmentProbe.DecodeString(-354041244)
                        RunConditionalUpdate(stringa2)
                        pq = 0
                        stringa2 = EnvironmentProbe.DecodeString(-354052725)
                        ' pq is a 0/1 flag that becomes 1 only when both the decoded table and
                        ' _filePaths(1) exist.
                        If TableExists(stringa2) Then
                            pq = 1
                        End If
                        If pq = 1 Then
                            pq = 0
                            If TableExists(_filePaths(1)) Then
                                pq = 1
                            End If
                            If pq = 1 Then
                                CommandText = EnvironmentProbe.DecodeString(-354368353)
                                CommandText = EnvironmentProbe.DecodeString(-354368456)
                            End If
                        End If
                    End If
                    My.Forms.ProgressForm.Text = Messages(1053)
                Else
                    If Not browse Then
                        GetStatusLabel().Text = Messages(266)
                        EndIndex = 1414
                        stringa2 = EnvironmentProbe.DecodeString(-354041154)
                        RunConditionalUpdate(stringa2)
                        stringa2 = EnvironmentProbe.DecodeString(-354041272)
                        RunConditionalUpdate(stringa2)
                        stringa2 = EnvironmentProbe.DecodeString(-354041244)
                        RunConditionalUpdate(stringa2)
                    End If
                    Statistics.UpdateResults()
                    My.Forms.ProgressForm.Text = Messages(1059)
                End If
                ' The progress form is reduced to its caption, title and progress control, with
                ' the five extra controls hidden. It is shown now so that it stays up during the
                ' group calculation.
                My.Forms.ProgressForm.GetCaptionLabel().Text = Messages(422)
                My.Forms.ProgressForm.GetTitleLabel().Text = UCase(Messages(219))
                My.Forms.ProgressForm.GetCaptionLabel().Visible = True
                My.Forms.ProgressForm.GetTitleLabel().Visible = True
                My.Forms.ProgressForm.GetExtraControl1().Visible = False
                My.Forms.ProgressForm.GetExtraControl2().Visible = False
                My.Forms.ProgressForm.GetExtraControl3().Visible = False
                My.Forms.ProgressForm.GetExtraControl4().Visible = False
                My.Forms.ProgressForm.GetExtraControl5().Visible = False
                My.Forms.ProgressForm.GetProgressControl().Visible = True
                My.Forms.ProgressForm.Show()
                My.Forms.ProgressForm.Refresh()
                ' st is one query built from numbered terms: an opening fragment, then terms for 2
                ' to FileIndex-1 in the loop, then a closing term for co. After the loop co equals
                ' FileIndex, so with FileIndex 4 the terms are 2 and 3, then 4. The two variants
                ' differ only in their opening, term and closing fragments.
                If builtin = False Then
                    st = EnvironmentProbe.DecodeString(-354367646)
                    For co = 2 To FileIndex - 1
                        st = st & EnvironmentProbe.DecodeString(-354367712) & Trim(Str(co)) & EnvironmentProbe.DecodeString(-354367794) & Trim(Str(co)) & EnvironmentProbe.DecodeString(-354028885)
                    Next
                    st = st & EnvironmentProbe.DecodeString(-354367712) & Trim(Str(co)) & EnvironmentProbe.DecodeString(-354367794) & Trim(Str(co)) & EnvironmentProbe.DecodeString(-354367782)
                Else
                    st = EnvironmentProbe.DecodeString(-354367872)
                    For co = 2 To FileIndex - 1
                        st = st & EnvironmentProbe.DecodeString(-354367936) & Trim(Str(co)) & EnvironmentProbe.DecodeString(-354367794) & Trim(Str(co)) & EnvironmentProbe.DecodeString(-354028885)
                    Next
                    st = st & EnvironmentProbe.DecodeString(-354367936) & Trim(Str(co)) & EnvironmentProbe.DecodeString(-354367794) & Trim(Str(co)) & EnvironmentProbe.DecodeString(-354367896)
                End If
                TABELLA = FillDataTable(st)
                ' groups is 1-based: column k of the first TABELLA row goes into groups(k+1). The
                ' array has id + 1 elements, so the query's column count must not exceed id.
                ReDim groups(id)
                For _rowIndex = 0 To TABELLA.Columns.Count - 1
                    groups(_rowIndex + 1) = CInt(TABELLA.Rows(0)(_rowIndex))
                Next
                CommandText = EnvironmentProbe.DecodeString(-354367984)
                ExecuteNonQuery(CommandText)
                ' Only the captions of columns 1 through Count-2 are listed, each wrapped in two
                ' fragments. Strings.Left then drops the final character of the list, the trailing
                ' separator.
                CommandText = EnvironmentProbe.DecodeString(-354367020)
                dtt = FillDataTable(CommandText)
                stringa = String.Empty
                For _rowIndex = 1 To dtt.Columns.Count - 2
                    stringa = stringa & EnvironmentProbe.DecodeString(-354077902) & Trim(dtt.Columns(_rowIndex).Caption) & EnvironmentProbe.DecodeString(-354367058)
                Next
                stringa = Strings.Left(stringa, Len(stringa) - 1)
                CommandText = EnvironmentProbe.DecodeString(-354367056) & stringa
                ExecuteNonQuery(CommandText)
                stringa2 = EnvironmentProbe.DecodeString(-354367122)
                RunConditionalUpdate(stringa2)
                CommandText = EnvironmentProbe.DecodeString(-354367111)
                ExecuteNonQuery(CommandText)
                CommandText = EnvironmentProbe.DecodeString(-354367337)
                ExecuteNonQuery(CommandText)
                stringa2 = EnvironmentProbe.DecodeString(-354364449)
                RunConditionalUpdate(stringa2)
                stringa2 = EnvironmentProbe.DecodeString(-354367387)
                RunConditionalUpdate(stringa2)
                CommandText = EnvironmentProbe.DecodeString(-354367374)
                ExecuteNonQuery(CommandText)
                CommandText = EnvironmentProbe.DecodeString(-354366550)
                ExecuteNonQuery(CommandText)
                stringa2 = EnvironmentProbe.DecodeString(-354367387)
                RunConditionalUpdate(stringa2)
                CommandText = EnvironmentProbe.DecodeString(-354366747)
                ExecuteNonQuery(CommandText)
                CommandText = EnvironmentProbe.DecodeString(-354366809)
                ExecuteNonQuery(CommandText)
                stringa2 = EnvironmentProbe.DecodeString(-354367122)
                RunConditionalUpdate(stringa2)
                ' numero3 is the row count for the second matrix and is read before the query that
                ' fills dtenne.
                CommandText = EnvironmentProbe.DecodeString(-354366859)
                FileSizeBytes = 0
                TryExecuteScalarInt(CommandText, FileSizeBytes)
                numero3 = CInt(FileSizeBytes)
                ' matriceSingle2 is transposed relative to dtenne: column c of row r-1 goes to
                ' matriceSingle2(c, r), for c in 1..FileIndex. Column 0 of dtenne is not copied
                ' here; it is carried over by name into TabEle below. dtenne must have at least
                ' numero3 rows and FileIndex + 1 columns.
                ReDim matriceSingle2(FileIndex, numero3)
                normalizza = True
                CommandText = EnvironmentProbe.DecodeString(-354366941)
                dtenne = FillDataTable(CommandText)
                For i = 1 To numero3
                    For _rowIndex = 1 To FileIndex
                        matriceSingle2(_rowIndex, i) = CSng(dtenne.Rows(i - 1)(_rowIndex))
                    Next
                Next
                LastErrorCode = 1911
                ' normalizza is True for this call. groups, the matrix, its row count and
                ' FileIndex go to the group overload of Calculate.
                Statistics.Calculate(groups, matriceSingle2, numero3, FileIndex, normalizza)
                stringa2 = EnvironmentProbe.DecodeString(-354366075)
                RunConditionalUpdate(stringa2)
                ' AppUtilities.TabIndex gives the number of numbered terms: 1 to Ndim-1 come from
                ' the loop and Ndim from the closing fragment. So Ndim 3 yields terms 1, 2 and 3.
                Ndim = AppUtilities.TabIndex
                st = EnvironmentProbe.DecodeString(-354366057)
                For co = 1 To Ndim - 1
                    st = st & EnvironmentProbe.DecodeString(-354366130) & Trim(Str(co)) & EnvironmentProbe.DecodeString(-354121043)
                Next
                st = st & EnvironmentProbe.DecodeString(-354366130) & Trim(Str(Ndim)) & EnvironmentProbe.DecodeString(-354121027)
                ExecuteNonQuery(st)
                ' TabEle has a key column copied by name from dtenne plus one column per file,
                ' each holding the matrix value formatted with a decoded format string. If
                ' building or bulk-copying it fails anywhere, the exception message is shown and
                ' processing continues with whatever rows were already added.
                TabEle = New DataTable
                Try
                    TabEle.Columns.Add(EnvironmentProbe.DecodeString(-354079288))
                    For x = 1 To FileIndex
                        colonnaJoin = New DataColumn
                        colonnaJoin.ColumnName = EnvironmentProbe.DecodeString(-354366128) & Trim(Str(x))
                        TabEle.Columns.Add(colonnaJoin)
                    Next
                    For _rowIndex = 0 To dtenne.Rows.Count - 1
                        Riga = TabEle.NewRow
                        Riga(EnvironmentProbe.DecodeString(-354079288)) = dtenne.Rows(_rowIndex)(EnvironmentProbe.DecodeString(-354079288))
                        For i = 1 To FileIndex
                            Riga(EnvironmentProbe.DecodeString(-354366128) & CStr(i)) = Format(matriceSingle2(i, _rowIndex + 1), EnvironmentProbe.DecodeString(-354025613))
                        Next
                        TabEle.Rows.Add(Riga)
                    Next
                    BulkCopyValue(TabEle, EnvironmentProbe.DecodeString(-354366075))
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
                ' MatriceINCR is filled back from TabEle by converting the formatted text with
                ' CDbl, so its values carry the rounding of the format. Row r of TabEle becomes
                ' row r+1, matching the 1-based layout used elsewhere.
                ReDim MatriceINCR(numero3, AppUtilities.TabIndex + 1)
                For _rowIndex = 0 To TabEle.Rows.Count - 1
                    For i = 1 To FileIndex
                        MatriceINCR(_rowIndex + 1, i) = CDbl(TabEle.Rows(_rowIndex)(i))
                    Next
                Next
                ' temp1 bounds the row loop of the threshold scan below.
                temp1 = TabEle.Rows.Count
                CommandText = EnvironmentProbe.DecodeString(-354366119)
                ExecuteNonQuery(CommandText)
                If builtin = False Then
                    stringa2 = EnvironmentProbe.DecodeString(-354366199)
                    RunConditionalUpdate(stringa2)
                    CommandText = EnvironmentProbe.DecodeString(-354366183)
                    ExecuteNonQuery(CommandText)
                    ' For each file column, TabDiseq keeps the largest value that is at least
                    ' 3.84, and 0 stays if none reaches it. A column with 2.1, 5.0 and 4.2 gives
                    ' 5.0; one with 1.0 and 3.0 gives 0. matrice is 0-based, so file k is stored
                    ' at k-1 and written out with index k.
                    TabDiseq = New DataTable
                    TabDiseq.Columns.Add(EnvironmentProbe.DecodeString(-354115373))
                    TabDiseq.Columns.Add(EnvironmentProbe.DecodeString(-354366253))
                    ReDim matrice(FileIndex)
                    For _rowIndex = 1 To FileIndex
                        For i = 1 To temp1
                            If MatriceINCR(i, _rowIndex) >= 3.84 And MatriceINCR(i, _rowIndex) > matrice(_rowIndex - 1) Then
                                matrice(_rowIndex - 1) = MatriceINCR(i, _rowIndex)
                            End If
                        Next
                    Next
                    For _rowIndex = 1 To FileIndex
                        rowa = TabDiseq.NewRow
                        rowa(EnvironmentProbe.DecodeString(-354115373)) = _rowIndex
                        rowa(EnvironmentProbe.DecodeString(-354366253)) = matrice(_rowIndex - 1)
                        TabDiseq.Rows.Add(rowa)
                    Next
                    BulkCopyValue(TabDiseq, EnvironmentProbe.DecodeString(-354366199))
                    If browse = True Then
                        My.Forms.ProgressForm.Close()
                    End If
                    Me.Refresh()
                Else
                    ' Built-in runs call the parameterless RunAnalysis overload instead of
                    ' building the threshold table.
                    RunAnalysis()
                    Me.Refresh()
                    If browse = True Then
                        My.Forms.ProgressForm.Close()
                    End If
                End If
                ' The loop count is read once at the start, so removing index 0 on each pass
                ' empties the list.
                For _rowIndex = 1 To GetComboBox2().Items.Count
                    GetComboBox2().Items.RemoveAt(0)
                Next
                For _rowIndex = 1 To numeroAssi
                    GetComboBox2().Items.Add(Trim(Str(_rowIndex)))
                Next
                GetComboBox2().Text = Trim(Str(1))
                stringa2 = EnvironmentProbe.DecodeString(-354066012)
                ' The final step runs only when the decoded table exists, and its inner part only
                ' when a second table exists too.
                If TableExists(stringa2) Then
                    UpdateButtonStates()
                    stringa2 = EnvironmentProbe.DecodeString(-354037316)
                    RunConditionalUpdate(stringa2)
                    CommandText = EnvironmentProbe.DecodeString(-354320292)
                    ExecuteNonQuery(CommandText)
                    stringa2 = EnvironmentProbe.DecodeString(-354037537)
                    If TableExists(stringa2) Then
                        CommandText = EnvironmentProbe.DecodeString(-354320363)
                        ExecuteNonQuery(CommandText)
                        CommandText = EnvironmentProbe.DecodeString(-354037662)
                        TabelleX = FillDataTable(CommandText)
                        ' The name of the third column of TabelleX is placed twice into the
                        ' counting command. The resulting row count, read through CountRows into
                        ' FileSizeBytes, is then written as text into the last command.
                        ordine = TabelleX.Columns(2).ColumnName.ToString
                        CommandText = EnvironmentProbe.DecodeString(-354107932) & ordine & EnvironmentProbe.DecodeString(-354319371) & ordine & EnvironmentProbe.DecodeString(-354117844)
                        FileSizeBytes = 0
                        CountRows(CommandText, FileSizeBytes)
                        CommandText = EnvironmentProbe.DecodeString(-354319457) & CStr(FileSizeBytes) & EnvironmentProbe.DecodeString(-354033111)
                        ExecuteNonQuery(CommandText)
                    End If
                End If
            End If
        End If
    End Sub

End Class
