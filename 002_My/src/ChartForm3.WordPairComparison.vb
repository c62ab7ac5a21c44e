Partial Friend NotInheritable Class ChartForm3
    Inherits Form

    ''' <summary>
    ''' Handles one word pick at a time, with RetryCount as the state. At 0 the word becomes the
    ''' first of a pair. At 1 or more it becomes the second, and the full comparison runs: count
    ''' queries, a fixed series of database steps, the matrix table, BuildChart3 and finally
    ''' LoadChartData2. selectedWord is only read and compared in uppercase.
    ''' </summary>
    Private Sub ProcessCode(ByRef selectedWord As String)

        ' These controls stay disabled on every early return below. Only the fully completed
        ' comparison path re-enables them.
        CancelButton2.Enabled = False
        FormatBox.Enabled = False
        ClearButton.Enabled = False
        ClearButton.Enabled = False
        SaveButton.Enabled = False
        StatusLabel.Text = AppUtilities.Messages(656)
        TitleLabel.Text = AppUtilities.Messages(658)

        ' Picking the current first word again while no second word is set does nothing further.
        If NextButton2.Text = UCase(selectedWord) And UCase(PreviousButton.Text) = String.Empty Then Exit Sub


        SecondaryChart.Visible = False
        PrimaryChart.Visible = False
        StatusLabel.Visible = True
        TitleLabel.Visible = True
        NextButton2.Visible = True
        PreviousButton.Visible = True


        ' RetryCount 0 means no pair is open. The word is stored uppercased in NextButton2 and the
        ' second slot is cleared, ready for the next pick.
        If AppUtilities.RetryCount < 1 Then
            'parole
            AppUtilities.RetryCount = 1
            NextButton2.Text = UCase(selectedWord)
            PreviousButton.Text = String.Empty

            'colori testo
            PreviousButton.BackColor = ColorTranslator.FromOle(&H80FFFF)
            ' Dragging stays disabled until a pair chart has been built.
            DragButton.Enabled = False

        Else
            ' RetryCount 2 marks a second pick in progress. Picking the first word again drops it
            ' back to 1 and keeps waiting for a different word.
            AppUtilities.RetryCount = 2

            If UCase(selectedWord) = NextButton2.Text Then
                AppUtilities.RetryCount = 1
                Exit Sub
            End If

            PreviousButton.Text = UCase(selectedWord)
            PreviousButton.BackColor = ColorTranslator.FromOle(&HFFFFFF)
            PreviousButton.Refresh()

            ' A second word with no first word cannot form a pair, so both slots are cleared and
            ' the state returns to 0.
            If NextButton2.Text = String.Empty And PreviousButton.Text <> String.Empty Then
                NextButton2.Text = String.Empty
                PreviousButton.Text = String.Empty
                AppUtilities.RetryCount = 0
                Exit Sub
            End If

            If NextButton2.Text = PreviousButton.Text Then
                PreviousButton.Text = String.Empty
                Exit Sub
            End If

            PreviousButton.BackColor = ColorTranslator.FromOle(&HFFFFFF)
            Cursor.Current = Cursors.WaitCursor
            ' A fixed series of RunConditionalUpdate calls runs before any word-specific command.
            ' The first four and the last of these calls are repeated, in the same order, after
            ' the pair rows are built further down.
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354069216))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354073726))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354069033))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354073705))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354073684))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354073670))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354069958))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354073776))
            Cursor.Current = Cursors.WaitCursor
            ' Both words must be present before any word-specific command is built.
            If NextButton2.Text = String.Empty Or PreviousButton.Text = String.Empty Then Exit Sub
            Dim firstWord, secondWord As String
            firstWord = NextButton2.Text : secondWord = PreviousButton.Text
            Dim count1, count2 As Integer
            Dim pairCount As Short
            Dim firstTerm, secondTerm As String
            Dim unusedLabel As String = AppUtilities.Labels(3)
            ' Each word is embedded between fixed fragments, and one command runs for each word.
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354073747) & firstWord & EnvironmentProbe.GetString(-354029258)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354073874) & secondWord & EnvironmentProbe.GetString(-354029258)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354074001)
            count1 = 0
            ' Each count is zeroed before ReadFirstLong. The two counts are kept in slots 1 and 2
            ' of both StateCounts and StateCodes, and are shown next to each word's label.
            Call AppUtilities.ReadFirstLong(AppUtilities.CommandText, count1)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354074090)
            count2 = 0
            Call AppUtilities.ReadFirstLong(AppUtilities.CommandText, count2)
            AppUtilities.StateCounts(1) = count1 : AppUtilities.StateCounts(2) = count2
            AppUtilities.StateCodes(1) = count1 : AppUtilities.StateCodes(2) = count2
            StatusLabel.Text = AppUtilities.Messages(655) & Str(count1)
            TitleLabel.Text = AppUtilities.Messages(657) & Str(count2)
            Cursor.Current = Cursors.WaitCursor
            firstTerm = firstWord : secondTerm = secondWord
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354069423))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354069315))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354069401))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354069437))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354069111))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354069086))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354069180))
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354074051) & firstTerm & EnvironmentProbe.GetString(-354029258)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354073155) & secondTerm & EnvironmentProbe.GetString(-354029258)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354073283)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354073582)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354072721)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354072850)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354069086))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354072922))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354072904))
            ' Exactly one of three command pairs runs. The first applies when Labels(1) differs
            ' from the fixed value. Otherwise Labels(2) decides between the second and the third.
            If AppUtilities.Labels(1) <> EnvironmentProbe.GetString(-354058381) Then
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354073010)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354072142)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ElseIf AppUtilities.Labels(2) = EnvironmentProbe.GetString(-354029095) Then
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354072274)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354071593)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354071804)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354072008)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354071282)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354072904))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354069111))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354072922))
            ' For each term, pairCount is read from the second column of a query and then embedded
            ' with CStr into the next command alongside that term. pairCount is a Short and is
            ' zeroed before each read.
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354071416) & firstTerm & EnvironmentProbe.GetString(-354029258)
            pairCount = 0
            Call AppUtilities.ReadSecondColumnLong(AppUtilities.CommandText, pairCount)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354071519) & firstTerm & EnvironmentProbe.GetString(-354071503) & CStr(pairCount) & EnvironmentProbe.GetString(-354070830)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354071416) & secondTerm & EnvironmentProbe.GetString(-354029258)
            pairCount = 0
            Call AppUtilities.ReadSecondColumnLong(AppUtilities.CommandText, pairCount)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354071519) & secondTerm & EnvironmentProbe.GetString(-354070867) & CStr(pairCount) & EnvironmentProbe.GetString(-354078386)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' Each word needs a result of at least 2. For example, a result of 1 shows a message
            ' naming that word, clears both words and resets RetryCount to 0.
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354078439)
            AppUtilities.FileSizeBytes = 0
            Call AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            If AppUtilities.FileSizeBytes < 2 Then
                MsgBox(AppUtilities.Messages(732) & EnvironmentProbe.GetString(-354026867) & AppUtilities.Messages(288) & EnvironmentProbe.GetString(-354026867) & AppUtilities.Messages(884) & EnvironmentProbe.GetString(-354078516) & UCase(NextButton2.Text) & EnvironmentProbe.GetString(-354078516), MsgBoxStyle.Information, EnvironmentProbe.GetString(-354033533))
                NextButton2.Text = String.Empty : PreviousButton.Text = String.Empty
                AppUtilities.RetryCount = 0
                Cursor.Current = Cursors.Default
                Exit Sub
            End If
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354078508)
            AppUtilities.FileSizeBytes = 0
            Call AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            If AppUtilities.FileSizeBytes < 2 Then
                MsgBox(AppUtilities.Messages(732) & EnvironmentProbe.GetString(-354026867) & AppUtilities.Messages(288) & EnvironmentProbe.GetString(-354026867) & AppUtilities.Messages(884) & EnvironmentProbe.GetString(-354078516) & UCase(PreviousButton.Text) & EnvironmentProbe.GetString(-354078516), MsgBoxStyle.Information, EnvironmentProbe.GetString(-354033533))
                NextButton2.Text = String.Empty : PreviousButton.Text = String.Empty
                AppUtilities.RetryCount = 0
                Cursor.Current = Cursors.Default
                Exit Sub
            End If
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354078465)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354078614)
            ' Both result tables are bulk-copied into one target table. Its name is the same fixed
            ' string that one of the earlier RunConditionalUpdate calls received.
            Dim T_DIz, T_Dwkd As DataTable
            T_DIz = AppUtilities.FillDataTable(AppUtilities.CommandText)
            Dim tableName As String = EnvironmentProbe.GetString(-354069958)
            AppUtilities.BulkCopyValue(T_DIz, tableName)

            AppUtilities.CommandText = EnvironmentProbe.GetString(-354078682)
            T_Dwkd = AppUtilities.FillDataTable(AppUtilities.CommandText)
            AppUtilities.BulkCopyValue(T_Dwkd, tableName)
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354073670))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354073684))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068512))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068779))

            Dim dt As DataTable
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354077742)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' LoadColumnValues fills FooterText, which is then run as the query for dt. The column
            ' list for the new table is built from dt's columns.
            AppUtilities.LoadColumnValues(AppUtilities.FooterText, Nothing)
            dt = AppUtilities.FillDataTable(AppUtilities.FooterText)
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068779))
            Dim index1 As Integer
            Dim CUT_JOIN As String
            index1 = 0
            CUT_JOIN = EnvironmentProbe.GetString(-354077936)
            ' Column 0 is skipped. The loop joins columns 1 through Count-2, and after it ends
            ' index1 equals Count-1, so the last column is appended with the closing fragment. For
            ' example, 5 columns give 1, 2, 3, then 4 closes. dt must have at least two columns.
            For index1 = 1 To dt.Columns.Count - 2
                CUT_JOIN = CUT_JOIN & EnvironmentProbe.GetString(-354077902) & dt.Columns(index1).ColumnName.ToString & EnvironmentProbe.GetString(-354077894)
            Next
            CUT_JOIN = CUT_JOIN & EnvironmentProbe.GetString(-354077902) & dt.Columns(index1).ColumnName.ToString & EnvironmentProbe.GetString(-354025791)
            Dim tabella As String = EnvironmentProbe.GetString(-354068512)
            ' The table is created from a fixed prefix, the table name and the column list, and
            ' only then filled by bulk copy, so it has to exist before BulkCopyValue runs.
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354025770) & tabella & CUT_JOIN
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Call AppUtilities.BulkCopyValue(dt, tabella)
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354069153))
            ' The four commands below interleave firstTerm and secondTerm several times. They
            ' differ only in some middle and trailing fragments, and they run in this order with
            ' the listed updates in between.
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354078008) & firstTerm & EnvironmentProbe.GetString(-354077968) & secondTerm & EnvironmentProbe.GetString(-354078077) & firstTerm & EnvironmentProbe.GetString(-354078058) & secondTerm & EnvironmentProbe.GetString(-354078056) & firstTerm & EnvironmentProbe.GetString(-354077216) & secondTerm & EnvironmentProbe.GetString(-354077310) & firstTerm & EnvironmentProbe.GetString(-354078058) & secondTerm & EnvironmentProbe.GetString(-354077293) & firstTerm & EnvironmentProbe.GetString(-354077262) & secondTerm & EnvironmentProbe.GetString(-354077350)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354069143))
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354078008) & firstTerm & EnvironmentProbe.GetString(-354077968) & secondTerm & EnvironmentProbe.GetString(-354078077) & firstTerm & EnvironmentProbe.GetString(-354078058) & secondTerm & EnvironmentProbe.GetString(-354077327) & firstTerm & EnvironmentProbe.GetString(-354077216) & secondTerm & EnvironmentProbe.GetString(-354077310) & firstTerm & EnvironmentProbe.GetString(-354078058) & secondTerm & EnvironmentProbe.GetString(-354077560)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354077538)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354069128))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354069237))
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354078008) & firstTerm & EnvironmentProbe.GetString(-354077968) & secondTerm & EnvironmentProbe.GetString(-354078077) & firstTerm & EnvironmentProbe.GetString(-354078058) & secondTerm & EnvironmentProbe.GetString(-354077579) & firstTerm & EnvironmentProbe.GetString(-354077216) & secondTerm & EnvironmentProbe.GetString(-354077637) & secondTerm & EnvironmentProbe.GetString(-354076717)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354078008) & firstTerm & EnvironmentProbe.GetString(-354077968) & secondTerm & EnvironmentProbe.GetString(-354078077) & firstTerm & EnvironmentProbe.GetString(-354078058) & secondTerm & EnvironmentProbe.GetString(-354076690) & firstTerm & EnvironmentProbe.GetString(-354077216) & secondTerm & EnvironmentProbe.GetString(-354077637) & firstTerm & EnvironmentProbe.GetString(-354076717)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' wordCounts uses slots 1 and 2 for the two word counts; the other slots up to 150
            ' stay 0 when passed to LoadMatrixTable.
            Dim wordCounts(150) As Int32
            wordCounts(1) = count1 : wordCounts(2) = count2
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354069216))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354073726))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354069033))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354073705))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354073776))
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354076738)
            AppUtilities.FileSizeBytes = 0
            Call AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            ' The combined result must hold at least one row. If it does not, the pair is
            ' abandoned the same way as in the earlier checks, with one extra update run first.
            If AppUtilities.FileSizeBytes < 1 Then
                MsgBox(AppUtilities.Messages(512) & EnvironmentProbe.GetString(-354026867) & AppUtilities.Messages(732) & EnvironmentProbe.GetString(-354026867) & AppUtilities.Messages(287), MsgBoxStyle.Information, EnvironmentProbe.GetString(-354033533))
                PreviousButton.Text = String.Empty
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354069153))
                NextButton2.Text = String.Empty : PreviousButton.Text = String.Empty
                AppUtilities.RetryCount = 0
                Cursor.Current = Cursors.Default
                Exit Sub
            End If
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354076827)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' LoadMatrixTable runs between the fixed commands, so the commands before it have
            ' finished before the matrix table is loaded.
            LoadMatrixTable(wordCounts)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354076889)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354076972)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354062079))
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354077096)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354077170)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354076204)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' This update argument is used twice, before and after the two commands in between.
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354076288))
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354076265)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354076306)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354076288))
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354076447)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' BuildChart3 runs only after every database step has completed. RetryCount is then
            ' cleared so the next pick starts a new pair.
            BuildChart3()

            DragButton.Enabled = True
            AppUtilities.RetryCount = 0

            Cursor.Current = Cursors.Default
            DragButton.Enabled = True
            CancelButton2.Enabled = True
            FormatBox.Enabled = True
            ClearButton.Enabled = True
            SaveButton.Enabled = True

            NextButton2.Visible = True
            PreviousButton.Visible = True
            ' SecondaryChart is hidden here. LoadChartData2 makes it visible again only when it
            ' finds rows to plot.
            SecondaryChart.Visible = False

            LogoPicture2.Visible = False

            ExportButton.Enabled = True
            ClearButton.Enabled = True

            ' Both button texts are still set at this point, and LoadChartData2 builds its query
            ' from them.
            LoadChartData2()
        End If
    End Sub

End Class
