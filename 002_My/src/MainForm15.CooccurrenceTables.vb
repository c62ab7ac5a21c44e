' Builds count and co-occurrence tables for the dgC grid from database commands, taking one of two
' paths depending on whether mnuBags_block is checked. On the checked path, ExportButtonClick
' validates the keyword inputs and picks a selector string, and LoadQueryTable runs the matching
' commands and returns a DataTable of counts that is bound to the grid and coloured. On the other
' path, BuildCooccurrenceMatrix runs a fixed series of commands, numbers the selected records and
' fills a square Long matrix by counting pairs of rows that share a key. The handler then turns
' that matrix into one column per word, zeroing cells below tDOCS_S_VALUE. AppUtilities.Labels and
' AppUtilities.CommandText are shared: the handler sets Labels(1) before either builder runs, and
' both builders test it to decide whether to run a preliminary keyword command.
Imports System.IO

Partial Friend NotInheritable Class MainForm15
    Inherits Form

#Region "DATA_TABLES: BUILD  C/T;    C/W;     C/S;    C/DOC (R-OBJECTS)"


#Region "DATA TABLE WITH WORDS COUNTS:   C/T;    C/S;     C/W;     C/DOC"
    ''' <summary>
    ''' EVENT HANDLER.  Classifications/Tables: shows the table of counts for C/T or C/S, or builds the table of CO-OCCURRENCES for C/W or C/DOC.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ExportButtonClick(sender As Object, e As System.EventArgs) Handles btnTables.Click
        ' BuildCooccurrenceMatrix fills both of these through ByRef: mtxT is sized 0..lngT in each
        ' dimension, and the word table reads it from index 1.
        Dim mtxT(,) As Long
        Dim lngT As Long
        ' Both builders branch by comparing this string with the same EnvironmentProbe.dgh keys,
        ' so any key chosen here must also appear in their Select Case blocks.
        Dim Select_TaSt As String = Nothing
        Dim lst() As String
        Dim D_T As New DataTable

        If mnuBags_block.Checked Then
            If OptionCT_WORDS.Checked Then
                ' In word mode only txtF1 has to be enabled and filled. Each failed check also
                ' disables btnTables and txtF2, so the user has to reselect before trying again.
                If Not txtF1.Enabled Or txtF1.Text = "" Then
                    MsgBox("KEYWORDS/KEY_PHRASES has NOT been selected !        ") : btnTables.Enabled = False : txtF2.Enabled = False : Exit Sub
                End If
                ' rdbCT1 chooses between two selectors, and the second one later sends the row
                ' count to txtC1 instead of txtC2.
                If rdbCT1.Checked Then Select_TaSt = EnvironmentProbe.dgh(-353977470) Else Select_TaSt = EnvironmentProbe.dgh(-353977462)
                ' An empty Labels(1) makes LoadQueryTable skip its preliminary command built from
                ' txtF1 and lstKS1.
                AppUtilities.Labels(1) = ""
            Else
                ' Specificities need all three inputs: first each must be enabled, then each must
                ' be non-empty, and either failure aborts the same way.
                If Not txtF1.Enabled Or Not lstKS1.Enabled Or Not lstKS2.Enabled Then
                    MsgBox("KEYWORDS/KEY_PHRASES has NOT been selected !        ") : btnTables.Enabled = False : txtF2.Enabled = False : Exit Sub
                End If
                If txtF1.Text = "" Or lstKS1.Text = "" Or lstKS2.Text = "" Then
                    MsgBox("KEYWORDS/KEY_PHRASES has NOT been selected !        ") : btnTables.Enabled = False : txtF2.Enabled = False : Exit Sub
                End If
                If rdbCT1.Checked Then Select_TaSt = EnvironmentProbe.dgh(-353904405) Else Select_TaSt = EnvironmentProbe.dgh(-353537981)
                ' This value of Labels(1) is what makes LoadQueryTable run its extra command from
                ' txtF1 and lstKS1 before the main query.
                AppUtilities.Labels(1) = EnvironmentProbe.dgh(-353537973)
                AppUtilities.Labels(2) = txtF1.Text : AppUtilities.Labels(3) = lstKS1.Text
            End If

            Dim J_BEG_T As String = txtF1.Text
            Dim K_BEG_W As String = lstKS1.Text
            Dim R_BEG_S As String = lstKS2.Text
            Dim D_gpP As DataTable = LoadQueryTable(J_BEG_T, K_BEG_W, R_BEG_S, Select_TaSt)
            ' The grid is unbound before Rows.Clear because a data-bound DataGridView rejects
            ' direct row changes. Keeping it hidden avoids repaints while the columns are
            ' restyled.
            dgC.DataSource = Nothing : dgC.Rows.Clear()
            dgC.Visible = False
            dgC.DataSource = D_gpP
            ' Column 0 holds the row labels, so it gets a header and a wide frozen column, and
            ' every count column to its right is right-aligned.
            dgC.Columns(0).HeaderCell.Value = EnvironmentProbe.dgh(-353537957)
            dgC.Columns(0).Width = 250
            For h As Integer = 1 To dgC.Columns.Count - 1
                dgC.Columns(h).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Next
            dgC.Columns(0).Frozen = True
            Dim dgv As DataGridView = dgC
            ' Colouring runs after binding because it works on the grid's bound cells.
            ' ResetCellColors is then called directly as if an event had fired.
            Call AppUtilities.ColorizeCellsByZScore(dgv) : Call ResetCellColors(Me, New System.EventArgs)
            dgC.Visible = True : dgC.Refresh()
            ' The second selector of each pair puts the row count in txtC1, and any other selector
            ' puts it in txtC2.
            If Select_TaSt = EnvironmentProbe.dgh(-353977462) Or Select_TaSt = EnvironmentProbe.dgh(-353537981) Then txtC1.Text = dgC.Rows.Count Else txtC2.Text = dgC.Rows.Count
            ' In trial mode with fewer than 25 columns, a click on cell (0, 0) is simulated.
            If AppUtilities.IsTrialMode And dgC.Columns.Count < 25 Then Call GridCellClicked(Me, New DataGridViewCellEventArgs(0, 0))

        Else   ' C/W AND C/DOC
            If OptionCT_WORDS.Checked Then
                ' On this path word mode works the other way round: it goes on only while txtF1,
                ' lstKS1 and lstKS2 are all disabled.
                If txtF1.Enabled Or lstKS1.Enabled Or lstKS2.Enabled Then
                    MsgBox("KEYWORDS/KEY_PHRASES has NOT been selected !        ") : btnTables.Enabled = False : txtF2.Enabled = False : Exit Sub
                End If
                If rdbCT1.Checked Then Select_TaSt = EnvironmentProbe.dgh(-353537944) Else Select_TaSt = EnvironmentProbe.dgh(-354370147)
                AppUtilities.Labels(1) = ""

            Else  ' SPECIFICITIES
                ' Specificities here need only txtF1 and lstKS1, and lstKS2 is not read.
                If Not txtF1.Enabled Or Not lstKS1.Enabled Then
                    MsgBox("KEYWORDS/KEY_PHRASES has NOT been selected !        ") : btnTables.Enabled = False : txtF2.Enabled = False : Exit Sub
                End If
                If txtF1.Text = "" Or lstKS1.Text = "" Then
                    MsgBox("KEYWORDS/KEY_PHRASES has NOT been selected !        ") : btnTables.Enabled = False : txtF2.Enabled = False : Exit Sub
                End If
                If rdbCT1.Checked Then Select_TaSt = EnvironmentProbe.dgh(-353537936) Else Select_TaSt = EnvironmentProbe.dgh(-353537928)
                AppUtilities.Labels(1) = EnvironmentProbe.dgh(-353537973) : AppUtilities.Labels(2) = txtF1.Text : AppUtilities.Labels(3) = lstKS1.Text
            End If

            Dim J_BEG_T As String = txtF1.Text
            Dim K_BEG_W As String = lstKS1.Text
            ' The same update key is run again inside BuildCooccurrenceMatrix before it
            ' bulk-copies the record numbering.
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354068033))
            ' Returns a symmetric matrix of pair counts in mtxT and the highest record number in
            ' lngT.
            BuildCooccurrenceMatrix(J_BEG_T, K_BEG_W, Select_TaSt, mtxT, lngT)
            ' Row r of D_T is later read as matrix index r + 1, so this word list must return the
            ' same rows, in the same order, as the numbering made in BuildCooccurrenceMatrix for
            ' the same selector.
            If Select_TaSt = EnvironmentProbe.dgh(-354370147) Or Select_TaSt = EnvironmentProbe.dgh(-353537928) Then
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353538048)
            Else
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353537090)
            End If
            D_T = AppUtilities.FillDataTable(AppUtilities.CommandText)     ' WORDS OF THE TABLE

            ' Gives Count + 1 slots, and the last one stays Nothing. A word already in lst gets
            ' trailing spaces until its column name differs from the earlier ones.
            ReDim lst(D_T.Rows.Count)
            For _rowIndex = 0 To D_T.Rows.Count - 1
                ' Example: rows "art", "art", "art" become "art", "art " and "art  ", since each
                ' repeat gains spaces until Array.IndexOf finds it first at its own slot.
                If lst.Contains(Trim(D_T.Rows(_rowIndex)(0))) Then
                    lst(_rowIndex) = Trim(D_T.Rows(_rowIndex)(0)) & " "
                    Do While Array.IndexOf(lst, lst(_rowIndex)) <> _rowIndex : lst(_rowIndex) &= " " : Loop
                Else
                    lst(_rowIndex) = Trim(D_T.Rows(_rowIndex)(0))
                End If
            Next

            Dim D_Temp As New DataTable
            Dim dr As DataRow

            ' The label column comes first, followed by one column per entry of lst, so the table
            ' is square apart from that first column.
            D_Temp.Columns.Add(EnvironmentProbe.dgh(-353537957))
            For _rowIndex = 0 To D_T.Rows.Count - 1
                Dim dmC As New DataColumn
                dmC.ColumnName = lst(_rowIndex)
                D_Temp.Columns.Add(dmC)
            Next

            For _rowIndex = 0 To D_T.Rows.Count - 1
                dr = D_Temp.NewRow
                dr(EnvironmentProbe.dgh(-353537957)) = lst(_rowIndex)
                For _columnIndex = 0 To D_T.Rows.Count - 1
                    ' The matrix is read one index higher because its row 0 and column 0 are not
                    ' used. With a threshold of 3, a count of 2 shows as 0 and a count of 5 shows
                    ' as 5.
                    If mtxT(_rowIndex + 1, _columnIndex + 1) >= tDOCS_S_VALUE.Value Then dr(lst(_columnIndex)) = mtxT(_rowIndex + 1, _columnIndex + 1) Else dr(lst(_columnIndex)) = 0
                Next
                D_Temp.Rows.Add(dr)
            Next

            ' When there are more than 500 records the grid is not refilled. The user can stop
            ' here or save the matrix as text.
            If lngT > 500 Then
                Dim nT As Short = MsgBox("The original matrix contains " & Str(lngT) & " cases with words occurring " & Str(tDOCS_S_VALUE.Value) & " times or more.  " & vbLf & "The " &
                                         "operations on tables could take a long time. " & vbLf & vbLf & "If you wish to interrupt the search you may now stop the procedure choosing ""No""" & vbLf & vbLf & "       Do you wish to generate the tables ?        ", MsgBoxStyle.YesNo + MsgBoxStyle.Information)
                If nT <> MsgBoxResult.Yes Then Exit Sub

                Dim saveFileDialog1 As New SaveFileDialog
                ' The index list is one slot longer than lst and shifted by one so that its
                ' positions match the 1-based matrix indexes. Words are lowercased and slot 0
                ' stays Nothing.
                Dim lstIndicesMtxT(lst.Length) As String : For _rowIndex = 0 To lst.Length - 1 : lstIndicesMtxT(_rowIndex + 1) = LCase(lst(_rowIndex)) : Next
                ' A Nothing result skips the save dialog entirely.
                Dim lst_Name As String = AppUtilities.FormatLongMatrix(lstIndicesMtxT, mtxT)
                If lst_Name IsNot Nothing Then
                    With saveFileDialog1
                        .FileName = "MyTableFile.txt"
                        .Filter = "TXT Files (txt*)|*.txt*"
                        .Title = "Save data table as TEXT"
                        .InitialDirectory = AppUtilities.DataFolderPath
                    End With
                    If saveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK And saveFileDialog1.FileName <> "" Then
                        Dim MatrixDataFileName As String = saveFileDialog1.FileName
                        AppUtilities.DeleteFileIfExists(MatrixDataFileName)
                        File.WriteAllText(saveFileDialog1.FileName, lst_Name, System.Text.Encoding.UTF8)
                        ' Saving and cancelling both leave the grid as it was before the click.
                        Cursor.Current = Cursors.Default : Exit Sub
                    End If
                End If
                Cursor.Current = Cursors.Default
            Else
                ' Binds and lays out the grid the same way as the count path, but without z-score
                ' colouring.
                dgC.DataSource = Nothing : dgC.Rows.Clear()
                dgC.Visible = False
                dgC.DataSource = D_Temp
                dgC.Columns(0).Width = 250
                For h As Integer = 1 To dgC.Columns.Count - 1
                    dgC.Columns(h).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Next
                dgC.Columns(0).Frozen = True
                dgC.Visible = True : dgC.Refresh()
                If Select_TaSt = EnvironmentProbe.dgh(-354370147) Or Select_TaSt = EnvironmentProbe.dgh(-353537928) Then txtC1.Text = dgC.Rows.Count Else txtC2.Text = dgC.Rows.Count
            End If
        End If
    End Sub   ' NLP Bloc:  NLP_03
#End Region

#Region "DATA_TABLE of CO-OCCURRENCES  in  WORDS/LEMMAS (C/W),  DOCUMENTS (C/DOC),  COUNTS FOR C/T AND C/S"
    ''' <summary>
    ''' CO-OCCURRENCE TABLE BUILDER. Fills the LONG MATRIX « id » with the co-occurrences of the selected words and returns its size in « lngT ».
    ''' </summary>
    ''' <param name="J_BEG_T"></param>
    ''' <param name="K_BEG_W"></param>
    ''' <param name="Select_TaSt"></param>
    ''' <param name="id"></param>
    ''' <param name="lngT"></param>
    ''' <remarks></remarks>
    Private Sub BuildCooccurrenceMatrix(ByRef J_BEG_T As String, ByRef K_BEG_W As String, ByRef Select_TaSt As String, ByRef id(,) As Long, ByRef lngT As Long)
        ' Runs for every selector, before the optional keyword command.
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354068011))

        ' Only the specificities path sets Labels(1) to this key. Each input has its single quotes
        ' doubled before it is spliced into the command, and J_BEG_T is inserted twice.
        If AppUtilities.Labels(1) = EnvironmentProbe.dgh(-353537973) Then
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354070391))
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353956431) & Replace(J_BEG_T, "'", "''") & EnvironmentProbe.dgh(-353536538) & Replace(J_BEG_T, "'", "''") & EnvironmentProbe.dgh(-353965080) & Replace(K_BEG_W, "'", "''") & EnvironmentProbe.dgh(-354029258)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If

        ' ColumnMode picks between two parallel sets of commands, each holding one entry per
        ' co-occurrence selector.
        If AppUtilities.ColumnMode = 1 Then
            Select Case Select_TaSt
                Case EnvironmentProbe.dgh(-353537944)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353536614)
                Case EnvironmentProbe.dgh(-354370147)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353536891)
                Case EnvironmentProbe.dgh(-353537936)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353536023)
                Case EnvironmentProbe.dgh(-353537928)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353536354)
            End Select
        Else
            Select Case Select_TaSt
                Case EnvironmentProbe.dgh(-353537944)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353535571)
                Case EnvironmentProbe.dgh(-354370147)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353535857)
                Case EnvironmentProbe.dgh(-353537936)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353534990)
                Case EnvironmentProbe.dgh(-353537928)
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353535321)
            End Select
        End If
        ' The selected command runs first, then two fixed commands, each preceded by its own
        ' conditional update.
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353534538))
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353534651)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354068033))
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353534682)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ''  NUMBERING OF THE SELECTED RECORDS
        Dim B3 As New DataTable
        ' B3 pairs each key from column 0 of B2 with a running group number and is bulk-copied
        ' further down.
        B3.Columns.Add(EnvironmentProbe.dgh(-353534757))
        B3.Columns.Add(EnvironmentProbe.dgh(-354026651))
        ' The second selector of each pair reads a different source for the numbering, matching
        ' the word-list choice made in ExportButtonClick.
        If Select_TaSt = EnvironmentProbe.dgh(-354370147) Or Select_TaSt = EnvironmentProbe.dgh(-353537928) Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353534744)
        Else
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353534004)
        End If
        Dim B2 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim [iF] As Integer = 0
        Dim sameKey As Boolean = False
        Dim dr As DataRow
        ' Consecutive rows with equal trimmed values in column 1 share a number, and any change
        ' increments it. Values a, a, b, c, c get 1, 1, 2, 3, 3, so each value gets exactly one
        ' number only if the query returns rows sorted by that column.
        For _rowIndex = 0 To B2.Rows.Count - 1
            dr = B3.NewRow
            dr(EnvironmentProbe.dgh(-353534757)) = B2.Rows(_rowIndex)(0)
            If _rowIndex = 0 Then
                dr(EnvironmentProbe.dgh(-354026651)) = [iF] + 1
                [iF] += 1
                B3.Rows.Add(dr)      ' ON STARTUP
            Else
                If Trim(B2.Rows(_rowIndex)(1)) = Trim(B2.Rows(_rowIndex - 1)(1)) Then
                    sameKey = True
                Else
                    sameKey = False
                End If
                If Not sameKey Then
                    [iF] += 1
                    dr(EnvironmentProbe.dgh(-354026651)) = [iF]
                Else
                    dr(EnvironmentProbe.dgh(-354026651)) = [iF]
                End If
                B3.Rows.Add(dr)
            End If
        Next
        ' B3 is copied to the destination named by the same key whose conditional update ran just
        ' before the fixed commands.
        AppUtilities.BulkCopyValue(B3, EnvironmentProbe.dgh(-354068033))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353534538))

        If Select_TaSt = EnvironmentProbe.dgh(-354370147) Or Select_TaSt = EnvironmentProbe.dgh(-353537928) Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353534189)
        Else
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353534301)
        End If
        AppUtilities.FileSizeBytes = 0
        ' CountRows returns its count through FileSizeBytes, which is why that field is reset
        ' first. The count becomes lngT, the highest matrix index.
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        lngT = AppUtilities.FileSizeBytes          'MAX_INDEX
        ReDim id(CInt(lngT), CInt(lngT))

        AppUtilities.CommandText = EnvironmentProbe.dgh(-353541650)
        ' Column 0 of each row is a grouping key and column 1 is a matrix index within 1..lngT.
        Dim Docum As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)    '' READ LONG DATA MATRIX

        ' Each row is paired with at most 2000 rows that follow it, and the inner loop stops at
        ' the first row with a different key. Groups must therefore be contiguous, and pairs more
        ' than 2000 rows apart are not counted. For a group whose rows carry indexes 3, 5, 5, this
        ' gives id(3, 5) = 2 and id(5, 5) = 1.
        Dim numCount As Integer = 2000
        Dim lastIndex As Long = Docum.Rows.Count - 1
        For _rowIndex = 0 To lastIndex
            For _columnIndex = 1 To numCount
                If _rowIndex + _columnIndex <= lastIndex Then
                    If Docum.Rows(_rowIndex + _columnIndex)(0) = Docum.Rows(_rowIndex)(0) Then
                        id(Docum.Rows(_rowIndex)(1), Docum.Rows(_rowIndex + _columnIndex)(1)) += 1
                    Else
                        Exit For
                    End If
                End If
            Next
        Next

        ' For each pair r < c, the value at (r, c) is copied into (c, r) before (r, c) is visited
        ' again, so both cells end up holding the (r, c) value and the diagonal is unchanged.
        ' Counts therefore need to sit at r < c, which holds when each group lists its indexes in
        ' ascending order.
        For _rowIndex = 1 To lngT : For _columnIndex = 1 To lngT : id(_columnIndex, _rowIndex) = id(_rowIndex, _columnIndex) : Next : Next

    End Sub  ' NLP_03

    ''' <summary>
    ''' Builds the table of counts for C/T or C/S and returns it, with empty counts set to 0.
    ''' </summary>
    ''' <param name="J_BEG_T"></param>
    ''' <param name="K_BEG_W"></param>
    ''' <param name="R_BEG_S"></param>
    ''' <param name="Select_TaSt"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function LoadQueryTable(ByRef J_BEG_T As String, ByRef K_BEG_W As String, ByRef R_BEG_S As String, ByRef Select_TaSt As String) As DataTable
        Dim S_TYPE As String
        ' The same two updates run again just before the function returns, bracketing the work,
        ' and the wait cursor stays on in between.
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354068779))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353956148))
        Cursor.Current = Cursors.WaitCursor

        ' This is the same preliminary keyword command as in BuildCooccurrenceMatrix, run only
        ' when Labels(1) was set by the specificities path.
        If AppUtilities.Labels(1) = EnvironmentProbe.dgh(-353537973) Then
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354070391))
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353956431) & Replace(J_BEG_T, "'", "''") & EnvironmentProbe.dgh(-353536538) & Replace(J_BEG_T, "'", "''") & EnvironmentProbe.dgh(-353965080) & Replace(K_BEG_W, "'", "''") & EnvironmentProbe.dgh(-354029258)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If

        S_TYPE = ""
        ' S_TYPE is a fragment chosen by ColumnMode and spliced into whichever final command
        ' follows.
        If AppUtilities.ColumnMode = 1 Then
            S_TYPE = EnvironmentProbe.dgh(-353956129)
        Else
            S_TYPE = EnvironmentProbe.dgh(-353956114)
        End If

        ' The first two selectors build a single command from J_BEG_T. The other two first execute
        ' a command built from J_BEG_T and K_BEG_W, and then build the final command from R_BEG_S.
        Select Case Select_TaSt
            Case EnvironmentProbe.dgh(-353977470)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353956099) & Replace(J_BEG_T, "'", "''") & EnvironmentProbe.dgh(-353956174) & S_TYPE & EnvironmentProbe.dgh(-353963636) & Replace(J_BEG_T, "'", "''") & EnvironmentProbe.dgh(-353963602)
            Case EnvironmentProbe.dgh(-353977462)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353962606) & Replace(J_BEG_T, "'", "''") & EnvironmentProbe.dgh(-353956174) & S_TYPE & EnvironmentProbe.dgh(-353963636) & Replace(J_BEG_T, "'", "''") & EnvironmentProbe.dgh(-353541827)
            Case EnvironmentProbe.dgh(-353904405)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353956431) & Replace(J_BEG_T, "'", "''") & EnvironmentProbe.dgh(-353963667) & Replace(J_BEG_T, "'", "''") & EnvironmentProbe.dgh(-353963741) & Replace(K_BEG_W, "'", "''") & EnvironmentProbe.dgh(-354029258)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353956099) & Replace(R_BEG_S, "'", "''") & EnvironmentProbe.dgh(-353963722) & S_TYPE & EnvironmentProbe.dgh(-353963636) & Replace(R_BEG_S, "'", "''") & EnvironmentProbe.dgh(-353963980)
            Case EnvironmentProbe.dgh(-353537981)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353956431) & Replace(J_BEG_T, "'", "''") & EnvironmentProbe.dgh(-353963667) & Replace(J_BEG_T, "'", "''") & EnvironmentProbe.dgh(-353963741) & Replace(K_BEG_W, "'", "''") & EnvironmentProbe.dgh(-354029258)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353962606) & Replace(R_BEG_S, "'", "''") & EnvironmentProbe.dgh(-353963722) & S_TYPE & EnvironmentProbe.dgh(-353963636) & Replace(R_BEG_S, "'", "''") & EnvironmentProbe.dgh(-353961151)
        End Select
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' FooterText, as left by LoadColumnValues, is the query that returns the count table.
        AppUtilities.LoadColumnValues(AppUtilities.FooterText, "")
        Dim D_T As DataTable = AppUtilities.FillDataTable(AppUtilities.FooterText)
        ' DBNull cells from column 1 onwards become 0, so the grid and ColorizeCellsByZScore see
        ' numbers, while the label column keeps its nulls.
        For _rowIndex = 0 To D_T.Rows.Count - 1
            For _columnIndex = 1 To D_T.Columns.Count - 1
                If IsDBNull(D_T.Rows(_rowIndex)(_columnIndex)) Then D_T.Rows(_rowIndex)(_columnIndex) = 0
            Next
        Next

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354068779))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353956148))
        Cursor.Current = Cursors.Default
        Return D_T
    End Function

#End Region


#End Region

End Class
