Imports System.Data.SqlClient

Partial Class MainForm7
    Inherits Form

    ' Enter or update category
    '=========================
    Private Sub SubmitEntry(sender As Object, e As EventArgs) Handles ApplyButton.Click
        ' answer holds the MsgBox result; only MsgBoxResult.No is tested, so any other reply
        ' counts as consent.
        Dim answer As Integer
        Dim upperName As String
        Dim message As String
        Dim categoryName As String
        Dim currentRow As Integer
        Dim existing As Integer
        Dim countValue As Object
        Dim total As Integer

        ' Automatic classification of text fragment
        '--------------------------------------------
        If CBX_menu.SelectedIndex = 1 Then

            ' entering text
            If NameTextBox.Text = String.Empty Then Exit Sub

            ' The name is refused when it contains the text returned for key -354032587. The same
            ' piece is used below to join message parts.
            If InStr(1, NameTextBox.Text, EnvironmentProbe.GetString(-354032587)) <> 0 Then
                MsgBox(AppUtilities.Messages(1231), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' The limit is 50 characters, so 50 passes and 51 is refused. Unlike the manual
            ' branch, the text is not trimmed here, so leading and trailing spaces count toward
            ' the limit.
            If Len(NameTextBox.Text) > 50 Then
                MsgBox(AppUtilities.Messages(698))
                Exit Sub
            End If

            ' Both shared values are reset before DetectDelimiter runs. A True left over from an
            ' earlier call therefore cannot block this entry. Only a True after the call stops the
            ' entry, and PendingText is then shown in upper case.
            AppUtilities.IsConnected = False
            AppUtilities.PendingText = EnvironmentProbe.GetString(-353919301)
            AppUtilities.DetectDelimiter(NameTextBox.Text, AppUtilities.PendingText, AppUtilities.IsConnected)
            If AppUtilities.IsConnected Then
                MsgBox(AppUtilities.Messages(1338) & EnvironmentProbe.GetString(-354041185) & UCase(AppUtilities.PendingText) & EnvironmentProbe.GetString(-354041183))
                Exit Sub
            End If

            ' Checks if category already exists using exact match
            upperName = UCase(NameTextBox.Text)
            ' The query text is built by joining the upper-cased name between two fixed pieces.
            ' FileSizeBytes is zeroed first because CountRows reports its count through it.
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354244218) & upperName & EnvironmentProbe.GetString(-354061197)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            ' Drops the last character of Messages(54) and appends a suffix. If Messages(54) has
            ' 12 characters, its first 11 are kept. An empty Messages(54) would give a negative
            ' length, which Strings.Left rejects with an ArgumentException.
            message = Strings.Left(AppUtilities.Messages(54), Len(AppUtilities.Messages(54)) - 1) & EnvironmentProbe.GetString(-354244269)
            ' A count above zero means the upper-cased name is already present. FileSizeBytes is
            ' reset before leaving so no other reader sees the count.
            If AppUtilities.FileSizeBytes > 0 Then
                MsgBox(AppUtilities.Messages(531) & EnvironmentProbe.GetString(-354032587) & UCase(NameTextBox.Text) & message & EnvironmentProbe.GetString(-354026867) & AppUtilities.Messages(1438) & EnvironmentProbe.GetString(-354032587) & UCase(AppUtilities.Messages(52)), MsgBoxStyle.Information, EnvironmentProbe.GetString(-354033533))
                AppUtilities.FileSizeBytes = 0
                Exit Sub

            Else
                ' Str gives non-negative numbers a leading space, so 7 items appear as " 7" in the
                ' prompt.
                answer = MsgBox(AppUtilities.Messages(298) & EnvironmentProbe.GetString(-354026867) & AppUtilities.Messages(1466) & Str(ItemList.Items.Count) & EnvironmentProbe.GetString(-354032587) & LCase(AppUtilities.Messages(601)) & EnvironmentProbe.GetString(-354032587) & LCase(AppUtilities.Messages(1426)) & EnvironmentProbe.GetString(-354032587) & AppUtilities.Messages(276) & EnvironmentProbe.GetString(-354037057) & UCase(NameTextBox.Text) & EnvironmentProbe.GetString(-354119769), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                If answer = MsgBoxResult.No Then Exit Sub

                ' check for conditions
                If AppUtilities.ColumnMode <> 3 Then
                    ' IsActionBlocked is consulted for every ColumnMode except 3.
                    If IsActionBlocked() Then Exit Sub
                End If

                ' ResetControls runs only after the user has confirmed and the checks have passed,
                ' so cancelling leaves the form as it was.
                ResetControls()

                ' Add category to database
                ' ------------------------
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354244244))
                ' This command runs before the bulk copy. The text passed to RunConditionalUpdate
                ' above is the same one given to BulkCopyValue below.
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354244229)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Dim dtTotal As New DataTable()
                ' The five column names are read again through the same keys when each row is
                ' filled. A DataRow lookup by a name that is not a column throws, so the keys here
                ' and in the loop must stay identical.
                dtTotal.Columns.Add(EnvironmentProbe.GetString(-353951054))
                dtTotal.Columns.Add(EnvironmentProbe.GetString(-354244452))
                dtTotal.Columns.Add(EnvironmentProbe.GetString(-354244445))
                dtTotal.Columns.Add(EnvironmentProbe.GetString(-354244430))
                dtTotal.Columns.Add(EnvironmentProbe.GetString(-354244538))
                Dim dtR As DataRow
                ' The index is a Short, so the list can be walked only up to 32767 items. An empty
                ' list gives the range 0 To -1, and no rows are added.
                For objs As Short = 0 To (ItemList.Items.Count - 1)

                    dtR = dtTotal.NewRow
                    ' InStr gives the 1-based position p of the separator, and Left keeps p-2
                    ' characters, dropping the character just before the separator. A separator at
                    ' position 6 yields the first 4 characters. A missing separator (p=0) or one
                    ' at position 1 gives a negative length, and Strings.Left throws.
                    Dim ctx As String = Strings.Left(ItemList.Items(objs).ToString, InStr(1, ItemList.Items(objs).ToString, EnvironmentProbe.GetString(-354244534), CompareMethod.Binary) - 2)
                    dtR(EnvironmentProbe.GetString(-353951054)) = ctx
                    ' Takes what follows the first Len(ctx)+4 characters. For a 12-character item
                    ' with a 4-character ctx, that is the last 12-(4+4)=4 characters. This assumes
                    ' the separator and its surrounding characters span exactly 4 after ctx.
                    dtR(EnvironmentProbe.GetString(-354244452)) = Strings.Right(ItemList.Items(objs).ToString, Len(ItemList.Items(objs).ToString) - (Len(ctx) + 4))
                    ' Every row carries the upper-cased category name. The last two columns get
                    ' the same fixed values in all rows.
                    dtR(EnvironmentProbe.GetString(-354244445)) = UCase(NameTextBox.Text)
                    dtR(EnvironmentProbe.GetString(-354244430)) = EnvironmentProbe.GetString(-354027036)
                    dtR(EnvironmentProbe.GetString(-354244538)) = EnvironmentProbe.GetString(-354244525)
                    dtTotal.Rows.Add(dtR)
                Next
                ' All collected rows are handed over in one call after the loop, not row by row.
                AppUtilities.BulkCopyValue(dtTotal, EnvironmentProbe.GetString(-354244244))

                ' The name is kept as typed, not upper-cased. ReloadGrid matches it against grid
                ' cells with a plain equality, so its case matters there.
                categoryName = NameTextBox.Text

                ' Update category cache
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354244517)
                ' These four commands run in this order. The second and fourth embed the category
                ' name between fixed pieces.
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354243663) & categoryName & EnvironmentProbe.GetString(-354061197)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354243713)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354244008) & categoryName & EnvironmentProbe.GetString(-354061197)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                ' CB_menu is unchecked before uploadCategorySC, so ReloadGrid takes its non-menu
                ' branch. Only that branch selects the row matching _currentName.
                CB_menu.Checked = False
                CB_classificador.Checked = True

                ' The list is cleared only after its items have been copied into dtTotal.
                ItemList.Items.Clear()

                uploadCategorySC(categoryName)

                ' IsInitialized is set only on this successful path; every early Exit Sub leaves
                ' it unchanged.
                AppUtilities.IsInitialized = True

            End If

        Else

            ' Manual classification
            ' checks if category type is empty
            ' ----------------------------

            If NameTextBox.Text = String.Empty Then Exit Sub

            ' Remove leading and trailing spaces
            NameTextBox.Text = Trim(NameTextBox.Text)

            ' entering text
            If InStr(1, NameTextBox.Text, EnvironmentProbe.GetString(-354032587)) <> 0 Then
                ' The trimmed text has already been written back to the box, so this check and the
                ' 50-character limit see the name without outer spaces.
                MsgBox(AppUtilities.Messages(1231), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If Len(NameTextBox.Text) > 50 Then
                MsgBox(AppUtilities.Messages(698))
                Exit Sub
            End If

            ' With no selected row, currentRow keeps its default 0, so _selectedRowIndex becomes
            ' 0.
            If MainGrid.SelectedRows.Count > 0 Then currentRow = MainGrid.SelectedRows(0).Index
            _selectedRowIndex = currentRow

            AppUtilities.IsConnected = False
            AppUtilities.PendingText = EnvironmentProbe.GetString(-353919301)
            AppUtilities.DetectDelimiter(NameTextBox.Text, AppUtilities.PendingText, AppUtilities.IsConnected)
            If AppUtilities.IsConnected Then
                MsgBox(AppUtilities.Messages(1338) & EnvironmentProbe.GetString(-354041185) & UCase(AppUtilities.PendingText) & EnvironmentProbe.GetString(-354041183))
                Exit Sub
            End If

            ' Update category
            If SecondRadio.Checked Then

                ' Change category
                If ItemList.Items.Count < 1 Then
                    ' Renaming needs at least one listed item. The other branch needs at least
                    ' two.
                    Exit Sub
                End If

                ' _currentName is set before the checks and is not cleared on early exit. A later
                ' ReloadGrid may still try to select it.
                _currentName = NameTextBox.Text

                ' Checks if category already exists using exact match
                upperName = UCase(NameTextBox.Text)
                ' This is the same exact-match existence test as the automatic branch, again on
                ' the upper-cased name.
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354244218) & upperName & EnvironmentProbe.GetString(-354061197)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

                message = Strings.Left(AppUtilities.Messages(54), Len(AppUtilities.Messages(54)) - 1) & EnvironmentProbe.GetString(-354244269)

                If AppUtilities.FileSizeBytes > 0 Then
                    MsgBox(AppUtilities.Messages(531) & EnvironmentProbe.GetString(-354032587) & UCase(_currentName) & message & EnvironmentProbe.GetString(-354026867) & AppUtilities.Messages(1438) & EnvironmentProbe.GetString(-354032587) & UCase(AppUtilities.Messages(52)), MsgBoxStyle.Information, EnvironmentProbe.GetString(-354033533))
                    AppUtilities.FileSizeBytes = 0
                    Exit Sub
                End If

                ' The comparison ignores case, so the new name cannot equal Labels(11). Labels(11)
                ' is the other name used in the five update commands below.
                If UCase(_currentName) = UCase(AppUtilities.Labels(11)) Then
                    MsgBox(AppUtilities.Messages(531) & EnvironmentProbe.GetString(-354032587) & UCase(_currentName) & AppUtilities.Messages(54), MsgBoxStyle.Information, EnvironmentProbe.GetString(-354033533))
                    Exit Sub
                End If

                ' Checks if the new name is already in use
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354243135) & _currentName & EnvironmentProbe.GetString(-354029258)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                ' The same CommandText is read twice: CountRows gives the match count here, and
                ' ReadSecondColumnLong gives the value shown in the message.
                existing = CInt(AppUtilities.FileSizeBytes)

                AppUtilities.FileSizeBytes = 0
                AppUtilities.ReadSecondColumnLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                countValue = AppUtilities.FileSizeBytes

                If existing > 0 Then
                    ' countValue is an Object holding the second-column value. Str formats it with
                    ' a leading space when it is non-negative.
                    MsgBox(AppUtilities.Messages(531) & EnvironmentProbe.GetString(-354032587) & UCase(_currentName) & AppUtilities.Messages(54) & EnvironmentProbe.GetString(-354037057) & AppUtilities.Messages(785) & EnvironmentProbe.GetString(-354064331) & Str(countValue), MsgBoxStyle.Information, EnvironmentProbe.GetString(-354033533))
                    Exit Sub
                End If

                ' Filter for conditions
                If AppUtilities.ColumnMode <> 3 Then
                    If IsActionBlocked() Then
                        Exit Sub
                    End If
                End If

                Cursor.Current = Cursors.WaitCursor

                ' This prompt repeats the one used in the automatic branch, with the same message
                ' parts in the same order.
                answer = MsgBox(AppUtilities.Messages(298) & EnvironmentProbe.GetString(-354026867) & AppUtilities.Messages(1466) & Str(ItemList.Items.Count) & EnvironmentProbe.GetString(-354032587) & LCase(AppUtilities.Messages(601)) & EnvironmentProbe.GetString(-354032587) & LCase(AppUtilities.Messages(1426)) & EnvironmentProbe.GetString(-354032587) & AppUtilities.Messages(276) & EnvironmentProbe.GetString(-354037057) & UCase(NameTextBox.Text) & EnvironmentProbe.GetString(-354119769), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                If answer = MsgBoxResult.No Then Exit Sub

                ResetControls()

                ' Update category in database
                ' ------------------------
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354243142) & _currentName & EnvironmentProbe.GetString(-354243206) & AppUtilities.Labels(11) & EnvironmentProbe.GetString(-354029258)
                ' Five commands run in sequence. Each joins a different fixed lead with
                ' _currentName, a middle piece and Labels(11), and all end with the same closing
                ' piece.
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = EnvironmentProbe.GetString(-354243286) & _currentName & EnvironmentProbe.GetString(-354243360) & AppUtilities.Labels(11) & EnvironmentProbe.GetString(-354029258)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = EnvironmentProbe.GetString(-354243445) & _currentName & EnvironmentProbe.GetString(-354243497) & AppUtilities.Labels(11) & EnvironmentProbe.GetString(-354029258)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = EnvironmentProbe.GetString(-354243583) & _currentName & EnvironmentProbe.GetString(-354242623) & AppUtilities.Labels(11) & EnvironmentProbe.GetString(-354029258)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = EnvironmentProbe.GetString(-354242575) & _currentName & EnvironmentProbe.GetString(-354242637) & AppUtilities.Labels(11) & EnvironmentProbe.GetString(-354029258)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            Else

                ' This path renames nothing directly. After confirmation, the work is done by
                ' SubmitItems.
                _currentName = NameTextBox.Text

                ' Confirm
                If ItemList.Items.Count < 2 Then Exit Sub

                ' This runs only when at least two items are listed; with fewer, the method has
                ' already exited silently.
                answer = MsgBox(AppUtilities.Messages(298) & EnvironmentProbe.GetString(-354026867) & AppUtilities.Messages(1466) & Str(ItemList.Items.Count) & EnvironmentProbe.GetString(-354032587) & LCase(AppUtilities.Messages(601)) & EnvironmentProbe.GetString(-354032587) & LCase(AppUtilities.Messages(1426)) & EnvironmentProbe.GetString(-354032587) & AppUtilities.Messages(276) & EnvironmentProbe.GetString(-354037057) & UCase(NameTextBox.Text) & EnvironmentProbe.GetString(-354119769), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                If answer = MsgBoxResult.No Then Exit Sub

                ' _cancelRequested is read only after SubmitItems returns. A cancellation set
                ' during that call stops the rest of the method, and no grid reload follows.
                SubmitItems()

                If _cancelRequested Then
                    Exit Sub
                End If

            End If

            ' Labels(2) acts as a one-time marker. When it holds this value, it is cleared, and
            ' the existence check, counter updates and grid reload are all skipped for this call.
            If AppUtilities.Labels(2) = EnvironmentProbe.GetString(-354030486) Then
                AppUtilities.Labels(2) = String.Empty
            Else

                ' Checks if category already exists
                AppUtilities.FileSizeBytes = 0
                ' After the update, _currentName must be found. A zero count shows Messages(728)
                ' and leaves without reloading the grid.
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354242708) & _currentName & EnvironmentProbe.GetString(-354029258)
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                If AppUtilities.FileSizeBytes > 0 Then

                Else
                    MsgBox(AppUtilities.Messages(728))
                    Exit Sub
                End If

                AppUtilities.CommandText = EnvironmentProbe.GetString(-354242860)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

                ' CStr gives no leading space, unlike the Str calls ReloadGrid uses for the same
                ' box.
                SearchTextBox.Text = CStr(AppUtilities.FileSizeBytes)

                Cursor.Current = Cursors.Default

                AppUtilities.Labels(7) = String.Empty

                ' The name box is cleared only on this success path; every earlier exit keeps the
                ' typed text.
                NameTextBox.Text = String.Empty

                ' The two extra counts refresh PatternTextBox and PathTextBox only when FirstRadio
                ' is checked.
                If FirstRadio.Checked Then

                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353939895)
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    PatternTextBox.Text = CStr(AppUtilities.FileSizeBytes)

                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354242911)
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    ' The count goes through a string and back to an Integer. A value above
                    ' Integer.MaxValue would fail in CInt.
                    total = CInt(CStr(AppUtilities.FileSizeBytes))

                    PathTextBox.Text = CStr(total)
                    PathTextBox.Refresh()

                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354242860)
                    AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

                End If

                ' ReloadGrid uses _currentName to place the current row on the renamed or merged
                ' category.
                ReloadGrid()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Reloads the category table and puts the current row on the category just added.
    ''' </summary>
    Private Sub uploadCategorySC(ByVal categoryName As String)
        ' _currentName must be set before ReloadGrid runs. ReloadGrid clears it once the matching
        ' row has been selected.
        _currentName = categoryName
        Call ReloadGrid()
    End Sub

    ''' <summary>
    ''' Rebuilds MainGrid in one of two modes chosen by CB_menu. It then refreshes the counters and
    ''' CountUpDown from single-value reads and sets read-only state and alignment. It ends by
    ''' closing WaitForm.
    ''' </summary>
    Private Sub ReloadGrid()

        ' Upload category table

        Cursor.Current = Cursors.WaitCursor
        Dim i As Long
        Dim objs As Short
        Dim colIndex, rowIndex As Integer
        Dim nwXX, trovato As Short
        Dim maxCount As Long
        Dim maxValue As Long

        If CB_menu.Checked Then

            MainGrid.DataSource = Nothing

            AppUtilities.CommandText = EnvironmentProbe.GetString(-354243063)

            ' With index 0, only menu items 5 and 6 stay enabled. Otherwise only the menu itself
            ' is enabled, and the states of its items are left as they were.
            If CBX_menu.SelectedIndex = 0 Then
                MainContextMenu.Enabled = True
                MainContextMenu.Items(0).Enabled = False
                MainContextMenu.Items(1).Enabled = False
                MainContextMenu.Items(2).Enabled = False
                MainContextMenu.Items(3).Enabled = False
                MainContextMenu.Items(4).Enabled = False
                MainContextMenu.Items(5).Enabled = True
                MainContextMenu.Items(6).Enabled = True
            Else
                MainContextMenu.Enabled = True
            End If

            ' Upload category table

            Dim da As New SqlDataAdapter(AppUtilities.CommandText, AppUtilities.Connection)
            Dim tt As New DataTable
            ' Fill runs the command text just set and loads the whole result before it is bound to
            ' the grid.
            da.Fill(tt)
            MainGrid.DataSource = tt

            ' The row count is held in a Short, so more than 32767 rows would overflow.
            objs = MainGrid.Rows.Count
            TXT_tot_cat.Text = Str(objs)

            ' Widths are percentages of the grid width. An 850-pixel grid gives 42.5 for column 0,
            ' which rounds to the even 42, and 51 for column 1. The result needs at least five
            ' columns.
            MainGrid.Columns(0).Width = (MainGrid.Width * 5) / 100
            MainGrid.Columns(1).Width = (MainGrid.Width * 6) / 100
            MainGrid.Columns(2).Width = (MainGrid.Width * 40) / 100
            MainGrid.Columns(3).Width = (MainGrid.Width * 10) / 100
            MainGrid.Columns(4).Width = (MainGrid.Width * 10) / 100

            For objs = 0 To MainGrid.Rows.Count - 1

                ' Every row's first cell is ticked; later in this mode, column 0 is made
                ' read-only.
                MainGrid.Rows(objs).Cells(0).Value = True

            Next objs

            AppUtilities.CommandText = EnvironmentProbe.GetString(-354250479)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            SearchTextBox.Text = Str(AppUtilities.FileSizeBytes)

            AppUtilities.CommandText = EnvironmentProbe.GetString(-354250559)
            maxCount = 0
            AppUtilities.ReadFirstLong(AppUtilities.CommandText, maxCount)
            CountUpDown.Maximum = maxCount
            ' Maximum is set before Minimum, and Value equals the new Minimum. Value therefore
            ' lies in range when the first read does not exceed maxCount.
            CountUpDown.Minimum = AppUtilities.FileSizeBytes
            CountUpDown.Increment = 1
            CountUpDown.Value = AppUtilities.FileSizeBytes

            MainGrid.Refresh()

        Else

            AppUtilities.CommandText = EnvironmentProbe.GetString(-354250511)
            ' A command is executed first. ChooseCommandText then replaces CommandText, which it
            ' receives ByRef, with the query for _pageIndex.
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ChooseCommandText(AppUtilities.CommandText)

            Dim da As New SqlDataAdapter(AppUtilities.CommandText, AppUtilities.Connection)

            Dim tt As New DataTable

            da.Fill(tt)

            MainGrid.DataSource = tt

            MainContextMenu.Enabled = True

            i = MainGrid.Rows.Count
            PatternTextBox.Text = Str(i)

            ' Hide column

            MainGrid.Columns(5).Visible = False

            ' Adjust column width

            MainGrid.Columns(0).Width = (MainGrid.Width * 5) / 100
            MainGrid.Columns(1).Width = (MainGrid.Width * 35) / 100
            MainGrid.Columns(2).Width = (MainGrid.Width * 10) / 100
            MainGrid.Columns(3).Width = (MainGrid.Width * 10) / 100
            MainGrid.Columns(4).Width = (MainGrid.Width * 10) / 100

            ' View rows

            nwXX = 0

            For i = 0 To MainGrid.Rows.Count - 1

                ' The scan stops at the first null in column 5. Rows after it are neither ticked
                ' nor counted.
                If IsDBNull(MainGrid.Rows(i).Cells(5).Value) Then Exit For

                ' Rows whose column 5 equals the fixed text are ticked. nwXX counts them for
                ' PathTextBox.
                If MainGrid.Rows(i).Cells(5).Value = EnvironmentProbe.GetString(-354382268) Then
                    MainGrid.Rows(i).Cells(0).Value = True
                    nwXX = nwXX + 1
                End If

            Next i

            PathTextBox.Text = Str(nwXX)

            For i = 0 To MainGrid.Rows.Count - 1
                ' The first row whose column 1 equals _currentName becomes current, and
                ' _currentName is cleared. If nothing matches, _currentName keeps its value.
                If MainGrid.Rows(i).Cells(1).Value = _currentName Then
                    _selectedRowIndex = i
                    MainGrid.CurrentCell = MainGrid.Rows(_selectedRowIndex).Cells(0)
                    _currentName = String.Empty
                    Exit For
                End If
            Next i

            AppUtilities.CommandText = EnvironmentProbe.GetString(-354250562)
            trovato = 0
            ' trovato becomes the control's Minimum below, while the value read next becomes its
            ' Value.
            AppUtilities.ReadFirstLong(AppUtilities.CommandText, trovato)

            AppUtilities.CommandText = EnvironmentProbe.GetString(-354250638)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            SearchTextBox.Text = Str(AppUtilities.FileSizeBytes)

            AppUtilities.CommandText = EnvironmentProbe.GetString(-354249762)
            AppUtilities.ReadFirstLong(AppUtilities.CommandText, maxValue)
            ' Maximum is set before Minimum and Value. NumericUpDown rejects a Value outside
            ' Minimum..Maximum with an ArgumentOutOfRangeException.
            CountUpDown.Maximum = maxValue

            CountUpDown.Minimum = trovato
            CountUpDown.Increment = 1
            CountUpDown.Value = AppUtilities.FileSizeBytes

        End If

        ' Adjust aspect

        If CB_menu.Checked Then
            ' Column 0 is editable only outside menu mode.
            MainGrid.Columns(0).ReadOnly = True
        Else
            MainGrid.Columns(0).ReadOnly = False
        End If

        ' Every column from index 1 is made read-only and right-aligned. Column 1 is reset to left
        ' alignment on each pass, so it ends left-aligned.
        For colIndex = 1 To MainGrid.Columns.Count - 1
            MainGrid.Columns(colIndex).ReadOnly = True
            MainGrid.Columns(colIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            MainGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Next colIndex

        ' The loop starts at 1, so row 0's ForeColor is not set here.
        For rowIndex = 1 To MainGrid.Rows.Count - 1
            MainGrid.Rows(rowIndex).DefaultCellStyle.ForeColor = Color.Black
        Next rowIndex

        If CB_menu.Checked Then
            MainGrid.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End If

        UpdateControlStates()
        Cursor.Current = Cursors.Default
        My.Forms.WaitForm.Close()    ' closes the WAIT window

    End Sub

    ''' <summary>
    ''' Leaves SQL0 unchanged when CB_menu is checked. Page 1 gets one query text, and every other
    ''' page value, including 2 to 4, gets the same second text.
    ''' </summary>
    Private Sub ChooseCommandText(ByRef SQL0 As String)

        If CB_menu.Checked Then Exit Sub
        Select Case _pageIndex
            Case 1
                SQL0 = EnvironmentProbe.GetString(-354249839)
            Case 2
                SQL0 = EnvironmentProbe.GetString(-354250104)
            Case 3
                SQL0 = EnvironmentProbe.GetString(-354250104)
            Case 4
                SQL0 = EnvironmentProbe.GetString(-354250104)
            Case Else
                SQL0 = EnvironmentProbe.GetString(-354250104)
        End Select

    End Sub

End Class
