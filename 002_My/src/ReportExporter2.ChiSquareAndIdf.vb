' Computes statistics over tables reached through AppUtilities: a chi-square score for each 2x2
' contingency row, log-weighted sums for each index, grouped row numbering, and windows of three
' consecutive rows. Every command and table name comes from EnvironmentProbe.DecodeString. Each
' one is either placed in the shared AppUtilities.CommandText and executed, or passed to
' RunConditionalUpdate. Counts come back through the shared fields FileSizeBytes and TotalBytes,
' or through FillDataTable, and computed DataTables are written with BulkCopyValue. RunAnalysis2
' calls ComputeIdfWeights, and ShowResults calls BuildGroupTable before it builds the windows.
' Failures set AppUtilities.LastErrorCode to 999 or 881, and later code tests these values to stop
' early.
Partial Module ReportExporter2

    Public Sub ComputeChiSquare()

        'Analysis of contingency tables
        Dim CTL_TotN As Long
        ' The way N is read depends on Labels(1): ReadFirstLong on one decoded command, or
        ' CountRows on one of two commands chosen by Labels(2).
        If AppUtilities.Labels(1) <> EnvironmentProbe.DecodeString(-354064321) Then
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354246415)
            ' The shared field is cleared before it is passed in, and its value is copied at once,
            ' because later calls reuse the same field.
            AppUtilities.FileSizeBytes = 0
            AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            CTL_TotN = AppUtilities.FileSizeBytes
        Else
            If AppUtilities.Labels(2) <> EnvironmentProbe.DecodeString(-354029095) Then
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353808254)
            Else
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353808367)
            End If
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            CTL_TotN = AppUtilities.FileSizeBytes
        End If

        Dim CTL_n As Integer
        Dim CTL_TabDatB1 As DataTable
        Dim CTL_VariablesB4 As String
        Try
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353807445)
            CTL_TabDatB1 = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' The index of the last row, so the loop below covers every row; an empty table gives
            ' -1, the loop does not run, and an empty table is bulk-copied.
            CTL_n = CTL_TabDatB1.Rows.Count - 1
            ' The same decoded name goes to RunConditionalUpdate here, is the BulkCopyValue target
            ' after the loop, and is passed again after the Try block.
            CTL_VariablesB4 = EnvironmentProbe.DecodeString(-353807493)
            AppUtilities.RunConditionalUpdate(CTL_VariablesB4)
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353807606)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' The output table has two columns: the chi-square value and the 1-based position of
            ' the source row.
            Dim CTL_TabDatB5 As New DataTable
            CTL_TabDatB5.Columns.Add(EnvironmentProbe.DecodeString(-354061723))
            CTL_TabDatB5.Columns.Add(EnvironmentProbe.DecodeString(-354110357))


            For JJJ = 0 To CTL_n
                Dim CTL_TermB2 As Single
                CTL_TermB2 = 0
                Dim CTL_f11 As Single
                Dim CTL_f12 As Single
                Dim CTL_f21 As Single
                Dim CTL_f22 As Single
                Dim CTL_w11 As Single
                Dim CTL_w12 As Single
                Dim CTL_w21 As Single
                Dim CTL_w22 As Single
                Dim CTL_Term_1k As Single
                Dim CTL_Term_2k As Single
                Dim CTL_Term_3k As Single
                Dim CTL_Term_4k As Single
                ' Each cell is converted implicitly from Object to Single, so a DBNull or
                ' non-numeric cell throws and lands in the Catch block.
                CTL_f11 = CTL_TabDatB1.Rows(JJJ).Item(0)
                CTL_f12 = CTL_TabDatB1.Rows(JJJ).Item(1)
                CTL_f21 = CTL_TabDatB1.Rows(JJJ).Item(2)
                ' Only three cells are stored per row, so the fourth cell of the 2x2 table is
                ' whatever remains of N. For example, N=100, f11=10, f12=20 and f21=30 give
                ' f22=40.
                CTL_f22 = CTL_TotN - (CTL_f11 + CTL_f12 + CTL_f21)
                ' When the remaining cell is zero the statistic is left at 0 for this row.
                If CTL_f22 <> 0 Then
                    ' Each expected frequency is its row total times its column total over N. With
                    ' the numbers above, w11=30*40/100=12, w12=30*60/100=18, w21=70*40/100=28 and
                    ' w22=70*60/100=42.
                    CTL_w11 = (CTL_f11 + CTL_f12) * (CTL_f11 + CTL_f21) / CTL_TotN
                    CTL_w12 = (CTL_f11 + CTL_f12) * (CTL_f12 + CTL_f22) / CTL_TotN
                    CTL_w21 = (CTL_f21 + CTL_f22) * (CTL_f11 + CTL_f21) / CTL_TotN
                    CTL_w22 = (CTL_f21 + CTL_f22) * (CTL_f12 + CTL_f22) / CTL_TotN
                    ' Pearson terms (observed minus expected) squared over expected. Here they are
                    ' 4/12, 4/18, 4/28 and 4/42, which sum to about 0.794.
                    CTL_Term_1k = (CTL_f11 - CTL_w11) ^ 2 / CTL_w11
                    CTL_Term_2k = (CTL_f12 - CTL_w12) ^ 2 / CTL_w12
                    CTL_Term_3k = (CTL_f21 - CTL_w21) ^ 2 / CTL_w21
                    CTL_Term_4k = (CTL_f22 - CTL_w22) ^ 2 / CTL_w22
                    CTL_TermB2 = CTL_Term_1k + CTL_Term_2k + CTL_Term_3k + CTL_Term_4k
                End If
                Dim CTL_riga As DataRow
                CTL_riga = CTL_TabDatB5.NewRow
                CTL_riga.Item(EnvironmentProbe.DecodeString(-354061723)) = CTL_TermB2
                ' Rows are numbered from 1 in the order FillDataTable returned them, not by any
                ' key in the data.
                CTL_riga.Item(EnvironmentProbe.DecodeString(-354110357)) = JJJ + 1
                CTL_TabDatB5.Rows.Add(CTL_riga)
            Next
            AppUtilities.BulkCopyValue(CTL_TabDatB5, EnvironmentProbe.DecodeString(-353807493))
        Catch ex As Exception
            ' On any failure the message is shown and four decoded names are passed to
            ' RunConditionalUpdate. The method then exits with LastErrorCode 999, which skips the
            ' closing command and update after the Try block. RunAnalysis2 tests the same value
            ' 999 after its dialog.
            MessageBox.Show(ex.Message)
            CTL_VariablesB4 = EnvironmentProbe.DecodeString(-354067979)
            AppUtilities.RunConditionalUpdate(CTL_VariablesB4)
            CTL_VariablesB4 = EnvironmentProbe.DecodeString(-354068033)
            AppUtilities.RunConditionalUpdate(CTL_VariablesB4)
            CTL_VariablesB4 = EnvironmentProbe.DecodeString(-354070435)
            AppUtilities.RunConditionalUpdate(CTL_VariablesB4)
            CTL_VariablesB4 = EnvironmentProbe.DecodeString(-353803872)
            AppUtilities.RunConditionalUpdate(CTL_VariablesB4)
            AppUtilities.LastErrorCode = 999
            Exit Sub
        End Try
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353807678)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        CTL_VariablesB4 = EnvironmentProbe.DecodeString(-353807493)
        AppUtilities.RunConditionalUpdate(CTL_VariablesB4)
    End Sub

    Public Sub RunAnalysis2()

        ' One string variable is reused for every name handed to RunConditionalUpdate and
        ' TableExists.
        Dim Voc_VariablesB4 As String
        Voc_VariablesB4 = EnvironmentProbe.DecodeString(-354070435)
        AppUtilities.RunConditionalUpdate(Voc_VariablesB4)

        Voc_VariablesB4 = EnvironmentProbe.DecodeString(-353991568)
        AppUtilities.RunConditionalUpdate(Voc_VariablesB4)
        ' This is the same decoded value that names the second output column in ComputeChiSquare,
        ' and ShowResults tests it with TableExists as well.
        Voc_VariablesB4 = EnvironmentProbe.DecodeString(-354110357)
        Dim Flag_Interrogazione_Rapida As Short
        ' The flag stays 0 (the default Short) unless the table exists. Its value decides below
        ' whether ComputeIdfWeights runs.
        If AppUtilities.TableExists(Voc_VariablesB4) Then
            Flag_Interrogazione_Rapida = 1
        End If
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354128930)
        AppUtilities.FileSizeBytes = 0
        ' The count read here must exceed 10 for the weighting step to run.
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        Dim JC_n As Integer = AppUtilities.FileSizeBytes
        ' The threshold is an Object and is inserted into command text by string concatenation. If
        ' StateCodes(1) is 0 on the second branch, the text "80" is spliced in.
        Dim LimiteBasso As Object
        If AppUtilities.Labels(1) <> EnvironmentProbe.DecodeString(-354064321) Then
            LimiteBasso = AppUtilities.MaxItems ' minimum threshold 
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353807772)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Else
            If AppUtilities.StateCodes(1) > 0 Then
                LimiteBasso = AppUtilities.MaxItems 'minimum threshold 
            Else
                LimiteBasso = 80
            End If
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353806882)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If
        ' The plain And evaluates both sides. ComputeIdfWeights runs only when the flag table is
        ' absent and the count is above 10. It must finish before the next command, because it
        ' bulk-copies into the table named by the decoded value that is passed to
        ' RunConditionalUpdate right after.
        If Flag_Interrogazione_Rapida = 0 And JC_n > 10 Then
            ComputeIdfWeights()
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354098434) & LimiteBasso & EnvironmentProbe.DecodeString(-353807004)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Voc_VariablesB4 = EnvironmentProbe.DecodeString(-353785667)
            AppUtilities.RunConditionalUpdate(Voc_VariablesB4)
        ElseIf AppUtilities.Labels(1) <> EnvironmentProbe.DecodeString(-354064321) Then
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353807339) & LimiteBasso & EnvironmentProbe.DecodeString(-353807328)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Else
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353807339) & LimiteBasso & EnvironmentProbe.DecodeString(-353806543)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If
        Voc_VariablesB4 = EnvironmentProbe.DecodeString(-353805877)
        AppUtilities.RunConditionalUpdate(Voc_VariablesB4)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353805863)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Voc_VariablesB4 = EnvironmentProbe.DecodeString(-353991568)
        AppUtilities.RunConditionalUpdate(Voc_VariablesB4)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353805890)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353805979)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        ' The threshold is spliced into the text once more for the last command before the dialog.
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353806054) & LimiteBasso & EnvironmentProbe.DecodeString(-354076082)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' The dialog is modal, so the code below runs only after it closes. If LastErrorCode is
        ' 999 at that point, the closing commands are skipped.
        Dim t3 As New PageSelectionForm
        t3.ShowDialog()
        Cursor.Current = Cursors.WaitCursor
        If AppUtilities.LastErrorCode = 999 Then
            Exit Sub
        End If
        Voc_VariablesB4 = EnvironmentProbe.DecodeString(-354070435)
        AppUtilities.RunConditionalUpdate(Voc_VariablesB4)
        ' Labels(1) chooses which of two final commands is executed.
        If AppUtilities.Labels(1) <> EnvironmentProbe.DecodeString(-354064321) Then
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353806106)
        Else
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353806319)
        End If
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Voc_VariablesB4 = EnvironmentProbe.DecodeString(-353991568)
        AppUtilities.RunConditionalUpdate(Voc_VariablesB4)
    End Sub

    Public Sub ComputeIdfWeights()

        Dim JT_TabDatR1 As DataTable
        ' Both later branches set the same command, so Labels(2) makes no difference here; only
        ' Labels(1) changes the query.
        If AppUtilities.Labels(1) <> EnvironmentProbe.DecodeString(-354064321) Then
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353805503)
        ElseIf AppUtilities.Labels(2) <> EnvironmentProbe.DecodeString(-354029095) Then
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353805750)
        Else
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353805750)
        End If
        JT_TabDatR1 = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' Column 1 of each row is used as an array index and column 2 as a numeric weight.
        Dim JT_TotSh As Integer = JT_TabDatR1.Rows.Count
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353804940)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        ' The highest index value. Both arrays are sized 0 to JT_KWG, so every column 1 value must
        ' lie in that range or indexing throws.
        Dim JT_KWG As Integer = AppUtilities.FileSizeBytes
        Dim JT_nSh(JT_KWG) As Integer
        ' Counts how many rows carry each index value. Every index seen has a count of at least 1,
        ' so the division below never has a zero denominator.
        For JJJ = 0 To JT_TotSh - 1 Step 1
            JT_nSh(JT_TabDatR1.Rows(JJJ).Item(1)) = JT_nSh(JT_TabDatR1.Rows(JJJ).Item(1)) + 1
        Next
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354128930)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        ' The total count used as the numerator of the log ratio; the same command as in
        ' RunAnalysis2.
        Dim JC_n As Integer = AppUtilities.FileSizeBytes
        Dim JT_SumPar(JT_KWG) As Double
        ' Adds column 2 times ln(JC_n / count) to the index's sum. VB's / is floating-point
        ' division, so 100/4 gives 25.0. For example, JC_n=100 with an index in 4 rows of weights
        ' 2, 1, 3 and 1 gives 7*ln 25, about 22.53.
        For JJJ = 0 To JT_TotSh - 1 Step 1
            JT_SumPar(JT_TabDatR1.Rows(JJJ).Item(1)) = JT_SumPar(JT_TabDatR1.Rows(JJJ).Item(1)) + JT_TabDatR1.Rows(JJJ).Item(2) * Math.Log(JC_n / JT_nSh(JT_TabDatR1.Rows(JJJ).Item(1)))
        Next
        ' The target table name is passed to RunConditionalUpdate and a command is run before the
        ' new rows are bulk-copied into it.
        Dim JT_VariablesB4 As String = EnvironmentProbe.DecodeString(-353785667)
        AppUtilities.RunConditionalUpdate(JT_VariablesB4)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353785616)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Dim tabella As New DataTable
        tabella.Columns.Add(EnvironmentProbe.DecodeString(-354004281))
        tabella.Columns.Add(EnvironmentProbe.DecodeString(-353785687))
        ' Index 0 is never written. Zero sums are dropped, and these include any index present in
        ' all JC_n rows, because ln 1 = 0.
        For ii = 1 To JT_KWG Step 1
            If JT_SumPar(ii) <> 0 Then
                Dim dr As DataRow = tabella.NewRow
                dr.Item(EnvironmentProbe.DecodeString(-354004281)) = ii
                dr.Item(EnvironmentProbe.DecodeString(-353785687)) = JT_SumPar(ii)
                tabella.Rows.Add(dr)
            End If
        Next
        AppUtilities.BulkCopyValue(tabella, EnvironmentProbe.DecodeString(-353785667))
    End Sub

    Public Sub ShowResults()

        ' The flag is cleared before any work starts.
        AppUtilities.IsTrialMode = False
        Dim Stop_VariablesB4 As String
        ' A modeless notice with only the subheading and the marker box visible. Refresh paints it
        ' before the long work that follows, which runs on the same thread.
        Dim Merge As New SelectionDialog
        Merge.Text = AppUtilities.Messages(1051)
        Merge.HeadingLabel.Visible = False
        Merge.SubheadingLabel.Text = AppUtilities.Messages(424)
        Merge.SubheadingLabel.Visible = True
        Merge.DetailLabel.Visible = False
        Merge.DismissButton.Visible = False
        Merge.ApplyButton.Visible = False
        Merge.ExtraButton.Visible = False
        Merge.HelpIcon.Visible = False
        Merge.MarkerBox.Visible = True
        Merge.Show()
        Merge.Refresh()
        Cursor.Current = Cursors.WaitCursor
        '-----------------------------------------------------------------
        Stop_VariablesB4 = EnvironmentProbe.DecodeString(-354068700)
        AppUtilities.RunConditionalUpdate(Stop_VariablesB4)

        ' The whole preparation block, including grouping and the counted commands, runs only when
        ' InputLength is not 1. The later steps run either way.
        If AppUtilities.InputLength <> 1 Then
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353805005)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Stop_VariablesB4 = EnvironmentProbe.DecodeString(-354068275)
            AppUtilities.RunConditionalUpdate(Stop_VariablesB4)
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354403918)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Stop_VariablesB4 = EnvironmentProbe.DecodeString(-354068243)
            AppUtilities.RunConditionalUpdate(Stop_VariablesB4)
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354085017)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Stop_VariablesB4 = EnvironmentProbe.DecodeString(-354068656)
            AppUtilities.RunConditionalUpdate(Stop_VariablesB4)
            '------------------------------------------------------------------
            Dim BY_VariablesB2 As Short
            BY_VariablesB2 = 0
            ' Two commands run only when the column is missing, so running the method again does
            ' not repeat them.
            If AppUtilities.ColumnExists(EnvironmentProbe.DecodeString(-354068243), EnvironmentProbe.DecodeString(-354004281)) Then
                BY_VariablesB2 = 1
            End If
            If BY_VariablesB2 = 0 Then
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354326670)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354326737)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
            '------------------------------------------------------------------
            If AppUtilities.Labels(1) <> EnvironmentProbe.DecodeString(-354062642) Then
                BuildGroupTable()
                ' 881 is the code BuildGroupTable sets in its Catch block. On this path the method
                ' cleans up several names, re-runs one command, closes the notice and returns
                ' before any counting or windowing.
                If AppUtilities.LastErrorCode = 881 Then
                    Stop_VariablesB4 = EnvironmentProbe.DecodeString(-354070391)
                    AppUtilities.RunConditionalUpdate(Stop_VariablesB4)
                    Stop_VariablesB4 = EnvironmentProbe.DecodeString(-354068534)
                    AppUtilities.RunConditionalUpdate(Stop_VariablesB4)
                    Stop_VariablesB4 = EnvironmentProbe.DecodeString(-354070462)
                    AppUtilities.RunConditionalUpdate(Stop_VariablesB4)
                    Stop_VariablesB4 = EnvironmentProbe.DecodeString(-354068243)
                    AppUtilities.RunConditionalUpdate(Stop_VariablesB4)
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354085017)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    Stop_VariablesB4 = EnvironmentProbe.DecodeString(-354068700)
                    AppUtilities.RunConditionalUpdate(Stop_VariablesB4)
                    Merge.Dispose()
                    Exit Sub
                End If
            Else
                If AppUtilities.Labels(2) <> EnvironmentProbe.DecodeString(-354029095) Then
                    Stop_VariablesB4 = EnvironmentProbe.DecodeString(-354070391)
                    AppUtilities.RunConditionalUpdate(Stop_VariablesB4)
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353956431) & AppUtilities.Labels(2) & EnvironmentProbe.DecodeString(-353956508) & AppUtilities.Labels(2) & EnvironmentProbe.DecodeString(-353805149) & AppUtilities.Labels(3) & EnvironmentProbe.DecodeString(-354029258)
                Else
                    Stop_VariablesB4 = EnvironmentProbe.DecodeString(-354070391)
                    AppUtilities.RunConditionalUpdate(Stop_VariablesB4)
                    ' Labels(3) is trimmed only here. The other branch above splices Labels(2) and
                    ' Labels(3) in untrimmed.
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353413913) & Trim(AppUtilities.Labels(3)) & EnvironmentProbe.DecodeString(-354029258)
                End If
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                '-------------------------------
                Stop_VariablesB4 = EnvironmentProbe.DecodeString(-354068243)
                AppUtilities.RunConditionalUpdate(Stop_VariablesB4)

                If AppUtilities.Labels(2) <> EnvironmentProbe.DecodeString(-354029095) Then
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353805136)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353804527) & AppUtilities.Labels(2) & EnvironmentProbe.DecodeString(-353804700) & AppUtilities.Labels(2) & EnvironmentProbe.DecodeString(-353965080) & AppUtilities.Labels(3) & EnvironmentProbe.DecodeString(-354029258)
                End If
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                '-------------------------------

                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353804788)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)


                ' The same column check as above is repeated, because the commands just run
                ' rebuild the table it inspects.
                BY_VariablesB2 = 0
                If AppUtilities.ColumnExists(EnvironmentProbe.DecodeString(-354068243), EnvironmentProbe.DecodeString(-354004281)) Then
                    BY_VariablesB2 = 1
                End If
                If BY_VariablesB2 = 0 Then
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354326670)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354326737)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If

                Stop_VariablesB4 = EnvironmentProbe.DecodeString(-354068243)
                ' The table data is refreshed before BuildGroupTable reads from it.
                AppUtilities.RefreshReportData(Stop_VariablesB4)

                BuildGroupTable()
                '--------------------------------------------------------
            End If

            '////////////////////////////////////////////////////////////////
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353939895)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            Dim Psi_Scomposizione1_tot As Integer = AppUtilities.FileSizeBytes
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353812021)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353812036)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Stop_VariablesB4 = EnvironmentProbe.DecodeString(-353812109)
            AppUtilities.RunConditionalUpdate(Stop_VariablesB4)
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353812224)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Stop_VariablesB4 = EnvironmentProbe.DecodeString(-354068243)
            AppUtilities.RunConditionalUpdate(Stop_VariablesB4)
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353812234)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Stop_VariablesB4 = EnvironmentProbe.DecodeString(-353812109)
            AppUtilities.RunConditionalUpdate(Stop_VariablesB4)
            Stop_VariablesB4 = EnvironmentProbe.DecodeString(-354017409)
            AppUtilities.RunConditionalUpdate(Stop_VariablesB4)
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353939895)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            ' The count is read again after the intervening commands, and that fresh number is
            ' spliced into the next command.
            Dim Psi_Scomposizione1_tot1 As Integer = AppUtilities.FileSizeBytes
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353812414) & Psi_Scomposizione1_tot1 & EnvironmentProbe.DecodeString(-353812473)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' Only on the Labels(1) path that rebuilt the source, a third count is spliced into
            ' one more command. The shared field is then cleared.
            If AppUtilities.Labels(1) = EnvironmentProbe.DecodeString(-354062642) Then
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353939895)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353812427) & AppUtilities.FileSizeBytes & EnvironmentProbe.DecodeString(-353811482)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.FileSizeBytes = 0
            End If
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353811578)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If
        Dim FC_con1 As Short
        FC_con1 = 0
        Stop_VariablesB4 = EnvironmentProbe.DecodeString(-354110357)
        ' If the table exists, an earlier pass has produced results.
        If AppUtilities.TableExists(Stop_VariablesB4) Then 'repeated analysis
            FC_con1 = 1
        End If
        If FC_con1 = 1 Then
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353811775)
            Dim GSC_T5 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' Row 0 is read without checking the count, so the query must return at least one row.
            ' Renumbering happens only when its second column is under 30.
            If CInt(GSC_T5.Rows(0).Item(1)) < 30 Then
                Stop_VariablesB4 = EnvironmentProbe.DecodeString(-354060942)
                AppUtilities.RunConditionalUpdate(Stop_VariablesB4)
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353811802)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Dim MM As Integer = 0
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353811867)
                Dim GSC_T6 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Dim GSC_T7 As New DataTable
                GSC_T7.Columns.Add(EnvironmentProbe.DecodeString(-354061972))
                GSC_T7.Columns.Add(EnvironmentProbe.DecodeString(-353811913))
                ' The counter MM numbers rows within each run and restarts at 0 on a row whose
                ' first column equals the decoded marker value. The marker row itself is not
                ' written. For example, a, b, marker, c get 1, 2, (reset), 1.
                For ii = 0 To GSC_T6.Rows.Count - 1 Step 1
                    If GSC_T6.Rows(ii).Item(0) <> EnvironmentProbe.DecodeString(-354013563) Then
                        Dim dr As DataRow = GSC_T7.NewRow
                        MM = MM + 1
                        dr.Item(EnvironmentProbe.DecodeString(-354061972)) = GSC_T6.Rows(ii).Item(1)
                        dr.Item(EnvironmentProbe.DecodeString(-353811913)) = MM
                        GSC_T7.Rows.Add(dr)
                    Else
                        MM = 0
                    End If
                Next
                AppUtilities.BulkCopyValue(GSC_T7, EnvironmentProbe.DecodeString(-354060942))
            End If
        End If
        '///////////////////////////////////////////////////
        Dim Psi_Scomposizione1_Matrix() As String
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353438028)
        AppUtilities.TotalBytes = 0
        ' TotalBytes is the shared output field here, and the count sets the size of the 1-based
        ' array below.
        AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
        Dim SCT_comp As Integer = AppUtilities.TotalBytes
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353811909)
        Dim tabtest As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim SCT_Comp_cons(SCT_comp) As Integer
        ' The arrays are filled from index 1 and element 0 is left unused. The row count must not
        ' exceed SCT_comp.
        For ii = 0 To tabtest.Rows.Count - 1 Step 1
            SCT_Comp_cons(ii + 1) = tabtest.Rows(ii).Item(0)
        Next
        Dim tabella_tw As DataTable
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353810962)
        tabella_tw = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim SCT_nn As Integer = tabella_tw.Rows.Count
        ' This array is also 1-based: element 0 stays Nothing and row i goes to element i+1.
        ReDim Psi_Scomposizione1_Matrix(SCT_nn)
        For itp = 0 To tabella_tw.Rows.Count - 1 Step 1
            Psi_Scomposizione1_Matrix(itp + 1) = tabella_tw.Rows(itp).Item(1)
        Next
        ' Both 1-based arrays are passed together to the decomposition routine.
        Statistics.ProcessDecomposition(SCT_Comp_cons, Psi_Scomposizione1_Matrix)

        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353811018)
        ' The decoded name passed to RunConditionalUpdate here is the same table that the windows
        ' are bulk-copied into at the end.
        Stop_VariablesB4 = EnvironmentProbe.DecodeString(-354068603)
        AppUtilities.RunConditionalUpdate(Stop_VariablesB4)

        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353811156)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Dim TabScomposizione_1 As New DataTable
        TabScomposizione_1.Columns.Add(EnvironmentProbe.DecodeString(-353811313), Type.GetType(EnvironmentProbe.DecodeString(-354075063)))
        TabScomposizione_1.Columns.Add(EnvironmentProbe.DecodeString(-353811300), Type.GetType(EnvironmentProbe.DecodeString(-354075063)))
        TabScomposizione_1.Columns.Add(EnvironmentProbe.DecodeString(-353811295), Type.GetType(EnvironmentProbe.DecodeString(-354075063)))
        ' The window width. The loop bound Count - 3 keeps rr+2 inside the table: 5 rows give
        ' starting positions 0, 1 and 2, and fewer than 3 rows give no windows.
        Dim BBBvettore_scomposizione As Short = 3
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353811274)
        Dim TS_completo As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Try
            For rr = 0 To TS_completo.Rows.Count - BBBvettore_scomposizione
                ' A window of three consecutive rows is kept only when none of its first-column
                ' values is the marker, so no window crosses a group boundary. The plain And
                ' evaluates all three comparisons.
                If TS_completo.Rows(rr).Item(0) <> EnvironmentProbe.DecodeString(-354013563) And TS_completo.Rows(rr + 1).Item(0) <> EnvironmentProbe.DecodeString(-354013563) And TS_completo.Rows(rr + 2).Item(0) <> EnvironmentProbe.DecodeString(-354013563) Then
                    Dim dr As DataRow = TabScomposizione_1.NewRow
                    dr.Item(EnvironmentProbe.DecodeString(-353811313)) = TS_completo.Rows(rr).Item(0)
                    dr.Item(EnvironmentProbe.DecodeString(-353811300)) = TS_completo.Rows(rr + 1).Item(0)
                    dr.Item(EnvironmentProbe.DecodeString(-353811295)) = TS_completo.Rows(rr + 2).Item(0)
                    TabScomposizione_1.Rows.Add(dr)
                End If
            Next
        Catch ex As Exception
            ' A failure stops the loop, but the rows built so far are still bulk-copied below.
            MessageBox.Show(ex.Message)
        End Try
        AppUtilities.SecondaryText = EnvironmentProbe.DecodeString(-354068603)
        AppUtilities.BulkCopyValue(TabScomposizione_1, AppUtilities.SecondaryText)

        ' The notice is closed only on the normal path. The 881 exit disposes it instead.
        Merge.Close()
    End Sub

    Public Sub BuildGroupTable()

        Dim Stop_VariablesB4 As String
        Stop_VariablesB4 = EnvironmentProbe.DecodeString(-354070462)
        AppUtilities.RunConditionalUpdate(Stop_VariablesB4)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353811358)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        Stop_VariablesB4 = EnvironmentProbe.DecodeString(-353419174)
        AppUtilities.RunConditionalUpdate(Stop_VariablesB4)

        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353419158)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' The default form instance is closed before the long read that follows.
        My.Forms.ProgressForm.Close()

        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354080762)
        AppUtilities.TotalBytes = 0
        AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
        Dim GruppoSetatoLista As Integer = AppUtilities.TotalBytes
        Stop_VariablesB4 = EnvironmentProbe.DecodeString(-354110357)
        AppUtilities.TableExists(Stop_VariablesB4)

        Dim JJ_VOC As DataTable
        Dim Tnuovo_JJJ As New DataTable
        Try
            Stop_VariablesB4 = EnvironmentProbe.DecodeString(-353810466)

            ' The query for the vocabulary rows depends on whether this table exists. When it does
            ' not, several helper tables are prepared by RunConditionalUpdate and commands first.
            ' In both cases Labels(1) being empty, or Labels(2) differing from the decoded value,
            ' chooses the final query.
            If AppUtilities.TableExists(Stop_VariablesB4) Then
                If AppUtilities.Labels(1) = String.Empty Then
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353417630)
                ElseIf AppUtilities.Labels(2) <> EnvironmentProbe.DecodeString(-354029095) Then
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353416892)
                Else
                    Stop_VariablesB4 = EnvironmentProbe.DecodeString(-353413343)
                    AppUtilities.RunConditionalUpdate(Stop_VariablesB4)
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353810462)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353810668)
                End If
            Else
                Stop_VariablesB4 = EnvironmentProbe.DecodeString(-353782910)
                AppUtilities.RunConditionalUpdate(Stop_VariablesB4)
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353810824)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Stop_VariablesB4 = EnvironmentProbe.DecodeString(-353810042)
                AppUtilities.RunConditionalUpdate(Stop_VariablesB4)
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353810025)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Stop_VariablesB4 = EnvironmentProbe.DecodeString(-353810288)
                AppUtilities.RunConditionalUpdate(Stop_VariablesB4)
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353810252)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353810315)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                If AppUtilities.Labels(1) = String.Empty Then
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353809520)
                ElseIf AppUtilities.Labels(2) <> EnvironmentProbe.DecodeString(-354029095) Then
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353809698)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353808934)
                End If
            End If
            JJ_VOC = AppUtilities.FillDataTable(AppUtilities.CommandText)
            Stop_VariablesB4 = EnvironmentProbe.DecodeString(-353413343)
            AppUtilities.RunConditionalUpdate(Stop_VariablesB4)
            ' Rows must arrive ordered by column 1, because group boundaries are found only by
            ' comparing each row with the previous one.
            Dim Tvoc_Longh As Integer = JJ_VOC.Rows.Count
            Tnuovo_JJJ.Columns.Add(EnvironmentProbe.DecodeString(-354061972))
            Tnuovo_JJJ.Columns.Add(EnvironmentProbe.DecodeString(-353809170))
            ' The running id counts every row written, separator rows included.
            Dim Psi_Scomposizione1_ID As Long = 0
            For ii = 0 To Tvoc_Longh - 1 Step 1
                ' When column 1 changes, a separator row with value 0 is written first and takes
                ' an id of its own. For example, (x,A), (y,A), (z,B) become (x,1), (y,2), (0,3),
                ' (z,4).
                If ii <> 0 Then
                    If JJ_VOC.Rows(ii).Item(1) <> JJ_VOC.Rows(ii - 1).Item(1) Then
                        Dim eum As DataRow = Tnuovo_JJJ.NewRow
                        eum.Item(EnvironmentProbe.DecodeString(-354061972)) = 0
                        eum.Item(EnvironmentProbe.DecodeString(-353809170)) = Psi_Scomposizione1_ID + 1
                        Tnuovo_JJJ.Rows.Add(eum)
                        Psi_Scomposizione1_ID = Psi_Scomposizione1_ID + 1
                    End If
                End If
                Dim dr As DataRow = Tnuovo_JJJ.NewRow
                dr.Item(EnvironmentProbe.DecodeString(-354061972)) = JJ_VOC.Rows(ii).Item(0)
                dr.Item(EnvironmentProbe.DecodeString(-353809170)) = Psi_Scomposizione1_ID + 1
                Tnuovo_JJJ.Rows.Add(dr)
                Psi_Scomposizione1_ID = Psi_Scomposizione1_ID + 1
            Next

        Catch ex As Exception
            ' On failure the message is shown and LastErrorCode is set to 881. The method then
            ' returns before the bulk copy, leaving the helper names untouched.
            MessageBox.Show(ex.Message)
            AppUtilities.LastErrorCode = 881
            Exit Sub
        End Try
        ' The target name is passed to RunConditionalUpdate and a command is run before the
        ' numbered rows are bulk-copied into it.
        Stop_VariablesB4 = EnvironmentProbe.DecodeString(-354068534)
        AppUtilities.RunConditionalUpdate(Stop_VariablesB4)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353809156)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.SecondaryText = EnvironmentProbe.DecodeString(-354068534)
        AppUtilities.BulkCopyValue(Tnuovo_JJJ, AppUtilities.SecondaryText)

        ' The closing updates pass all four helper names, including those only prepared when the
        ' table checked above was missing.
        Stop_VariablesB4 = EnvironmentProbe.DecodeString(-353419174)
        AppUtilities.RunConditionalUpdate(Stop_VariablesB4)
        Stop_VariablesB4 = EnvironmentProbe.DecodeString(-353810288)
        AppUtilities.RunConditionalUpdate(Stop_VariablesB4)
        Stop_VariablesB4 = EnvironmentProbe.DecodeString(-353782910)
        AppUtilities.RunConditionalUpdate(Stop_VariablesB4)

        Stop_VariablesB4 = EnvironmentProbe.DecodeString(-353810042)
        AppUtilities.RunConditionalUpdate(Stop_VariablesB4)
    End Sub

End Module
