''' <summary>
''' Lets the user pick values from the distinct lettera column of ANA_1 in two checked list views
''' and writes that choice back into the table. Loading first cleans ANA_1 by removing null Parola
''' rows, trimming Parola and deleting the placeholder word. When Column_names has rows, it also
''' copies ANA_1 into ANA_1_APP and drops rows whose peso matches the tail of a column maximum. Both
''' lists are then filled with the same letters. Confirm marks each row's fourth column as
''' selezionato or eliminato, replaces the table contents and closes. After Load's reset, a cancel
''' leaves ConnectFailureCode at 4, and a completed confirm leaves 3, or 4 when ANA_1 holds fewer
''' than two rows.
''' </summary>
Friend Class ItemSelectionForm
#Region "Dichiarazioni"
    Private contX As Integer
    Private contC As Short
    ''' <summary>
    ''' Holds the name of ANA_1's third column, read at load and used in the MAX query.
    ''' </summary>
    Private Lettera_Fittizia As String
    Private primo_ingresso As Integer
    Private conta_n As Integer
    Private conta_n_grossa As Integer
    Private contaSELEZIONATI2 As Integer
    Private conta As Integer
    Private cont As Integer
    ''' <summary>
    ''' Holds MAX(ID) of ANA_1 after the rewrite; above 250 the confirm stops without closing the
    ''' form.
    ''' </summary>
    Private TOT_AFTER_cancellazione_A2 As Integer

#End Region

#Region "Form"
    Private Sub cd_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    Private Sub cd_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Load resets the code to 0, so closing without a confirm that set 3 or 4 ends at 4; a
        ' code already set to 1 or more is kept.
        If AppUtilities.ConnectFailureCode < 1 Then AppUtilities.ConnectFailureCode = 4
    End Sub
    Private Sub CLU_RESULTS15_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        AppUtilities.ConnectFailureCode = 0
        Text = AppUtilities.Messages(1028)
        ToolTips.SetToolTip(CancelButton, AppUtilities.Messages(439))
        ToolTips.SetToolTip(ConfirmButton, AppUtilities.Messages(443))
        ToolTips.SetToolTip(HelpTopicButton, AppUtilities.Messages(185))
        NotesBox.Text = AppUtilities.Messages(1279)

        Call AppUtilities.VerifyLicenseState()

        Dim Answer As Short

        Call AppUtilities.RunConditionalUpdate("ANA_1")
        AppUtilities.CommandText = "DELETE FROM ANA_1 WHERE Parola IS NULL"
        Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = "UPDATE ANA_1 SET Parola = TRIM(Parola)"
        Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' Answer becomes 1 only when Column_names exists and its count is not "0"; every path
        ' below deletes the placeholder word rows.
        Answer = 0
        If AppUtilities.TableExists("Column_names") Then
            Answer = 1
        Else
            AppUtilities.CommandText = "DELETE FROM ANA_1 WHERE Parola = '-- Parola fittizia --'"
            Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If
        If Answer = 1 Then
            AppUtilities.CommandText = "SELECT COUNT(*) FROM Column_names"
            Dim APP_conteggio As String = String.Empty
            Call AppUtilities.QueryFirstColumn(AppUtilities.CommandText, APP_conteggio)
            If APP_conteggio = "0" Then
                Answer = 0
                AppUtilities.CommandText = "DELETE FROM ANA_1 WHERE Parola = '-- Parola fittizia --'"
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
        End If
        If Answer = 1 Then
            AppUtilities.CommandText = "DELETE FROM ANA_1 WHERE Parola = '-- Parola fittizia --'"
            Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = "SELECT * FROM ANA_1"
            Dim APP_cn_11 = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' Column index 2 is the third column; its name is spliced into the MAX query, and it
            ' is the same column Confirm matches letters against.
            Lettera_Fittizia = APP_cn_11.Columns.Item(2).ColumnName ' nome colonna
            AppUtilities.CommandText = "SELECT MAX(" & Lettera_Fittizia & ") FROM ANA_1"
            Dim APP_word_name As String = String.Empty
            Call AppUtilities.QueryFirstColumn(AppUtilities.CommandText, APP_word_name)
            Call AppUtilities.RunConditionalUpdate("ANA_1_APP")
            ' ANA_1 is copied into ANA_1_APP before the peso deletion, so the rows removed next
            ' are still held there.
            AppUtilities.CommandText = "INSERT INTO ANA_1_APP SELECT * FROM ANA_1"
            Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' Example: a maximum of "X07" gives Right "07", Val 7, and rows with peso '7' are
            ' deleted; a value that is empty or has no trailing digits gives 0.
            Dim var_peso_max = CInt(Val(Strings.Right(APP_word_name, 2)))
            AppUtilities.CommandText = "DELETE FROM ANA_1 WHERE peso = '" & var_peso_max & "'"
            Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = "UPDATE ANA_1 SET peso = 0 WHERE peso IS NULL"
            Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Call AppUtilities.RunConditionalUpdate("ANA_1_APP")
        End If

        ' Both lists load the same distinct letters in the same order, so each side starts with an
        ' identical set.
        AppUtilities.CommandText = "SELECT DISTINCT lettera FROM ANA_1 ORDER BY lettera"
        Dim APP_colonne As String
        Dim lista_sx, lista_dx As ListViewExporter

        LeftListView.Items.Clear()
        LeftListView.Refresh()
        LeftListView.Columns.Clear()
        APP_colonne = String.Empty
        lista_sx = New ListViewExporter
        lista_sx.LoadFromSql(LeftListView, AppUtilities.CommandText, APP_colonne)

        RightListView.Items.Clear()
        RightListView.Refresh()
        RightListView.Columns.Clear()
        APP_colonne = String.Empty
        lista_dx = New ListViewExporter
        lista_dx.LoadFromSql(RightListView, AppUtilities.CommandText, APP_colonne)

        LeftListView.View = View.Details
        RightListView.View = View.Details

        LeftListView.Columns.Item(0).Text = AppUtilities.Messages(1161)
        RightListView.Columns.Item(0).Text = AppUtilities.Messages(1163)
        LeftListView.Columns.Item(0).Width = LeftListView.Width
        RightListView.Columns.Item(0).Width = RightListView.Width

        AppUtilities.ApplyTheme(Me)

        AppUtilities.IsTrialMode = True
    End Sub
#End Region

    Private Sub ListView_ItemCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs) Handles LeftListView.ItemCheck, RightListView.ItemCheck

        Dim listt As ListView

        ' Routing goes by the sender's Name, and any name other than "ListView2" is treated as the
        ' left list.
        If CType(sender, ListView).Name = "ListView2" Then
            listt = RightListView
        Else
            listt = LeftListView
        End If

        ' In both states the item's Checked is set to False, while e.NewValue still carries the
        ' user's click.
        If e.CurrentValue = CheckState.Unchecked Then

            listt.Items(e.Index).Checked = False
        ElseIf e.CurrentValue = CheckState.Checked Then

            listt.Items(e.Index).Checked = False
        End If

    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfirmButton.Click

        BlueListBox.Items.Clear()
        RedListBox.Items.Clear()

        conta = 0
        ' conta is kept alongside the For Each so that items are read by index in the same order.
        For Each item As ListViewItem In LeftListView.Items
            If LeftListView.Items.Item(conta).Checked = True Then BlueListBox.Items.Add(LeftListView.Items.Item(conta).Text)
            conta = conta + 1
        Next

        conta = 0
        For Each item As ListViewItem In RightListView.Items
            If RightListView.Items.Item(conta).Checked = True Then RedListBox.Items.Add(RightListView.Items.Item(conta).Text)
            conta = conta + 1
        Next

        ' The right list may be empty; only the left list needs at least two picks.
        If BlueListBox.Items.Count() < 2 Then      ' fewer than two items selected -> get out !!!
            MsgBox(AppUtilities.Messages(638) & CStr(vbCrLf) & AppUtilities.Messages(869))
            Exit Sub
        End If

        AppUtilities.CommandText = "SELECT * FROM ANA_1 ORDER BY ID"
        Dim APP_cn_9 = AppUtilities.FillDataTable(AppUtilities.CommandText)

        conta_n = APP_cn_9.Rows.Count

        conta_n_grossa = BlueListBox.Items.Count()
        contaSELEZIONATI2 = RedListBox.Items.Count()

        ' Labels(5) records "SI" when at least one letter was checked on the right, otherwise
        ' "NO".
        If contaSELEZIONATI2 >= 1 Then

            AppUtilities.Labels(5) = "SI"

        Else

            AppUtilities.Labels(5) = "NO"

        End If


        ' Each row's third column is compared case-insensitively with every checked letter. The
        ' red loop runs after the blue one, so a letter checked in both lists ends as "eliminato".
        ' For example, a row with "b" checked left and right first gets "selezionato" in column 3,
        ' then "eliminato". Rows matching neither list keep their existing column 3 value.
        For contX = 0 To conta_n - 1
            For conta = 0 To BlueListBox.Items.Count() - 1

                If UCase(BlueListBox.Items.Item(conta).ToString) = UCase(APP_cn_9.Rows(contX).Item(2)) Then

                    APP_cn_9.Rows(contX).Item(3) = "selezionato"
                End If
            Next

            For cont = 0 To RedListBox.Items.Count() - 1

                If UCase(RedListBox.Items.Item(cont).ToString) = UCase(APP_cn_9.Rows(contX).Item(2)) Then

                    APP_cn_9.Rows(contX).Item(3) = "eliminato"
                End If
            Next

        Next

        ' The table is emptied and refilled from the modified DataTable so the marks reach the
        ' database. This happens before the 250 check, so that exit still leaves the rewritten
        ' rows in place.
        AppUtilities.CommandText = "DELETE FROM ANA_1"
        Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        Call AppUtilities.BulkCopyValue(APP_cn_9, "ANA_1")

        AppUtilities.CommandText = "SELECT MAX(ID) FROM ANA_1"
        AppUtilities.FileSizeBytes = 0
        Call AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        TOT_AFTER_cancellazione_A2 = CInt(AppUtilities.FileSizeBytes)

        ' The limit tests the largest ID, not the row count.
        If TOT_AFTER_cancellazione_A2 > 250 Then  ' NO GRAFICO

            MsgBox(AppUtilities.Messages(652) & CStr(vbCrLf) & AppUtilities.Messages(351))
            Exit Sub

        End If


        AppUtilities.ConnectFailureCode = 3   ''ATTENZIONE NON TOGLIERE 3 PERCHE SI ROMPE TUTTO!!!!!!!!

        AppUtilities.CommandText = "SELECT * FROM ANA_1"
        AppUtilities.FileSizeBytes = 0
        Call AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        ' Fewer than two rows replace the 3 with 4.
        If AppUtilities.FileSizeBytes < 2 Then AppUtilities.ConnectFailureCode = 4

        Call AppUtilities.RunConditionalUpdate("KEY_NORMALIZZATE")
        Call AppUtilities.RunConditionalUpdate("tab_coppie_forti")
        Call AppUtilities.RunConditionalUpdate("tab_PC_norm_per")
        Call AppUtilities.RunConditionalUpdate("tab_PC_norm_sing")
        Call AppUtilities.RunConditionalUpdate("ANA_1_APP")

        ' Closing runs FormClosing, which keeps the 3 or 4 because it is not below 1.
        Close()

    End Sub
    Private Sub btn_cross_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Close()
    End Sub

    Private Sub btn_help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpTopicButton.Click
        Call AppUtilities.ShowHelpTopic("ad.htm", Me)
    End Sub
End Class
