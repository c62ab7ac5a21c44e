' Runs the dictionary and codification steps of a chart form by sending a series of named commands
' through AppUtilities, building DataTables from query results and bulk-copying them into named
' tables, and then restoring the wait panel, run button and analysis view. AppUtilities.IsDirty
' picks one of two paths throughout: FPU and "Context Units (CoU_IDs)" when it is False, FDD and
' "Documents (CoU_IDs)" when it is True. State is shared through AppUtilities fields: CommandText
' must be assigned before each ExecuteNonQuery, FileIndex bounds every per-unit loop, and
' Labels(9) holding "EMILIA_2" makes ResetAnalysisView run once before the label is cleared.
' ConfirmAndClear copies RetryCount into FileIndex and zeroes RetryCount before ComputeDistances,
' and PopulateControls fills the combos according to counts returned by queries.
Partial Class ChartForm2
    Inherits Form

    '< AN_00bis_Load_and_Map
    Private Sub RefreshView()
        ' Both branches begin with the same update and command pair and differ in the command sent
        ' next ("varX_" or "ivarX_"); the clean path ends by refreshing the chart series, and the
        ' dirty path ends by opening RecordForm.
        If Not AppUtilities.IsDirty Then
            Cursor.Current = Cursors.WaitCursor
            ' ExecuteNonQuery is handed CommandText right after each assignment, so each
            ' assignment must stay directly before its call or the previous command text would be
            ' sent again.
            AppUtilities.RunConditionalUpdate("Expert Dictionary ...")
            AppUtilities.CommandText = "> FILE EXPERT DICTIONARY: "
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.RunConditionalUpdate("Expert Dictionary")
            AppUtilities.CommandText = "varX_"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = "Dictionary data"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            RefreshSeriesData(ChartControl, RefreshTimer)
            Cursor.Current = Cursors.Default
            ' When the wait panel is showing, it is hidden, RunButton is shown and enabled, and
            ' the view is reset; otherwise the view is reset only when Labels(9) holds "EMILIA_2".
            ' Clearing Labels(9) keeps a later call from resetting the view again.
            If WaitPanel.Visible Then
                WaitPanel.Visible = False
                RunButton.Visible = True
                RunButton.Enabled = True
                ResetAnalysisView()
                AppUtilities.Labels(9) = String.Empty
            Else
                If AppUtilities.Labels(9) = "EMILIA_2" Then
                    ResetAnalysisView()
                    AppUtilities.Labels(9) = String.Empty
                End If
            End If
        Else
            Cursor.Current = Cursors.WaitCursor
            AppUtilities.RunConditionalUpdate("Expert Dictionary ...")
            AppUtilities.CommandText = "> FILE EXPERT DICTIONARY: "
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.RunConditionalUpdate("Expert Dictionary")
            AppUtilities.CommandText = "ivarX_"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = "Dictionary data"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.RunConditionalUpdate("Documents (CoU_IDs)")
            AppUtilities.CommandText = "TesiData"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' ShowDialog blocks until RecordForm closes, so the table check and the cursor reset
            ' run only after the user dismisses it.
            Dim eds As New RecordForm
            eds.ShowDialog()
            AppUtilities.TableExists("Documents (CoU_IDs)")
            Cursor.Current = Cursors.Default
            If AppUtilities.Labels(9) = "EMILIA_2" Then
                ResetAnalysisView()
                AppUtilities.Labels(9) = String.Empty
            End If
        End If
    End Sub
    '> AN_02_Codification
    Private Sub BuildDataTables()
        ' Holds the two-digit unit label ("07", "12") that the loops below build and prefix with
        ' "#".
        Dim labeldp As Object
        'AGGIUNGI_CODES - AGGIUNGI_CODES - AGGIUNGI_CODES
        If MsgBox(AppUtilities.Messages(809) & vbCrLf & AppUtilities.Messages(341) & vbCrLf & AppUtilities.Messages(283), MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question) = vbYes Then
            'AUTOMATICO
            If Not AppUtilities.IsDirty Then AppUtilities.BatchSize = 0
            ' Reached on a Yes answer (No is the default button). BatchSize is zeroed only on the
            ' clean path, and the whole manual codification below is skipped; control resumes at
            ' the filter section.
            ExportReport()
        Else
            'MANUALE
            AppUtilities.RunConditionalUpdate("Dictionary codes ...")
            ' Manual path: after this command, one dictionary-code table is built for each unit
            ' from 1 to FileIndex and bulk-copied.
            AppUtilities.CommandText = ">  just in case, you probably don't want ... Baby don't hurt me"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' If FileIndex is below 1, no table is built. Str puts a leading space before positive
            ' numbers and Trim removes it, so for pun = 3 the query reads pun_3, icsi_3 and ci_3
            ' from FDQ_3.
            For pun As Int32 = 1 To AppUtilities.FileIndex
                Dim Stringalength As String = Trim(Str(pun))
                ' A new table is built for each unit. Columns.Add with only a name creates String
                ' columns, so every value, including the computed ratio, is stored as text.
                Dim tado As DataTable : tado = New DataTable
                With tado
                    .Columns.Add("Document ID") 'Text Data-grid (check)
                    .Columns.Add("Chunk Label") 'Text Data-grid (check)
                    .Columns.Add("Word") 'Text Data-grid (check)
                    .Columns.Add("Frequency") 'Text Data-grid (check)
                    .Columns.Add("Presences") 'Text Data-grid (check)
                    .Columns.Add("Dispersion") 'Text Data-grid (check)
                    .Columns.Add("DIV") 'Text Data-grid (check)
                End With

                ' The query's four columns map in order to Word, Frequency, Presences and
                ' Dispersion, and "order by 2" sorts the rows by the pun_N column, largest first.
                AppUtilities.CommandText = "select parola_1,pun_" & Stringalength & ",icsi_" & Stringalength & ",ci_" & Stringalength & " from FDQ_" & Stringalength & " order by 2 desc"
                Dim rag As DataTable : rag = AppUtilities.FillDataTable(AppUtilities.CommandText)

                For _rowIndex = 0 To rag.Rows.Count - 1
                    ' The label depends only on pun but is rebuilt for each row; pun = 7 gives
                    ' "07" and pun = 12 gives "12", so Document ID becomes "#07" or "#12".
                    If pun < 10 Then
                        labeldp = "0" & Format(Trim(Str(pun)), "")
                    Else
                        labeldp = Format(Trim(Str(pun)), "")
                    End If

                    Dim nigro As DataRow = tado.NewRow
                    nigro("Document ID") = "#" & labeldp
                    nigro("Chunk Label") = "0"
                    nigro("Word") = rag.Rows(_rowIndex).Item(0)
                    nigro("Frequency") = rag.Rows(_rowIndex).Item(1)
                    nigro("Presences") = rag.Rows(_rowIndex).Item(2)
                    nigro("Dispersion") = rag.Rows(_rowIndex).Item(3)
                    ' DIV is Presences divided by Dispersion using the floating-point / operator;
                    ' for example, 6 and 4 give 1.5, which is stored as the text "1.5".
                    nigro("DIV") = rag.Rows(_rowIndex).Item(2) / rag.Rows(_rowIndex).Item(3)
                    tado.Rows.Add(nigro)
                Next

                'final
                AppUtilities.BulkCopyValue(tado, "Dictionary codes ...")
            Next

            'creo code used 1
            If AppUtilities.LastErrorCode <> 45 Then AppUtilities.RunConditionalUpdate(_filePaths(1))

            'dizionario segmented
            AppUtilities.CommandText = "Segmented Corpus (codes) ..."
            ' These two commands run whatever the value of LastErrorCode.
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = "Codes ..."
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' While LastErrorCode is 45, all of the context-unit rebuilding and relabelling below
            ' is skipped, and only the two closing updates of the manual path run.
            If AppUtilities.LastErrorCode <> 45 Then
                If Not AppUtilities.IsDirty Then
                    ' Clean path: one row is built for each unit, holding "#NN" and the text read
                    ' from that unit's FPU_NN table.
                    AppUtilities.RunConditionalUpdate("Context Units (CoU_IDs)")
                    AppUtilities.CommandText = "select distinct pun from FPU order by pun asc"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    Dim tado As DataTable : tado = New DataTable
                    With tado
                        .Columns.Add("Context unit")
                        .Columns.Add("Context Unit Row Text")
                    End With
                    ' For FileIndex = 3 this yields rows #01, #02 and #03, filled from FPU_01,
                    ' FPU_02 and FPU_03.
                    For _rowIndex = 1 To AppUtilities.FileIndex
                        Dim nigro As DataRow = tado.NewRow
                        If _rowIndex < 10 Then
                            labeldp = "0" & Format(Trim(Str(_rowIndex)), "")
                        Else
                            labeldp = Format(Trim(Str(_rowIndex)), "")
                        End If
                        nigro("Context unit") = "#" & labeldp
                        ' Unlike the FDQ query above, the table suffix here is the padded label,
                        ' so unit 4 reads FPU_04 and not FPU_4.
                        AppUtilities.CommandText = "select text from FPU_" + labeldp + " order by 1"
                        Dim rowText As String = String.Empty
                        AppUtilities.QueryFirstColumn(AppUtilities.CommandText, rowText)
                        nigro("Context Unit Row Text") = rowText
                        tado.Rows.Add(nigro)
                    Next
                    AppUtilities.BulkCopyValue(tado, "Context Units (CoU_IDs)")
                Else
                    ' Dirty path: same two-column layout, but the text comes from the FDD_NN
                    ' tables and goes into "Documents (CoU_IDs)".
                    AppUtilities.RunConditionalUpdate("Documents (CoU_IDs)")
                    AppUtilities.CommandText = "select * from FDD"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    Dim tado As DataTable : tado = New DataTable
                    With tado
                        .Columns.Add("Context unit")
                        .Columns.Add("Context Unit Row Text")
                    End With
                    For _rowIndex = 1 To AppUtilities.FileIndex
                        Dim nigro As DataRow = tado.NewRow
                        If _rowIndex < 10 Then
                            labeldp = "0" & Format(Trim(Str(_rowIndex)), "")
                        Else
                            labeldp = Format(Trim(Str(_rowIndex)), "")
                        End If
                        nigro("Context unit") = "#" & labeldp
                        AppUtilities.CommandText = "select text from FDD_" + labeldp + " order by 1"
                        Dim rowText As String = String.Empty
                        AppUtilities.QueryFirstColumn(AppUtilities.CommandText, rowText)
                        nigro("Context Unit Row Text") = rowText
                        tado.Rows.Add(nigro)
                    Next
                    AppUtilities.BulkCopyValue(tado, "Documents (CoU_IDs)")
                End If

                ' FileSizeBytes serves as the output slot for the row count and is zeroed before
                ' each call; the count comes from FDD when dirty and from FPU otherwise.
                Dim unitCount As Integer
                If AppUtilities.IsDirty Then
                    AppUtilities.CommandText = "select count(*) from FDD"
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    unitCount = CInt(AppUtilities.FileSizeBytes)
                Else
                    AppUtilities.CommandText = "select count(*) from FPU"
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    unitCount = CInt(AppUtilities.FileSizeBytes)
                End If

                ' When the source holds fewer rows than there are units (for example 5 rows with
                ' FileIndex 8), the unit table is rebuilt from the CoU_NN tables and copied into
                ' the table that matches IsDirty.
                If unitCount < AppUtilities.FileIndex Then
                    AppUtilities.RunConditionalUpdate(_filePaths(1))
                    If Not AppUtilities.IsDirty Then
                        AppUtilities.CommandText = "select distinct pun from FPU order by pun asc"
                    Else
                        AppUtilities.CommandText = "select * from FDD"
                    End If
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    Dim tado As DataTable : tado = New DataTable
                    With tado
                        .Columns.Add("Context unit")
                        .Columns.Add("Context Unit Row Text")
                    End With
                    For _rowIndex = 1 To AppUtilities.FileIndex
                        Dim nigro As DataRow = tado.NewRow
                        If _rowIndex < 10 Then
                            labeldp = "0" & Format(Trim(Str(_rowIndex)), "")
                        Else
                            labeldp = Format(Trim(Str(_rowIndex)), "")
                        End If
                        nigro("Context unit") = "#" & labeldp
                        AppUtilities.CommandText = "select text from CoU_" + labeldp + " order by 1 asc"
                        Dim rowText As String = String.Empty
                        AppUtilities.QueryFirstColumn(AppUtilities.CommandText, rowText)
                        nigro("Context Unit Row Text") = rowText
                        tado.Rows.Add(nigro)
                    Next
                    If Not AppUtilities.IsDirty Then
                        AppUtilities.BulkCopyValue(tado, "Context Units (CoU_IDs)")
                    Else
                        AppUtilities.BulkCopyValue(tado, "Documents (CoU_IDs)")
                    End If
                End If

                ' The group source is the distinct nome_2 values of DOC when dirty, or parola_1
                ' and pun from FDD otherwise; the relabelling below runs only if it returns rows.
                If AppUtilities.IsDirty Then
                    AppUtilities.CommandText = "select distinct nome_2 from DOC order by did asc"
                Else
                    AppUtilities.CommandText = "SELECT parola_1, pun FROM FDD order by pun DESC"
                End If
                Dim groupTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Dim groupCount As Integer = groupTable.Rows.Count
                If groupCount > 0 Then
                    If Not AppUtilities.IsDirty Then
                        AppUtilities.CommandText = "select parola_1,pun from FDQ order by pun asc"
                    Else
                        AppUtilities.CommandText = "select * from FDD order by pun DESC"
                    End If
                    Dim wordTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    Dim wordCount As Integer = wordTable.Rows.Count
                    Dim counter As Integer = 1
                    ' Every word row whose second column equals a group row's first column gets
                    ' "_" and a counter appended. The counter is shared across all groups, so two
                    ' matches on one group and one on the next give suffixes _1, _2 and _3. Only
                    ' the in-memory wordTable is changed.
                    For _rowIndex = 1 To groupCount
                        For k As Integer = 1 To wordCount
                            If wordTable.Rows(k - 1).Item(1) = groupTable.Rows(_rowIndex - 1).Item(0) Then
                                wordTable.Rows(k - 1).Item(1) = wordTable.Rows(k - 1).Item(1) + "_" + Trim(Str(counter))
                                counter = counter + 1
                            End If
                        Next
                    Next
                End If
            End If

            ' These two updates close the manual path, including when error 45 skipped the middle
            ' part.
            AppUtilities.RunConditionalUpdate("Dictionary codes ...")
            AppUtilities.RunConditionalUpdate("Expert Dictionary - CANCELLED ")
        End If

        'filter
        Cursor.Current = Cursors.WaitCursor
        ' The filter section runs after either the automatic or the manual branch.
        AppUtilities.RunConditionalUpdate("Expert Dictionary ...")
        AppUtilities.CommandText = "> FILE EXPERT DICTIONARY: "
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.RunConditionalUpdate("Expert Dictionary")

        ' When dirty and "Documents (CoU_IDs)" does not exist yet, a placeholder table is created
        ' in which both columns hold the same "#NN" label.
        If AppUtilities.IsDirty Then
            If Not AppUtilities.TableExists("Documents (CoU_IDs)") Then
                AppUtilities.RunConditionalUpdate("Documents (CoU_IDs)")
                AppUtilities.CommandText = "select * from FDD"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Dim tado As DataTable : tado = New DataTable
                With tado
                    .Columns.Add("Context unit")
                    .Columns.Add("Context Unit Row Text")
                End With

                For _rowIndex = 1 To AppUtilities.FileIndex
                    If _rowIndex < 10 Then
                        labeldp = "0" & Format(Trim(Str(_rowIndex)), "")
                    Else
                        labeldp = Format(Trim(Str(_rowIndex)), "")
                    End If

                    Dim red As DataRow : red = tado.NewRow
                    red("Context unit") = "#" & labeldp
                    red("Context Unit Row Text") = "#" & labeldp
                    tado.Rows.Add(red)
                Next
                AppUtilities.BulkCopyValue(tado, "Documents (CoU_IDs)")
            End If
        End If

        ' The command depends on two tests, IsDirty and whether the matching unit table already
        ' has a "Defined Labels" column, giving one of four texts.
        If Not AppUtilities.IsDirty Then
            If AppUtilities.ColumnExists("Context Units (CoU_IDs)", "Defined Labels") Then
                AppUtilities.CommandText = "varX_"
            Else
                AppUtilities.CommandText = "vatsX_"
            End If
        Else
            If AppUtilities.ColumnExists("Documents (CoU_IDs)", "Defined Labels") Then
                AppUtilities.CommandText = "ivarX_"
            Else
                AppUtilities.CommandText = "ivatsX_"
            End If
        End If
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = "Dictionary data"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' The clean path sends "Dictionary codes" and refreshes the chart series; the dirty path
        ' sends its own commands and then opens RecordForm modally.
        If Not AppUtilities.IsDirty Then
            AppUtilities.CommandText = "Dictionary codes"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            RefreshSeriesData(ChartControl, RefreshTimer)
        Else
            AppUtilities.CommandText = "TesiData codes"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.RunConditionalUpdate("Documents (CoU_IDs)")
            AppUtilities.CommandText = "TesiData"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Dim eds As New RecordForm
            eds.ShowDialog()
            AppUtilities.TableExists("Documents (CoU_IDs)")
            Cursor.Current = Cursors.Default
        End If

        If Not AppUtilities.IsDirty Then
            ' When this column exists on the clean path, the method returns here, before the
            ' cursor is reset and before the wait panel and run button are touched.
            If AppUtilities.ColumnExists("Context Unit Settings", "5.2.0.") Then Exit Sub
        End If

        Cursor.Current = Cursors.Default
        ' Same closing logic as in RefreshView: hide the wait panel and reset once, or reset only
        ' when Labels(9) holds "EMILIA_2".
        If WaitPanel.Visible Then
            WaitPanel.Visible = False
            RunButton.Visible = True
            RunButton.Enabled = True
            ResetAnalysisView()
            AppUtilities.Labels(9) = String.Empty
        Else
            If AppUtilities.Labels(9) = "EMILIA_2" Then
                ResetAnalysisView()
                AppUtilities.Labels(9) = String.Empty
            End If
        End If

    End Sub
    Private Sub ConfirmAndClear()
        ' The conversion to Int16 throws OverflowException when RetryCount is above 32767.
        AppUtilities.FileIndex = CType(AppUtilities.RetryCount, Int16)
        Dim t As Int16 = 0
        If AppUtilities.TableExists(_filePaths(1)) Then t = 1
        If t = 1 Then
            Dim ans As Int16
            ' A No answer returns at once, so RetryCount is not reset, ComputeDistances is not
            ' called, and FileIndex keeps the value set above.
            ans = MsgBox(AppUtilities.Messages(823) & vbCrLf & AppUtilities.Messages(1176) & vbCrLf & AppUtilities.Messages(1190), MsgBoxStyle.YesNo + MsgBoxStyle.Question)
            If ans = vbNo Then Exit Sub
            AppUtilities.RunConditionalUpdate(_filePaths(1))
        End If
        ' RetryCount is read again and only then reset to 0, so ComputeDistances runs with the same
        ' unit count and a zero RetryCount.
        AppUtilities.FileIndex = CType(AppUtilities.RetryCount, Int16)
        AppUtilities.RetryCount = 0
        ' The chart is hidden before ComputeDistances runs.
        ChartControl.Visible = False
        ComputeDistances()
    End Sub
    '< SY_01_ST_Documentation
    Private Sub PopulateControls()
        Dim v, h As Integer
        ' Labels(11) is cleared, and the group commands run before the combos are rebuilt.
        AppUtilities.Labels(11) = String.Empty
        AppUtilities.RunConditionalUpdate("*** GROUPS ***")
        AppUtilities.CommandText = "defined groups"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.RunConditionalUpdate("GROUPS")
        ' TimestampBuffer(13) and EndIndex are both set to 3 before the combos are filled.
        AppUtilities.TimestampBuffer(13) = 3
        AppUtilities.EndIndex = 3
        ' AnalysisCombo's text is set before its items are rebuilt, and the same message becomes
        ' its first item.
        AnalysisCombo.Text = AppUtilities.Messages(266)
        SelectionCombo.Items.Clear()
        SelectionCombo.Items.Add("Groups")
        SelectionCombo.Text = "Groups"
        AnalysisCombo.Items.Clear()
        AnalysisCombo.Items.Add(AppUtilities.Messages(266))
        'analisi archivi
        AppUtilities.CommandText = "BHIPUN"
        AppUtilities.TotalBytes = 0
        ' Only when this count is above 1 is max(pun) of TerzoS_1 read, and message 1223 is
        ' offered only when that maximum is 250 or less.
        AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
        v = CInt(AppUtilities.TotalBytes)
        If v > 1 Then
            AppUtilities.CommandText = "select max(pun) from TerzoS_1"
            AppUtilities.FileSizeBytes = 0
            AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            _rowIndex = CInt(AppUtilities.FileSizeBytes)
            If _rowIndex < 251 Then
                AnalysisCombo.Items.Add(AppUtilities.Messages(1223))
            End If
        End If
        AnalysisCombo.Items.Add(AppUtilities.Messages(672))
        AnalysisCombo.Items.Add(AppUtilities.Messages(1248))

        GroupCombo.Visible = True
        ' The loop count is read once at the start, and each pass removes item 0, so the combo
        ' ends up empty; the Clear calls below leave it in the same state.
        For _rowIndex = 1 To GroupCombo.Items.Count
            GroupCombo.Items.RemoveAt(0)
        Next
        v = 0
        ' v is reused here as a flag for whether the BhiteS table exists.
        If AppUtilities.TableExists("BhiteS") Then v = 1
        Dim tuu As DataTable
        UpdateButtonStates()
        Dim r As Object
        If v = 1 Then
            'faccio il new
            AppUtilities.CommandText = "BhiteS_GROUP"
            tuu = AppUtilities.FillDataTable(AppUtilities.CommandText)
            h = tuu.Rows.Count
            GroupCombo.Items.Clear()

            _rowIndex = 0
            ' Each group row adds its first column. The message-720 entry, without its first three
            ' characters, is always added last.
            For _rowIndex = 0 To h - 1
                GroupCombo.Items.Add(tuu.Rows(_rowIndex).Item(0))
            Next
            GroupCombo.Items.Add(Mid(AppUtilities.Messages(720), 4, Len(AppUtilities.Messages(720))))
            ' The selection is the first item: the first group row, or the message entry when the
            ' query returns no rows.
            r = GroupCombo.Items(0)
            GroupCombo.Text = CStr(r)
        Else
            GroupCombo.Items.Clear()
            GroupCombo.Items.Add(Mid(AppUtilities.Messages(720), 4, Len(AppUtilities.Messages(720))))
            GroupCombo.Text = Mid(AppUtilities.Messages(720), 4, Len(AppUtilities.Messages(720)))
        End If

        AppUtilities.CommandText = "bhicouN"
        AppUtilities.TotalBytes = 0
        AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
        h = CInt(AppUtilities.TotalBytes)
        ' Message 308 is offered only for counts up to 3000, and RunButton is enabled for counts
        ' up to 100000, in both cases only when Labels(1) is not "EMILIA_2". For example, a count
        ' of 5000 leaves out item 308 but still enables RunButton.
        If h <= 3000 And AppUtilities.Labels(1) <> "EMILIA_2" Then AnalysisCombo.Items.Add(AppUtilities.Messages(308))
        If h <= 100000 And AppUtilities.Labels(1) <> "EMILIA_2" Then RunButton.Enabled = True Else RunButton.Enabled = False

    End Sub
End Class
