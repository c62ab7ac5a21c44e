' Drives the search and filter side of the form: a combo-box choice builds a query in
' AppUtilities.CommandText, and the query's rows fill ListView1 through
' ListViewExporter.LoadFromSql. ComboBox2 switches between a list mode, which loads results at
' once, and a filter mode built around the T_filtro text box, which can be cleared or saved to a
' file. ComputeStatistics runs a fixed chain of statements, gathers rows into groups, computes one
' normalised value per group and bulk-copies the values back. Much state is shared through
' AppUtilities fields (Labels, CommandText, FileSizeBytes, LastErrorCode), so the order of writes
' and reads across these methods matters. The _itemIndex and CurrentRow fields are reused as
' scratch counters by several methods.
Partial Friend NotInheritable Class MainForm12
    Inherits Form

    ''' <summary>
    ''' Runs only while AppUtilities.IsTrialMode is True, and sets it True again after a successful
    ''' load. The choice of Messages(979) is special: it needs an existing table and a confirming
    ''' MainForm17 dialog before any query runs. Loading goes ahead only when ComboBox2 shows the
    ''' Messages(1380) mode.
    ''' </summary>
    Private Sub OnSearchClick(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim tableName As String

        If AppUtilities.IsTrialMode = False Then GoTo usciTasto
        T_cotab.Items.Clear()
        T_cotab.Refresh()
        If ComboBox1.Text = UCase(AppUtilities.Messages(979)) Then
            ' Reset before the dialog so that a 3 left over from an earlier run is not read as a
            ' cancel below.
            AppUtilities.ConnectFailureCode = 0
            ' Labels(1) is compared with this same decoded value further down to pick the window
            ' title and the query shape.
            AppUtilities.Labels(1) = EnvironmentProbe.DecodeText(-353564619)
            tableName = EnvironmentProbe.DecodeText(-354066012)
            If AppUtilities.TableExists(tableName) = False Then
                ' When the table is missing, the combo is reduced to one fallback entry, which the
                ' query step below also recognises.
                ComboBox1.Items.Clear()
                ComboBox1.Items.Add(EnvironmentProbe.DecodeText(-354036422))
                ComboBox1.Text = EnvironmentProbe.DecodeText(-354036422)
                ComboBox1.Refresh()
                MsgBox(EnvironmentProbe.DecodeText(-353577203))
                GoTo usciTasto
            Else
                ListView1.Items.Clear()
                ListView1.Refresh()
                ListView1.Columns.Clear()
                My.Forms.MainForm17.ShowDialog()
                ' MainForm17 reports a cancel by setting ConnectFailureCode to 3; the combo then
                ' falls back to the same entry used when the table is missing.
                If AppUtilities.ConnectFailureCode = 3 Then
                    ComboBox1.Text = EnvironmentProbe.DecodeText(-354036422)
                    GoTo usciTasto
                ElseIf ComboBox2.Text <> UCase(AppUtilities.Messages(1380)) Then
                    GoTo usciTasto
                End If
            End If
        End If
        If AppUtilities.Labels(1) <> EnvironmentProbe.DecodeText(-353564619) Then
            Me.Text = AppUtilities.Messages(1088) + EnvironmentProbe.DecodeText(-354041205) + UCase(AppUtilities.Messages(324)) + EnvironmentProbe.DecodeText(-354041185) + UCase(AppUtilities.DomainName) + EnvironmentProbe.DecodeText(-354041183)
        Else
            Me.Text = UCase(AppUtilities.Messages(324)) + EnvironmentProbe.DecodeText(-354041185) + UCase(AppUtilities.DomainName) + EnvironmentProbe.DecodeText(-354041174) + UCase(AppUtilities.Messages(979)) + EnvironmentProbe.DecodeText(-354041185) + AppUtilities.Labels(3) + EnvironmentProbe.DecodeText(-354041183)
        End If
        ' The title is updated in both modes, but only the Messages(1380) mode goes on to query
        ' and fill the list.
        If ComboBox2.Text <> UCase(AppUtilities.Messages(1380)) Then GoTo usciTasto
        If ComboBox1.Text = EnvironmentProbe.DecodeText(-354036422) Then
            AppUtilities.Labels(1) = String.Empty
            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353544455)
        Else
            ' ColumnMode picks between two query prefixes; both are completed with the same
            ' Labels(2)/Labels(3) pieces.
            If AppUtilities.ColumnMode = 1 Then
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353577185) + AppUtilities.Labels(2) + EnvironmentProbe.DecodeText(-353577449) + AppUtilities.Labels(2) + EnvironmentProbe.DecodeText(-353963267) + AppUtilities.Labels(3) + EnvironmentProbe.DecodeText(-354138989)
            Else
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353576484) + AppUtilities.Labels(2) + EnvironmentProbe.DecodeText(-353577449) + AppUtilities.Labels(2) + EnvironmentProbe.DecodeText(-353963267) + AppUtilities.Labels(3) + EnvironmentProbe.DecodeText(-354138989)
            End If
        End If
        ' This query is run once here only to count rows; LoadFromSql below runs the same
        ' CommandText again to fill the list.
        Dim TABELLA As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' A result with fewer than 10 rows is rejected: for example 9 rows shows the message and
        ' empties the list, while 10 rows goes on to load.
        If TABELLA.Rows.Count < 10 Then
            MsgBox(AppUtilities.Messages(542) + EnvironmentProbe.DecodeText(-353576748))
            ListView1.Items.Clear()
            ListView1.Refresh()
            Label12.Text = EnvironmentProbe.DecodeText(-354053509)
            GoTo usciTasto
        End If

        ListView1.Clear()
        Dim G As New ListViewExporter
        Dim W As String = String.Empty
        G.LoadFromSql(ListView1, AppUtilities.CommandText, W)
        ' The widths are Doubles converted to Integer on assignment: a 333-pixel list gives 233.1,
        ' stored as 233, and 66.6, stored as 67.
        ListView1.Columns(0).Width = ListView1.Width * 70 / 100
        ListView1.Columns(1).Width = ListView1.Width * 20 / 100
        ' _itemIndex acts as the counter here, so after the loop it holds the item count that
        ' Label7 shows below.
        _itemIndex = 0
        For Each item As ListViewItem In ListView1.Items
            ListView1.Items(_itemIndex).Checked = False
            ListView1.Items(_itemIndex).ForeColor = Color.Black
            _itemIndex = _itemIndex + 1
        Next
        ListView1.Refresh()

        AppUtilities.LastErrorCode = 315
        ListView1.CheckBoxes = True
        ComboBox4.Enabled = False
        ' Str puts a leading space in front of a non-negative number, so a count of 5 shows as "
        ' 5".
        Label12.Text = EnvironmentProbe.DecodeText(-354106222) + Str(ListView1.Items.Count) + EnvironmentProbe.DecodeText(-354041183)
        ' Left drops the last character of Messages(597), which assumes that message is at least
        ' one character long.
        Label7.Text = UCase(Microsoft.VisualBasic.Left(AppUtilities.Messages(597), Len(AppUtilities.Messages(597)) - 1)) + EnvironmentProbe.DecodeText(-354044420) + AppUtilities.Messages(672) + EnvironmentProbe.DecodeText(-353544623) + Str(_itemIndex)

        ListView1.Enabled = True
        Button5.Enabled = True

        AppUtilities.IsTrialMode = True

usciTasto:
    End Sub

    ''' <summary>
    ''' Changing the mode resets the filter text and swaps which controls are usable: any mode other
    ''' than Messages(1380) is the free-text filter layout, and Messages(1380) is the list layout
    ''' that loads results straight away.
    ''' </summary>
    Private Sub OnModeChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged

        T_filtro.Text = String.Empty
        CBrilascia.Enabled = False
        If ComboBox2.Text <> UCase(AppUtilities.Messages(1380)) Then
            Label13.Text = UCase(AppUtilities.Messages(631))
            Button9.Enabled = True
            Label15.Text = UCase(AppUtilities.Messages(1501)) + EnvironmentProbe.DecodeText(-354044420) + UCase(AppUtilities.Messages(1510)) + EnvironmentProbe.DecodeText(-353578586) + AppUtilities.Messages(1502) + EnvironmentProbe.DecodeText(-354028877)
            ' The control is hidden and then shown again before it is configured.
            T_filtro.Visible = False
            T_filtro.Visible = True
            T_filtro.BackColor = ColorTranslator.FromOle(12648447)
            T_cotab.Enabled = False
            Button26.Enabled = False
            Button3.Enabled = False
            T_cotab.Items.Clear()
            T_cotab.Refresh()
            T_filtro.Enabled = True
            Button7.Enabled = True
            T_filtro.Text = String.Empty
            T_filtro.Text = String.Empty
            T_filtro.Enabled = True
            T_filtro.Enabled = True
            T_cont.Text = Label15.Text
            T_cotab.BackColor = ColorTranslator.FromOle(12632256)
            Button8.Enabled = True
            ' IsEnabled makes this information message appear only once, until something else sets
            ' the flag True again.
            If AppUtilities.IsEnabled = True Then
                MsgBox(AppUtilities.Messages(1501) + EnvironmentProbe.DecodeText(-354044420) + AppUtilities.Messages(1510) + EnvironmentProbe.DecodeText(-353578586) + AppUtilities.Messages(1502) + EnvironmentProbe.DecodeText(-354028877))
                AppUtilities.IsEnabled = False
            End If
            ' T_filtro was emptied a few lines above, so normally this test passes and the
            ' previous results are cleared.
            If T_filtro.Enabled = False Or T_filtro.Text = String.Empty Then
                ListView1.Items.Clear()
                ListView1.Refresh()
                Label12.Text = EnvironmentProbe.DecodeText(-354053509)
            End If
        Else
            Label13.Text = UCase(AppUtilities.Messages(597))
            Button9.Enabled = False
            T_filtro.BackColor = ColorTranslator.FromOle(16777215)
            Label15.Text = AppUtilities.Messages(1010)
            T_filtro.Visible = True
            T_filtro.Visible = False
            T_cotab.Enabled = True
            Button26.Enabled = True
            Button3.Enabled = True
            T_filtro.Enabled = False
            Button7.Enabled = False
            T_filtro.Text = String.Empty
            T_filtro.Enabled = True
            T_filtro.Enabled = False
            T_filtro.Enabled = False
            ' Loads the list straight away for the list mode; T_cont is cleared afterwards.
            PopulateResultList()
            T_cont.Text = String.Empty
            T_cotab.BackColor = ColorTranslator.FromOle(16777215)
        End If

    End Sub

    ''' <summary>
    ''' Builds a count-and-load query for the current ComboBox1 choice, refuses results under 10
    ''' rows and otherwise fills ListView1, keeping the items' current check marks.
    ''' </summary>
    Private Sub PopulateResultList()
        If ComboBox1.Text = EnvironmentProbe.DecodeText(-354036422) Then
            AppUtilities.Labels(1) = String.Empty
            ' The fallback entry uses a fixed query and clears Labels(1), as OnSearchClick does.
            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353576731)
        Else
            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353576774) + AppUtilities.Labels(2) + EnvironmentProbe.DecodeText(-353576091) + AppUtilities.Labels(2) + EnvironmentProbe.DecodeText(-353576148) + AppUtilities.Labels(3) + EnvironmentProbe.DecodeText(-354183557)
        End If

        ' CountRows reports its result through FileSizeBytes, which is zeroed first so an old
        ' value cannot pass the check below.
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

        If AppUtilities.FileSizeBytes < 10 Then
            MsgBox(AppUtilities.Messages(542) + EnvironmentProbe.DecodeText(-353576748))
            ListView1.Items.Clear()
            ListView1.Refresh()
            Label12.Text = EnvironmentProbe.DecodeText(-354053509)
        Else
            Dim G As New ListViewExporter
            Dim W As String = String.Empty
            G.LoadFromSql(ListView1, AppUtilities.CommandText, W)
            ListView1.Columns(0).Width = ListView1.Width * 70 / 100
            ListView1.Columns(1).Width = ListView1.Width * 20 / 100
            _itemIndex = 0
            For Each item As ListViewItem In ListView1.Items
                ListView1.Items(_itemIndex).ForeColor = Color.Black
                _itemIndex = _itemIndex + 1
            Next
            ListView1.Refresh()
            ListView1.Enabled = True
            ' Shows just the item count, with Str's leading space (for example " 12").
            Label12.Text = Str(_itemIndex)
        End If
    End Sub

    ''' <summary>
    ''' Puts ComboBox2 into the Messages(1292) mode and calls OnModeChanged directly, so the
    ''' matching layout is applied whether or not setting Text raises SelectedIndexChanged.
    ''' </summary>
    Private Sub OnNewClick(sender As Object, e As EventArgs) Handles _toolStripButtonNew.Click
        AppUtilities.LastErrorCode = 545
        ComboBox2.Text = UCase(AppUtilities.Messages(1292))
        OnModeChanged(ComboBox2, New EventArgs())
        T_filtro.Text = String.Empty
        T_filtro.Text = String.Empty
        T_filtro.Visible = True
        CBrilascia.Enabled = False
        Button8.Enabled = True
    End Sub

    Private Sub OnClearClick(sender As Object, e As EventArgs) Handles Button7.Click

        T_filtro.Text = String.Empty

        ' Only the Messages(1292) mode also empties the result list and T_cotab; any other mode
        ' clears only the filter text.
        If ComboBox2.Text = UCase(AppUtilities.Messages(1292)) Then
            T_filtro.Text = String.Empty
            ListView1.Items.Clear()
            ListView1.Refresh()
            Label12.Text = EnvironmentProbe.DecodeText(-354053509)
            T_cotab.Items.Clear()
            T_cotab.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Saves the filter text to a file the user picks, starting in AppUtilities.DataFolderPath, and
    ''' does nothing when the text is empty.
    ''' </summary>
    Private Sub OnSaveClick(sender As Object, e As EventArgs) Handles Button_SCIVIAlClick.Click
        If T_filtro.Text = String.Empty Then Exit Sub
        Dim wFileName As String = EnvironmentProbe.DecodeText(-353576143)

        Dim SFD As New SaveFileDialog()

        SFD.FileName = wFileName
        SFD.Filter = EnvironmentProbe.DecodeText(-354263527)
        SFD.Title = EnvironmentProbe.DecodeText(-354046415)
        SFD.InitialDirectory = AppUtilities.DataFolderPath
        ' Or evaluates both tests; either a cancelled dialog or an empty file name ends the method
        ' without writing.
        If SFD.ShowDialog() <> DialogResult.OK Or SFD.FileName = String.Empty Then Exit Sub
        ' The existing file is deleted first because WriteAllText is called with append set to
        ' True; without the delete, the new text would be added after the old content.
        AppUtilities.DeleteFileIfExists((SFD.FileName))
        My.Computer.FileSystem.WriteAllText(SFD.FileName, T_filtro.Text, True)
    End Sub

    ''' <summary>
    ''' Runs a fixed chain of statements, reads two tables, gathers tabt2's rows into groups, and
    ''' writes one ratio per group into TBLTOT. TBLTOT is then bulk-copied to the same target named
    ''' in the first RunConditionalUpdate call.
    ''' </summary>
    Private Sub ComputeStatistics()
        Dim riga_y As Integer
        Dim COLP As Integer
        Dim COLTOT As Integer
        Dim i_row As Integer
        Dim r As Integer
        Dim j As Integer
        Dim TBLTOT As DataTable
        Dim TBL1() As Single
        Dim TABF() As Single
        Dim COLPERIODI() As Object
        Dim ON_TST As Integer

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-354040336))

        AppUtilities.TimestampBuffer(16) = 0
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-353576241))

        ' With ColumnCount = 1 an extra statement, whose form depends on Labels(1), is prepared
        ' and run before the main one.
        If AppUtilities.ColumnCount = 1 Then
            If AppUtilities.Labels(1) <> EnvironmentProbe.DecodeText(-353564619) Then
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353576229)
            Else
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353575429) + AppUtilities.Labels(2) + EnvironmentProbe.DecodeText(-353965080) + AppUtilities.Labels(3) + EnvironmentProbe.DecodeText(-353575770)
            End If
        End If

        If AppUtilities.ColumnCount = 1 Then AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        If AppUtilities.ColumnCount = 1 Then
            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353575874)
        Else
            If AppUtilities.Labels(1) <> EnvironmentProbe.DecodeText(-353564619) Then
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353575131)
            Else
                AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353575396) + AppUtilities.Labels(2) + EnvironmentProbe.DecodeText(-353582642) + AppUtilities.Labels(2) + EnvironmentProbe.DecodeText(-354318159) + AppUtilities.Labels(2) + EnvironmentProbe.DecodeText(-353965080) + AppUtilities.Labels(3) + EnvironmentProbe.DecodeText(-353582898)
            End If
        End If
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-353576241))

        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354350510)
        Dim OG As Integer
        AppUtilities.FileSizeBytes = 0
        ' TryExecuteScalarInt returns its value in FileSizeBytes; a result below 1 stops the whole
        ' calculation.
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        OG = AppUtilities.FileSizeBytes
        If OG < 1 Then

            ' The message depends on FileTypeCode; any value other than 1 to 4 stops without a
            ' message. LastErrorCode 14 is left for the caller to see.
            Select Case AppUtilities.FileTypeCode
                Case 1 : MsgBox(EnvironmentProbe.DecodeText(-353582864))
                Case 2 : MsgBox(EnvironmentProbe.DecodeText(-353582921))
                Case 3 : MsgBox(EnvironmentProbe.DecodeText(-353582977))
                Case 4 : MsgBox(EnvironmentProbe.DecodeText(-353582136))
            End Select
            AppUtilities.LastErrorCode = 14
            Exit Sub
        End If

        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353582160)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353582215)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        If AppUtilities.ColumnCount = 1 Then
            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353582285)
        Else
            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353581626)
        End If
        Dim tabt1 = AppUtilities.FillDataTable(AppUtilities.CommandText)
        riga_y = tabt1.Rows.Count

        If AppUtilities.ColumnCount = 1 Then
            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353581810)
        Else
            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353581084)
        End If
        Dim tabt2 = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' riga_y is overwritten here, so the arrays below are sized from tabt2's row count, not
        ' tabt1's.
        riga_y = tabt2.Rows.Count

        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353581425)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        COLTOT = AppUtilities.FileSizeBytes
        ' RebuildListView also clears Labels(6) and closes StatusForm.
        RebuildListView()
        ListView1.Enabled = False

        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-354350510)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        COLP = AppUtilities.FileSizeBytes

        ReDim TBL1(riga_y)
        ReDim TABF(riga_y)
        ' COLPERIODI is 1-based: slot k holds the 1-based tabt2 row where group k starts, and slot
        ' COLP+1 is an end marker.
        ReDim COLPERIODI(COLP + 1)
        For i_row = 0 To riga_y - 1
            TBL1(i_row + 1) = 1

            If AppUtilities.ColumnCount = 1 Then
                TABF(i_row + 1) = 1
            Else
                TABF(i_row + 1) = tabt2.Rows(i_row).Item(2)
            End If
            If i_row = 0 Then
                COLPERIODI(1) = 1
            Else
                ' A new group starts when column 0 changes, and that column's value is itself the
                ' slot index, so tabt2 must be sorted by it and its keys must run from 1 to COLP.
                ' Example: keys 1,1,2,2,2,3 with COLP = 3 give COLPERIODI(1..4) = 1,3,6,7.
                If tabt2.Rows(i_row).Item(0) <> tabt2.Rows(i_row - 1).Item(0) Then
                    COLPERIODI(tabt2.Rows(i_row).Item(0)) = i_row + 1
                End If
            End If
        Next
        ' The end marker lets the last group use the same range rule as the others: group k covers
        ' rows COLPERIODI(k) to COLPERIODI(k+1)-1.
        COLPERIODI(COLP + 1) = riga_y + 1

        j = COLP

        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353581399)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        ON_TST = AppUtilities.FileSizeBytes
        ' B holds one value per group in B(k,1), for k = 1 to COLP.
        Dim B(j, 1) As Double
        Dim i2_col As Integer
        If AppUtilities.ColumnCount = 1 Then
            For i2_col = 1 To j
                ' Here the numerator is the number of rows in the group. Example: a group of 3
                ' rows, a tabt1 value of 9 and ON_TST of 4 gives 3 / (3 * 2) = 0.5.
                CurrentRow = 0
                For _itemIndex = COLPERIODI(i2_col) To (COLPERIODI(i2_col + 1) - 1)
                    CurrentRow = CurrentRow + 1
                Next
                B(i2_col, 1) = CurrentRow / (Math.Sqrt(tabt1.Rows(i2_col - 1).Item(2)) * Math.Sqrt(ON_TST))
            Next
        Else
            For i2_col = 1 To j
                CurrentRow = 0
                For _itemIndex = COLPERIODI(i2_col) To (COLPERIODI(i2_col + 1) - 1)
                    ' Here the numerator is the sum of column 2 over the group's rows; _itemIndex
                    ' is 1-based, hence the -1 when indexing tabt2.
                    CurrentRow = CurrentRow + tabt2.Rows(_itemIndex - 1).Item(2)
                Next
                ' tabt1's row k-1 must belong to group k, so tabt1 needs one row per group in the
                ' same order. Division is in Double, so a zero denominator gives Infinity or NaN
                ' and does not throw.
                B(i2_col, 1) = CurrentRow / (Math.Sqrt(tabt1.Rows(i2_col - 1).Item(1)) * Math.Sqrt(ON_TST))
            Next
        End If

        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353581472)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        OG = AppUtilities.FileSizeBytes
        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353581532)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353580579)
        TBLTOT = AppUtilities.FillDataTable(AppUtilities.CommandText)

        ' Row r receives group r+1's value, so TBLTOT's rows must follow group order and must not
        ' outnumber the groups.
        For r = 0 To TBLTOT.Rows.Count - 1
            TBLTOT.Rows(r).Item(EnvironmentProbe.DecodeText(-353580729)) = B(r + 1, 1)
        Next
        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353580725)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.BulkCopyValue(TBLTOT, EnvironmentProbe.DecodeText(-354040336))

    End Sub

    ''' <summary>
    ''' Reloads ListView1 from a fixed query with the same column split, unchecked black items and
    ''' checkbox layout that OnSearchClick uses.
    ''' </summary>
    Private Sub RebuildListView()
        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353580676)
        ListView1.Clear()

        Dim G As New ListViewExporter
        Dim W As String = String.Empty
        G.LoadFromSql(ListView1, AppUtilities.CommandText, W)
        ListView1.Columns(0).Width = ListView1.Width * 70 / 100
        ListView1.Columns(1).Width = ListView1.Width * 20 / 100
        _itemIndex = 0
        For Each item As ListViewItem In ListView1.Items
            ListView1.Items(_itemIndex).Checked = False
            ListView1.Items(_itemIndex).ForeColor = Color.Black
            _itemIndex = _itemIndex + 1
        Next
        ListView1.Refresh()
        ListView1.CheckBoxes = True
        ComboBox4.Enabled = False
        Label12.Text = EnvironmentProbe.DecodeText(-354106222) + Str(ListView1.Items.Count) + EnvironmentProbe.DecodeText(-354041183)

        AppUtilities.Labels(6) = String.Empty

        ' This closes StatusForm.
        My.Forms.StatusForm.Close()
    End Sub

    Private Sub OnHelpClick(sender As Object, e As EventArgs) Handles Button1.Click
        Dim FORM_ATTIVO As String

        ' IsCompressed chooses which help topic key is passed to ShowHelpTopic.
        If AppUtilities.IsCompressed = True Then
            FORM_ATTIVO = EnvironmentProbe.DecodeText(-353580811)
        Else
            FORM_ATTIVO = EnvironmentProbe.DecodeText(-354174904)
        End If
        AppUtilities.ShowHelpTopic(FORM_ATTIVO, Me)
    End Sub

    Private Sub OnSettingsClick(sender As Object, e As EventArgs) Handles OptionsButton.Click
        My.Forms.frmSelect.Text = EnvironmentProbe.DecodeText(-354136880)
        My.Forms.frmSelect.ShowDialog()
        ' frmSelect reports a cancel by setting LastErrorCode to 3; the code is reset to 0 here so
        ' it does not affect later checks.
        If AppUtilities.LastErrorCode = 3 Then
            AppUtilities.LastErrorCode = 0
            Exit Sub
        End If
        AppUtilities.Labels(1) = AppUtilities.Labels(1)
        ' LastError is filled with a text that includes the upper-cased domain name before
        ' ExportReport(3) runs.
        AppUtilities.LastError = EnvironmentProbe.DecodeText(-354029760) + UCase(AppUtilities.DomainName) + EnvironmentProbe.DecodeText(-353580926)
        ReportExporter2.ExportReport(3)
    End Sub

#Region "Ribbon buttons"

    ''' <summary>
    ''' Opens the search panel at 60 pixels, maximises the form and re-runs the resize layout before
    ''' filling Ctree's text box.
    ''' </summary>
    Private Sub ExpandPanel(sender As Object, e As EventArgs)
        SearchPanel.Height = 60
        SearchPanel.Visible = True
        Me.WindowState = FormWindowState.Maximized
        HandleResize(Me, New EventArgs)

        Me.Ctree.TextBox.Multiline = True
        Me.Ctree.TextBox.Location = New Point(Me.Ctree.TextBox.Location.X, 0)
        Dim WV0C As String = String.Empty
        ' BuildTemplate writes its result into WV0C, using AppUtilities.SearchKeyword; the text is
        ' shown upper-cased.
        AppUtilities.BuildTemplate(EnvironmentProbe.DecodeText(-353538986), WV0C, AppUtilities.SearchKeyword)
        Ctree.TextBox.Text = UCase(WV0C)
    End Sub

    Private Sub CollapsePanel(sender As Object, e As EventArgs)
        SearchPanel.Height = 20
        Me.Ctree.TextBox.Text = String.Empty
        SearchPanel.Visible = False
        HandleResize(Me, New EventArgs)
    End Sub

    Private Sub OnPanelToggleClick(sender As Object, e As EventArgs) Handles espandi.Click
        ' The panel is either 20 or 60 pixels high, so 30 separates collapsed from expanded; the
        ' button image is swapped to match the new state.
        If SearchPanel.Height < 30 Then
            ExpandPanel(Me, New EventArgs)
            espandi.Image = Resources2.ResourceBitmap69()
        Else
            CollapsePanel(Me, New EventArgs)
            espandi.Image = Resources2.ResourceBitmap61()
        End If
    End Sub

    ''' <summary>
    ''' Loads the result table for the current ColumnCount, binds it to a grid that is never placed
    ''' on the form, and passes that grid to ExportGridToExcel with a file name that also depends on
    ''' ColumnCount.
    ''' </summary>
    Private Sub OnExportClick2(sender As Object, e As EventArgs) Handles Button12.Click
        Cursor.Current = Cursors.WaitCursor
        If AppUtilities.ColumnCount = 1 Then
            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353580895)
        Else
            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353580055)
        End If
        Dim TABELLA As New DataTable
        TABELLA = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim K As Integer
        K = TABELLA.Rows.Count
        Dim DataGridView1 As New DataGridView()
        DataGridView1.DataSource = TABELLA

        Dim wFileName As String = String.Empty
        If AppUtilities.ColumnCount = 1 Then
            wFileName = EnvironmentProbe.DecodeText(-353580343)
        Else
            wFileName = EnvironmentProbe.DecodeText(-353580309)
        End If

        Dim SaveFileDialog As New SaveFileDialog()
        AppUtilities.ExportGridToExcel(DataGridView1, wFileName)

        ' The wait cursor set at the start is restored only after the export call returns.
        Cursor.Current = Cursors.Default

    End Sub
#End Region

End Class
