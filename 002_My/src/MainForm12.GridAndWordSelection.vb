Imports Microsoft.VisualBasic.CompilerServices

Partial Friend NotInheritable Class MainForm12
    Inherits Form

#Region "Private variables used only in this Form page"
#End Region

    ''' <summary>
    ''' Runs when Button25 is clicked and is also called directly from LoadItemsFromTable. It reads
    ''' three counts that decide two buttons, builds a table, turns blank cells into 0, binds it to
    ''' select_DGV and colours it. Each CountRows call gets FileSizeBytes reset to 0 first, so a
    ''' query that does not set it reads as 0 and not as a leftover value.
    ''' </summary>
    Private Sub LoadGridData(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button25.Click
        AppUtilities.InputLength = 0
        select_DGV.Visible = False

        AppUtilities.CommandText = EnvironmentProbe.GetString(-353553032)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

        Dim jj As Integer
        Dim idt As DataTable
        Dim ii_cnt_, ii_ As Integer
        ' This is the first of three counts. The Button16 and Button20 test needs all three, so
        ' only this one must be above 2.
        Dim ii_col_start_ As Integer = CInt(AppUtilities.FileSizeBytes)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-353553094)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        Dim lab_len_max_ As Integer = CInt(AppUtilities.FileSizeBytes)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-353553160)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        jj = CInt(AppUtilities.FileSizeBytes)

        ' And does not short-circuit here, so all three tests are evaluated. For example, counts
        ' of 3, 6 and 10 enable both buttons, while 3, 6 and 9 disable them. A single count at its
        ' limit, such as 2 for the first, is enough to disable them.
        If ii_col_start_ > 2 And lab_len_max_ > 5 And jj >= 10 Then
            Button16.Enabled = True
            Button20.Enabled = True
        Else
            Button16.Enabled = False
            Button20.Enabled = False
        End If

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068779))
        AppUtilities.CommandText = EnvironmentProbe.GetString(-353553223)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        Dim is_tab As String
        ' FooterText is passed in here and then used as the query for FillDataTable, so this call
        ' must come before the fill.
        AppUtilities.LoadColumnValues(AppUtilities.FooterText, is_tab)
        idt = AppUtilities.FillDataTable(AppUtilities.FooterText)

        ' Replace (empty) with 0................................................................
        For ii_cnt_ = 0 To idt.Rows.Count - 1
            ' Column 0 is skipped because it holds the row label, which must keep its text.
            ' Convert.ToString turns DBNull into an empty string, so null cells also become 0. jj
            ' is reused here as the column index, which overwrites the third count read above.
            For jj = 1 To idt.Columns.Count - 1
                If Convert.ToString(idt.Rows(ii_cnt_).Item(jj)) = String.Empty Then
                    idt.Rows(ii_cnt_).Item(jj) = 0
                End If
            Next
        Next

        ' The same conditional update runs before the fill and again after it, so the table it
        ' names is cleared once the data is in memory.
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068779))

        ' Assign idt to DataGridView......................................................
        select_DGV.DataSource = Nothing
        ' DataSource is set to Nothing on the previous line on purpose. A DataGridView does not
        ' allow Rows.Clear while it is data-bound.
        select_DGV.Rows.Clear()
        select_DGV.Visible = False
        select_DGV.DataSource = idt
        ' Columns(0) is read without a check, so the table must have at least one column. Only
        ' columns 1 and up are right-aligned as numbers.
        select_DGV.Columns(0).Width = 250

        For ii_ = 1 To select_DGV.Columns.Count - 1
            select_DGV.Columns.Item(ii_).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next

        ' To fix 0-th column in datagridView.... Do not change this instruction .............
        select_DGV.Columns(0).Frozen = True
        ' Colouring runs after binding, freezing and alignment, so it works on the final cells of
        ' the grid.
        AppUtilities.ColorizeCellsByZScore(select_DGV)
        '-------------------------------------------------------------------------------

        select_DGV.Visible = True
        select_DGV.Refresh()

        RunStep(19)

        TextBox2.Visible = False
        select_DGV.Visible = True
        Button3.Enabled = True
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
        ' ConnectFailureCode 112 is shared state. OnRemoveLastClicked and OnExportClicked reset it
        ' to 0.
        AppUtilities.ConnectFailureCode = 112
        Button14.BackColor = Color.Gold
        select_DGV.Enabled = True
    End Sub

    ''' <summary>
    ''' Fills ListView1 with items from one of two queries. Radio buttons 3 and 5 choose a checkbox
    ''' list for the entry named in ComboBox4; otherwise a plain list is shown. IsTrialMode is False
    ''' while this runs and becomes True only at the very end, so every early Exit Sub leaves it
    ''' False.
    ''' </summary>
    Private Sub LoadListItems()
        AppUtilities.IsTrialMode = False
        Dim im_found_ As Short
        Dim ib_checkboxes_ As Boolean = False
        Dim id As ListViewExporter
        Dim is_tab As String
        Dim is_empty_ As String

        If Not RadioButton3.Checked And Not RadioButton5.Checked Then
            ib_checkboxes_ = False
            im_found_ = 0
            is_tab = EnvironmentProbe.GetString(-354067562)
            If AppUtilities.TableExists(is_tab) Then im_found_ = 1

            ' If the source table is missing, the method stops before the list is touched, so the
            ' list keeps its old items.
            If im_found_ <> 1 Then Exit Sub

            AppUtilities.CommandText = EnvironmentProbe.GetString(-353552423)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            ' With fewer than 5 rows, RunStep(5) runs and ComboBox4 gets a fixed text. The list is
            ' left unchanged.
            If AppUtilities.FileSizeBytes < 5 Then
                RunStep(5)
                ComboBox4.Text = EnvironmentProbe.GetString(-354041224)
                Exit Sub
            End If
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353552637)
        Else
            ib_checkboxes_ = True
            im_found_ = 0
            is_tab = EnvironmentProbe.GetString(-354067577)
            If AppUtilities.TableExists(is_tab) Then im_found_ = 1

            If im_found_ <> 1 Then Exit Sub

            ' The current ComboBox4 text is pasted straight into the query text between two fixed
            ' pieces.
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353552675) & ComboBox4.Text & EnvironmentProbe.GetString(-353552713)
        End If

        ListView1.Clear()
        id = New ListViewExporter()
        is_empty_ = String.Empty
        id.LoadFromSql(ListView1, AppUtilities.CommandText, is_empty_)
        ListView1.Columns(0).Text = EnvironmentProbe.GetString(-354046326)
        ' The widths are percentages of the list width. For example, a width of 500 gives 350 and
        ' 100. The query must return at least two columns, because Columns(1) is read without a
        ' check.
        ListView1.Columns(0).Width = CInt(ListView1.Width * 70 / 100)
        ListView1.Columns(1).Width = CInt(ListView1.Width * 20 / 100)

        If ib_checkboxes_ Then
            ListView1.CheckBoxes = True
        Else
            ListView1.CheckBoxes = False
        End If

        ' The field _itemIndex is the position counter alongside For Each, so every item is
        ' checked and painted black. Items are marked checked even when CheckBoxes is False, and
        ' OnSaveClicked counts only checked items.
        _itemIndex = 0
        For Each item As ListViewItem In ListView1.Items
            ListView1.Items(_itemIndex).Checked = True
            ListView1.Items(_itemIndex).ForeColor = Color.Black
            _itemIndex += 1
        Next

        ListView1.Refresh()
        ComboBox4.Enabled = True
        ListView1.Enabled = True
        Button5.Enabled = True
        AppUtilities.IsTrialMode = True
    End Sub

    ''' <summary>
    ''' Runs when Button19 is clicked. It first disables every button and radio button in the list
    ''' below; Button22 appears twice. It then picks its action by comparing Button19's caption with
    ''' uppercased message texts, so changing those messages or the caption changes which branch
    ''' runs.
    ''' </summary>
    Private Sub RefreshControlStates(ByVal sender As Object, ByVal e As EventArgs) Handles Button19.Click
        RadioButton1.Enabled = False
        RadioButton2.Enabled = False
        Button22.Enabled = False
        Button25.Enabled = False
        Button6.Enabled = False
        Button23.Enabled = False
        Button22.Enabled = False
        Button21.Enabled = False
        Button7.Enabled = False
        Button12.Enabled = False
        Button11.Enabled = False
        Button13.Enabled = False
        Button10.Enabled = False
        Button16.Enabled = False
        Button20.Enabled = False

        If Button19.Text = UCase(AppUtilities.Messages(1516)) Then
            LoadItemsFromTable()
            ' The label is rewritten only when it already has text and Label6 is hidden.
            If Label7.Text <> String.Empty And Not Label6.Visible Then
                Label7.Text = UCase(AppUtilities.Messages(1520)) & EnvironmentProbe.GetString(-354029097) & UCase(AppUtilities.Messages(1427))
                Button18.Enabled = True
            End If
        ElseIf Button19.Text = UCase(AppUtilities.Messages(1412)) & EnvironmentProbe.GetString(-354032587) & UCase(AppUtilities.Messages(1134)) Then
            ' Both of these branches simulate a click on RadioButton5 by passing it as the sender.
            HandleActionClick(RadioButton5, New EventArgs())
        ElseIf RadioButton5.Checked Then
            HandleActionClick(RadioButton5, New EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' LeftMargin is set to 1 before ImportDataFile and read again afterwards, so the import
    ''' reports its outcome through this shared field. A value of 99 keeps the labels as they are.
    ''' Any value other than 1 resets it to 0 and ends the method before the lists are loaded.
    ''' </summary>
    Private Sub LoadItemsFromTable()
        AppUtilities.LeftMargin = 1
        ComboBox4.Items.Clear()
        ReportExporter2.ImportDataFile()

        Dim ii_cnt_ As Integer
        Dim idt As DataTable

        If AppUtilities.LeftMargin <> 99 Then
            Label7.Text = UCase(AppUtilities.Messages(1520)) & EnvironmentProbe.GetString(-354029097) & UCase(AppUtilities.Messages(1427))
            Label6.Visible = False
        End If

        If AppUtilities.LeftMargin = 1 Then
            _currentStage = 1
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353957041)
            idt = AppUtilities.FillDataTable(AppUtilities.CommandText)

            For ii_cnt_ = 0 To idt.Rows.Count - 1
                ComboBox4.Items.Add(idt.Rows(ii_cnt_).Item(0))
            Next
            ' Items(0) is read without a check, so the query must return at least one row.
            ' Otherwise this line throws.
            ComboBox4.Text = ComboBox4.Items(0).ToString
            ComboBox4.Enabled = True
        Else
            AppUtilities.LeftMargin = 0
            Exit Sub
        End If

        Button14.Enabled = True
        Button11.Enabled = True
        Button13.Enabled = True
        Button25.Enabled = True
        Button23.Enabled = False
        ' The grid is loaded before the list. Calling LoadGridData directly runs the Button25
        ' handler without a click, and the button is enabled just above.
        LoadGridData(Button25, New EventArgs())
        LoadListItems()
        Button19.Enabled = False
        Cursor.Current = Cursors.Default
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
        Button22.Enabled = False
    End Sub

    ''' <summary>
    ''' Runs when the ComboBox4 selection changes. A LastErrorCode of 1578 works as a one-time skip:
    ''' it is cleared and the list is not reloaded for this change. Any other code reloads the list.
    ''' </summary>
    Private Sub HandleRefreshTick(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox4.SelectedIndexChanged
        If AppUtilities.LastErrorCode = 1578 Then
            AppUtilities.LastErrorCode = 0
        Else
            LoadListItems()
        End If
    End Sub ' --------------------------------------------------------------------------

    Private Sub OnRemoveLastClicked(ByVal sender As Object, ByVal e As EventArgs) Handles Button18.Click
        Dim im_found_ As Short

        If RadioButton4.Checked And TextBox2.Text <> String.Empty Then
            ' RunStep(2) sets _dialogResult. Only 6, the numeric value of a Yes answer in
            ' MsgBoxResult, goes on.
            RunStep(2)

            If _dialogResult <> 6 Then Exit Sub

            ' _dialogResult is reused as the index of the last entry. It is -1 when the combo is
            ' empty, which the next test guards against.
            _dialogResult = ComboBox4.Items.Count - 1
            Button17.Enabled = False
            If _dialogResult >= 0 Then
                ComboBox4.Items.RemoveAt(_dialogResult)
            End If
            ComboBox4.Text = String.Empty     ' by default
            Button9.Enabled = False
            TextBox2.Text = String.Empty
            ListView1.Items.Clear()
            Button19.Enabled = True
            AppUtilities.IsEnabled = False
        Else
            im_found_ = 0
            If AppUtilities.TableExists(EnvironmentProbe.GetString(-354067577)) Then im_found_ = 1
            ' ApplyMode runs only when the list table exists. The flags below are reset either
            ' way.
            If im_found_ = 1 Then ApplyMode()

            AppUtilities.IsTrialMode = True
            AppUtilities.ConnectFailureCode = 0
            AppUtilities.LastErrorCode = 0

            Button14.BackColor = Color.White
        End If
    End Sub ' -----------------------------------------------------------------------------

    Private Sub OnCheckChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox2.TextChanged ' -----------
        ' When Labels(62) equals the fixed value, nothing happens. Otherwise a text change with
        ' RadioButton4 checked enables Button17 and marks it gold.
        Select Case AppUtilities.Labels(62)
            Case Is = EnvironmentProbe.GetString(-353944936)
            Case Else
                Select Case RadioButton4.Checked
                    Case True
                        Button17.Enabled = True
                        Button17.BackColor = Color.Gold
                End Select
        End Select
    End Sub ' -----------------------------------------------------------------------------

    Private Sub OnSubmitClicked(ByVal sender As Object, ByVal e As EventArgs) Handles Button17.Click ' -------------
        ' LastErrorCode 8 is in effect only while the word count runs and is reset right after it,
        ' so the count can tell which caller it is serving.
        AppUtilities.LastErrorCode = 8

        ReportExporter2.CountWordFrequencies(TextBox2.Text)

        AppUtilities.LastErrorCode = 0

        Dim is_index_ As String
        Dim im_count_ As Short
        Dim im_document As Short = 0
        Dim ii_found_ As Integer
        Dim is_tab As String

        is_tab = EnvironmentProbe.GetString(-354067471)
        If AppUtilities.TableExists(is_tab) Then im_document = 1

        ' Without the source table, the handler exits right after counting words. The tables and
        ' the list are not touched.
        If im_document = 1 Then
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067562))
            ' These three tables are dropped before the five statements below rebuild them, and
            ' dropped again afterwards, so only the results of the statements remain.
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353552771))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353552893))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353552877))

            AppUtilities.CommandText = EnvironmentProbe.GetString(-353552863)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353552028)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353552226)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353552302)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353551420)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353552771))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353552893))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-353552877))

            AppUtilities.CommandText = EnvironmentProbe.GetString(-354192692)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            ' Fewer than 20 gives RunStep(3), drops the source and list tables and stops, so the
            ' next submit starts from nothing.
            If AppUtilities.FileSizeBytes < 20 Then
                RunStep(3)
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067471))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354067562))
                Exit Sub
            End If
        Else
            Exit Sub
        End If

        LoadListItems()
        AppUtilities.IsEnabled = True

        ii_found_ = 0
        If AppUtilities.TableExists(EnvironmentProbe.GetString(-354067596)) Then ii_found_ = 1

        If ii_found_ = 1 Then
            ' LastErrorCode is left at 315 when this handler ends.
            AppUtilities.LastErrorCode = 315
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353551533)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            im_count_ = CShort(AppUtilities.FileSizeBytes)

            is_index_ = Nothing
            ' The new entry number is the count plus 1. Str adds a leading space for positive
            ' numbers and Trim removes it. Numbers below 10 get a fixed prefix: a count of 3 gives
            ' the prefix followed by "4", and a count of 9 gives just "10".
            If im_count_ + 1 < 10 Then
                is_index_ = EnvironmentProbe.GetString(-354053509) & Format(Trim(Str(im_count_ + 1)), String.Empty)
            Else
                is_index_ = Format(Trim(Str(im_count_ + 1)), String.Empty)
            End If
            ' The same name is added to ComboBox4 and shown as its text. OnSaveClicked later uses
            ' that text as the key for every saved row.
            ComboBox4.Items.Add(EnvironmentProbe.GetString(-354121708) & is_index_)
            ComboBox4.Text = EnvironmentProbe.GetString(-354121708) & is_index_
        End If

        RunStep(4)
        Button17.Enabled = False
        Button9.Enabled = True
        Label7.Text = UCase(AppUtilities.Messages(1520)) & EnvironmentProbe.GetString(-354029097) & UCase(AppUtilities.Messages(1427))
        Label6.Visible = False
        Button9.BackColor = Color.Gold
        Button17.BackColor = Color.White
        ' ComboBox4 is locked so the entry name cannot change before Button9 saves the selection.
        ComboBox4.Enabled = False
    End Sub ' -----------------------------------------------------------------------------

    ''' <summary>
    ''' Runs when Button9 is clicked. It saves the checked list items under the current ComboBox4
    ''' name and registers the next entry name. It also refuses a selection whose stored signature
    ''' equals another slot's signature.
    ''' </summary>
    Private Sub OnSaveClicked(ByVal sender As Object, ByVal e As EventArgs) Handles Button9.Click
        Dim ii_cnt_occur_ As Integer = 0
        Dim ii_selected_per_form_cnt_ As Integer = 0
        Dim product As DataTable
        Dim km_, im_count_ As Short
        Dim row As DataRow
        Dim item As ListViewItem
        Dim iel As DataTable
        Dim is_index_ As String
        Dim im_step_ As Short
        Dim is_name_ As String
        Dim ii_next_ As Integer

        For Each item In ListView1.Items
            ' Items are reached by position through ii_cnt_occur_, while For Each only sets how
            ' many times the loop runs.
            If ListView1.Items(ii_cnt_occur_).Checked Then ii_selected_per_form_cnt_ = ii_selected_per_form_cnt_ + 1
            ii_cnt_occur_ += 1
        Next

        ' Fewer than 5 checked items gives RunStep(5) and saves nothing.
        If ii_selected_per_form_cnt_ < 5 Then
            im_step_ = 5
            RunStep(im_step_)
        Else
            im_step_ = 6
            RunStep(im_step_)

            If _dialogResult <> 6 Then Exit Sub

            AppUtilities.LastErrorCode = 315
            _currentStage = 2
            AppUtilities.IsEnabled = False
            _columnWidth -= 1S
            ' _filterState is the number of the slot in _rowValues that this save fills. It is
            ' 1-based, which the pair loop below relies on.
            _filterState += 1S

            AppUtilities.CommandText = EnvironmentProbe.GetString(-353551609)
            iel = AppUtilities.FillDataTable(AppUtilities.CommandText)

            _rowValues(_filterState) = String.Empty
            For ii_selected_per_form_cnt_ = 0 To iel.Rows.Count - 1
                Dim args() As Object = {iel.Rows(ii_selected_per_form_cnt_).Item(0)}
                Dim copyBack() As Boolean = {True}
                ' This calls a member of Strings chosen by name at run time on column 0 of each
                ' row. copyBack lets a ByRef change to the argument flow back into the row.
                Dim value As Object = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetString(-354037125), args, Nothing, Nothing, copyBack)
                If copyBack(0) Then iel.Rows(ii_selected_per_form_cnt_).Item(0) = args(0)
                ' The slot string joins, for each row, the converted value, Str of column 1 and a
                ' separator. Two saves with the same rows therefore produce equal strings.
                _rowValues(_filterState) = _rowValues(_filterState) & value &
                    Str(iel.Rows(ii_selected_per_form_cnt_).Item(1)) & EnvironmentProbe.GetString(-354084397)
            Next

            For ii_selected_per_form_cnt_ = 1 To _filterState
                ' Every pair of slots from 1 to _filterState is compared, so a match between two
                ' older slots also ends here and rolls back the newest slot. CurrentRow is a form
                ' field used as the inner counter.
                For CurrentRow = ii_selected_per_form_cnt_ + 1 To _filterState
                    If _rowValues(ii_selected_per_form_cnt_) = _rowValues(CurrentRow) Then
                        ' Only FileTypeCode 1 to 4 show a message. Any other code rolls back
                        ' silently.
                        Select Case AppUtilities.FileTypeCode
                            Case 1
                                MsgBox(EnvironmentProbe.GetString(-353551583) & Str(ii_selected_per_form_cnt_) & EnvironmentProbe.GetString(-353551680) & Str(CurrentRow) & EnvironmentProbe.GetString(-353551664), MsgBoxStyle.OkOnly)
                            Case 2
                                MsgBox(EnvironmentProbe.GetString(-353551729) & Str(ii_selected_per_form_cnt_) & EnvironmentProbe.GetString(-353551680) & Str(CurrentRow) & EnvironmentProbe.GetString(-353551709), MsgBoxStyle.OkOnly)
                            Case 3
                                MsgBox(EnvironmentProbe.GetString(-353551775) & Str(ii_selected_per_form_cnt_) & EnvironmentProbe.GetString(-353551680) & Str(CurrentRow) & EnvironmentProbe.GetString(-353551858), MsgBoxStyle.OkOnly)
                            Case 4
                                MsgBox(EnvironmentProbe.GetString(-353550899) & Str(ii_selected_per_form_cnt_) & EnvironmentProbe.GetString(-353551680) & Str(CurrentRow) & EnvironmentProbe.GetString(-353550865), MsgBoxStyle.OkOnly)
                        End Select
                        _rowValues(_filterState) = String.Empty
                        _filterState -= 1S

                        km_ = CShort(ComboBox4.Items.Count - 1)
                        ' The last combo entry is removed only when its index is above 0, so the
                        ' first entry is never removed here.
                        If km_ > 0 Then
                            ComboBox4.Items.RemoveAt(km_)
                        End If
                        ComboBox4.Text = String.Empty     'by default
                        TextBox2.Text = String.Empty
                        ListView1.Items.Clear()
                        ListView1.Refresh()

                        Button17.Enabled = False
                        Button9.Enabled = False
                        Button19.Enabled = True
                        Exit Sub
                    End If
                Next
            Next

            km_ = 0
            If AppUtilities.TableExists(EnvironmentProbe.GetString(-354067577)) Then km_ = 1

            ' The target table is created only if it does not exist yet. Later saves then append
            ' to the rows already there.
            If km_ = 0 Then
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354150102)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If

            product = New DataTable
            product.Columns.Add(EnvironmentProbe.GetString(-354150267))
            product.Columns.Add(EnvironmentProbe.GetString(-354114589))
            product.Columns.Add(EnvironmentProbe.GetString(-354084187))

            ii_cnt_occur_ = 0
            For Each item In ListView1.Items
                ' Each checked item becomes one row holding the entry name, the item text and the
                ' text of its second column. SubItems(1) must therefore exist.
                If ListView1.Items(ii_cnt_occur_).Checked Then
                    row = product.NewRow()
                    row(EnvironmentProbe.GetString(-354150267)) = ComboBox4.Text
                    row(EnvironmentProbe.GetString(-354114589)) = item.Text
                    row(EnvironmentProbe.GetString(-354084187)) = item.SubItems(1).Text
                    product.Rows.Add(row)
                End If
                ii_cnt_occur_ += 1
            Next

            AppUtilities.BulkCopyValue(product, EnvironmentProbe.GetString(-354067577))

            TextBox2.Text = String.Empty
            ListView1.Items.Clear()
            ListView1.Refresh()
            ListView1.Columns.Clear()
            Button9.Enabled = False

            AppUtilities.CommandText = EnvironmentProbe.GetString(-353553032)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            ' When the count reaches RetryCount, RunStep(7) runs and Button19 is disabled, so no
            ' further entry can be started. Otherwise the label shows the next number,
            ' FileSizeBytes + 1: a count of 2 shows 3.
            If AppUtilities.FileSizeBytes = AppUtilities.RetryCount Then
                im_step_ = 7
                RunStep(im_step_)
                Button19.Enabled = False
            Else
                Label7.Text = UCase(AppUtilities.Messages(1514)) & EnvironmentProbe.GetString(-354085260) & Str(AppUtilities.FileSizeBytes + 1)
                Label7.Refresh()
                im_step_ = 8
                RunStep(im_step_)
                Button19.Enabled = True
            End If

            AppUtilities.CommandText = EnvironmentProbe.GetString(-353550941)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            im_count_ = CShort(AppUtilities.FileSizeBytes)

            is_index_ = Nothing
            ' This is the same numbering rule as in OnSubmitClicked, applied to a different count.
            ' ii_next_ keeps the plain number for the statement below.
            If im_count_ + 1 < 10 Then
                is_index_ = EnvironmentProbe.GetString(-354053509) & Format(Trim(Str(im_count_ + 1)), String.Empty)
            Else
                is_index_ = Format(Trim(Str(im_count_ + 1)), String.Empty)
            End If
            ii_next_ = im_count_ + 1
            is_name_ = EnvironmentProbe.GetString(-354121708) & is_index_

            ' The name appears twice and the number once inside one statement, all placed between
            ' fixed pieces of text.
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353551013) & is_name_ & EnvironmentProbe.GetString(-353551072) & is_name_ & EnvironmentProbe.GetString(-353532394) & CStr(ii_next_) & EnvironmentProbe.GetString(-354033111)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ComboBox4.Text = String.Empty

            ' The analysis buttons are enabled once at least two entries exist, which means a
            ' count of 1 or more before this save.
            If im_count_ + 1 >= 2 Then
                Button14.Enabled = True
                Button11.Enabled = True
                Button13.Enabled = True
                Button15.Enabled = True
                Button25.Enabled = True
                Button23.Enabled = False
            End If

            Button9.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Runs when Button14 is clicked. It copies the grid into a long table, opens ChartForm modally
    ''' on it, and afterwards drops the working tables. Any exception while building or copying the
    ''' data shows its message and stops before the chart opens.
    ''' </summary>
    Private Sub OnExportClicked(ByVal sender As Object, ByVal e As EventArgs) Handles Button14.Click
        Dim idt, objStdva As DataTable
        Dim ii_ As Integer
        Dim rw As DataRow
        Dim form8_ As ChartForm

        Try
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068779))
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353551061)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' If the grid has no DataTable bound, idt is Nothing. The resulting exception on the
            ' next line is caught below.
            idt = CType(select_DGV.DataSource, DataTable)
            ' More than 9999 grid rows shows message 640, clears the target table and stops.
            ' Exactly 9999 is still accepted.
            If idt.Rows.Count > 9999 Then
                CurrentRow = 0
                MsgBox(AppUtilities.Messages(640), MsgBoxStyle.OkOnly)
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068779))
                Exit Sub
            End If

            objStdva = New DataTable
            objStdva.Columns.Add(EnvironmentProbe.GetString(-354079288))
            objStdva.Columns.Add(EnvironmentProbe.GetString(-353551219))
            objStdva.Columns.Add(EnvironmentProbe.GetString(-354084187))

            ' Each grid row is unpivoted into one row per data column, holding the row label, the
            ' column name and the value. A grid of 3 rows and 4 columns gives 3 × 3 = 9 rows. The
            ' field _itemIndex is the column counter.
            For ii_ = 0 To idt.Rows.Count - 1
                For _itemIndex = 1 To idt.Columns.Count - 1
                    rw = objStdva.NewRow()
                    rw(EnvironmentProbe.GetString(-354079288)) = idt.Rows(ii_).Item(0)
                    rw(EnvironmentProbe.GetString(-353551219)) = idt.Columns(_itemIndex).ColumnName.ToString
                    rw(EnvironmentProbe.GetString(-354084187)) = idt.Rows(ii_).Item(_itemIndex)
                    objStdva.Rows.Add(rw)
                Next
            Next

            AppUtilities.BulkCopyValue(objStdva, EnvironmentProbe.GetString(-354068779))
        Catch a As Exception
            MessageBox.Show(a.Message)
            Exit Sub
        End Try

        RadioButton2.Checked = True
        ' Labels(12) and the RadioButton2 choice are set before ChartForm opens, and both stay set
        ' after it closes.
        AppUtilities.Labels(12) = EnvironmentProbe.GetString(-354134924)

        form8_ = New ChartForm()
        form8_.ShowDialog()
        form8_.Dispose()

        AppUtilities.ConnectFailureCode = 0
        ' The table filled above is dropped together with two others after the chart closes, so a
        ' new export always starts empty.
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354068779))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354061042))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354041315))
        AppUtilities.IsTrialMode = True
    End Sub    ' ----------------------------------------------------------------------------

    ''' <summary>
    ''' Runs when _closeButton is clicked and closes this form.
    ''' </summary>
    Private Sub OnExitClicked(ByVal sender As Object, ByVal e As EventArgs) Handles _closeButton.Click
        ' ................................... QUIT ..........................
        Me.Close()
    End Sub
End Class
