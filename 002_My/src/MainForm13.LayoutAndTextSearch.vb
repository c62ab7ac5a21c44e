' Lays out the form's panels and runs a word lookup over stored text. LoadPageData fills
' HistoryGrid. A click on a HistoryGrid row stores the chosen term in AppUtilities.Labels(10), and
' RunTextSearch then finds that term in each loaded row and lists the text split around it in
' ResultsGrid. A click on a ResultsGrid row loads that row's full text into NotesBox and a joined
' list of values into DetailBox. The methods share state: AppUtilities.CommandText is overwritten
' before each query, Labels(12) chooses between two column layouts of the result rows, and
' _pageIndex and _rowIndex carry counts from one step to the next.
Imports System.Windows.Forms
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Syncfusion.XlsIO

Partial Friend Class MainForm13
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every resize and chooses one of two layouts by AppUtilities.IsAdvanced. Sizes that
    ''' are not taken from other controls are scaled as screenH * n / 1080, so n is the pixel value
    ''' on a 1080-pixel-high screen; horizontal offsets use screen height as well. Each / yields a
    ''' Double that is rounded when it is stored in an Integer property: with screenH = 768, 170
    ''' becomes 120.89 and is stored as 121.
    ''' </summary>
    Private Sub LayoutOnResize(sender As Object, e As EventArgs) Handles Me.Resize

        ' Only widths strictly between 500 and 1300 hide the New button and clear the toolbar
        ' text; nothing restores them at other widths.
        If Me.Width > 500 And Me.Width < 1300 Then
            ToolbarNewButton.Height = 20
            ToolbarTextBox.TextBox.Text = String.Empty
            ToolbarNewButton.Visible = False
        End If

        ' Both layouts start just below the toolbar, so a change in toolbar height moves
        ' everything under it.
        SearchLayout.Top = MainToolbar.Height
        MainLayout.Top = MainToolbar.Height

        Dim screenW As Integer = Screen.PrimaryScreen.Bounds.Width
        Dim screenH As Integer = Screen.PrimaryScreen.Bounds.Height

        If AppUtilities.IsAdvanced = False Then

            ' Example: a form 1200 wide and 800 high, SearchLayout 300 wide, toolbar 25 high and
            ' screenH 1080 gives MainLayout a width of 1200 - 300 - 100 = 800 and SearchLayout a
            ' height of 800 - 270 - 25 = 505.
            MainLayout.Width = Me.Width - SearchLayout.Width - screenH * 100 / 1080
            SearchLayout.Height = Me.Height - screenH * 270 / 1080 - MainToolbar.Height
            MainLayout.Height = SearchLayout.Height

            ' FilterGroup sits directly under MainLayout, so it must be placed after MainLayout's
            ' height is set.
            Me.FilterGroup.Location = New Point(Me.MainLayout.Location.X, Me.MainLayout.Height + Me.MainLayout.Location.Y)
            Me.FilterGroup.Height = screenH * 170 / 1080
            Me.FilterGroup.Width = Me.MainLayout.Width - 80

            ' NotesBox and DetailBox are sized and placed from FilterGroup, and TitleLabel from
            ' DetailBox, so these steps must keep this order.
            Me.NotesBox.Height = Me.FilterGroup.Height - screenH * 70 / 1080
            Me.NotesBox.Width = Me.FilterGroup.Width - screenH * 10 / 1080

            Me.NotesBox.Location = New Point(screenH * 5 / 1080, screenH * 15 / 1080)

            Me.DetailBox.Height = screenH * 33 / 1080
            Me.DetailBox.Width = Me.NotesBox.Width

            Me.DetailBox.Location = New Point(5, Me.NotesBox.Height + Me.NotesBox.Location.Y + screenH * 25 / 1080)

            ContentPanel.Left = SearchLayout.Left
            ContentPanel.Top = FilterGroup.Top - screenH * 3 / 1080

            TitleLabel.Location = New Point(DetailBox.Location.X, DetailBox.Location.Y - screenH * 15 / 1080 - 2)

            ' In this layout the name box shows AppUtilities.OutputPath2 in upper case and spans
            ' the full form width below ContentPanel.
            NameBox.Text = UCase(AppUtilities.OutputPath2)

            NameBox.Width = Me.Width

            NameBox.Top = ContentPanel.Top + ContentPanel.Height + screenH * 5 / 1080
            ContentPanel.Visible = True

            ' The confirm button sits just to the right of FilterGroup, and the status label sits
            ' 2 pixels below the button.
            Me.GetConfirmButton.Top = Me.FilterGroup.Top + 10
            Me.GetConfirmButton.Left = Me.FilterGroup.Left + Me.FilterGroup.Width + 5
            Me.GetConfirmButton.Visible = True

            GetStatusLabel.Top = GetConfirmButton.Top + GetConfirmButton.Height + 2
            GetStatusLabel.Left = GetConfirmButton.Left
            GetStatusLabel.Visible = True
        Else

            ' In the advanced layout SearchLayout shrinks to a column just wider than
            ' DeleteButton, and FilterGroup fills the remaining width to its right.
            SearchLayout.Width = DeleteButton.Width + screenH * 5 / 1080
            SearchLayout.Height = Me.Height - screenH * 270 / 1080 - MainToolbar.Height

            FilterGroup.Left = DeleteButton.Width + screenH * 40 / 1080
            FilterGroup.Height = SearchLayout.Height
            FilterGroup.Width = Me.Width - SearchLayout.Width - screenH * 80 / 1080
            FilterGroup.Top = SearchLayout.Top

            FilterGroup.Visible = True

            FooterLabel.Left = FilterGroup.Left

            NotesBox.Width = Me.Width - SearchLayout.Width - screenH * 80 / 1080
            NotesBox.Top = 2

            ' ButtonPanel goes just below SearchLayout, and NameBox goes 5 scaled pixels below
            ' ButtonPanel.
            ButtonPanel.Left = SearchLayout.Left
            ButtonPanel.Top = SearchLayout.Top + SearchLayout.Height + screenH * 1 / 1080
            ButtonPanel.Visible = True

            FilterGroup.Height = SearchLayout.Height
            NotesBox.Height = SearchLayout.Height

            ' NameBox copies FooterLabel, which RunTextSearch fills with the result count, and the
            ' window title below is taken from it.
            NameBox.Text = FooterLabel.Text
            NameBox.Width = Me.Width
            NameBox.Top = ButtonPanel.Top + ButtonPanel.Height + screenH * 5 / 1080

            '___background color white
            NotesBox.BackColor = Color.White

        End If

        If AppUtilities.IsAdvanced Then
            Text = "" & UCase(NameBox.Text)
            ' When the name box is blank, the title falls back to the upper-cased domain name.
            If UCase(NameBox.Text) = "" Then

                Text = Text & UCase(AppUtilities.DomainName)
            End If
        End If


    End Sub

    Private Sub OnSearchButtonClick(sender As Object, e As EventArgs) Handles ConfirmButton.Click
        ExportReport()
    End Sub

    ''' <summary>
    ''' Refills HistoryGrid. The query is first run through AppUtilities.FillDataTable as a
    ''' row-count check and then run again through a SqlDataAdapter whose table is bound to the
    ''' grid.
    ''' </summary>
    Private Sub LoadPageData()

        ' The binding is cleared before the rows, because Rows.Clear fails on a grid that is still
        ' data-bound.
        HistoryGrid.DataSource = Nothing
        HistoryGrid.Rows.Clear()


        Dim s_col As String
        Dim table, data As DataTable

        ' Labels(12) picks the column name that is placed into the query; the same flag decides
        ' the row layout in RunTextSearch.
        If AppUtilities.Labels(12) = "" Then s_col = "c_col" Else s_col = "col_word"

        If AppUtilities.IsVerified = False Then

            If AppUtilities.IsResizing = False Then
                AppUtilities.CommandText = "" & s_col & "" & s_col & "" & s_col & "" & _baseLimit & "" & _currentRow & ""
            Else
                AppUtilities.CommandText = "" & s_col & "" & s_col & "" & _baseLimit & "" & _currentRow & ""
            End If

        Else

            AppUtilities.RunConditionalUpdate("")
            AppUtilities.LogSetupSummary()
            AppUtilities.CommandText = ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = "" & s_col & "" & s_col & "" & _baseLimit & "" & _currentRow & ""

        End If

        data = AppUtilities.FillDataTable(AppUtilities.CommandText)

        ' When verified and fewer than 10 rows come back, the grid is left empty, an error code is
        ' recorded and the title is reset instead of loading data.
        If data.Rows.Count < 10 And AppUtilities.IsVerified Then
            AppUtilities.LastErrorCode = 2112
            MsgBox("", MsgBoxStyle.OkOnly)
            Text = AppUtilities.Messages(1033) & "" & UCase(AppUtilities.Messages(324)) & "" & UCase(AppUtilities.DomainName) & ""
        Else
            ' The connection state is compared by its text, so it is opened whenever it is in any
            ' state other than Open.
            If AppUtilities.Connection.State.ToString <> "Open" Then AppUtilities.Connection.Open()

            Try
                Dim adapter As SqlDataAdapter = New SqlDataAdapter(AppUtilities.CommandText, AppUtilities.Connection)
                table = New DataTable()
                adapter.Fill(table)

                Dim firstValue As Integer = table.Compute("", String.Empty)
                Dim secondValue As Integer = table.Compute("", String.Empty)

                HeightInput.Value = firstValue
                SecondValueInput.Value = secondValue

                HistoryGrid.DataSource = table
            Catch ex As SqlException
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try

            ' The first two columns take 80% and 15% of the grid width; a grid 500 wide gives 400
            ' and 75. The result must therefore have at least two columns.
            HistoryGrid.Columns(0).Width = HistoryGrid.Width * 80 / 100
            HistoryGrid.Columns(1).Width = HistoryGrid.Width * 15 / 100

            HistoryGrid.Columns(0).ReadOnly = True
            HistoryGrid.Columns(1).ReadOnly = True

            SubtitleLabel.Text = "" & LCase(AppUtilities.Messages(601)) & "" & Str(HistoryGrid.RowCount)

            HistoryGrid.Cursor = Cursors.Hand
        End If

    End Sub
    ''' <summary>
    ''' Loads candidate rows, wraps each row's text in '?' marks, looks for the search term without
    ''' regard to case, and adds one ResultsGrid row per match. When Labels(12) is blank, every row
    ''' is searched for the single term in Labels(10). Otherwise each row supplies its own term in
    ''' column 1 and its key in column 3 instead of column 1.
    ''' </summary>
    Private Sub RunTextSearch()

        Dim parts(,) As String
        Dim rowsArr As ArrayList
        Dim matchPos As Integer

        AppUtilities.RunConditionalUpdate("")
        AppUtilities.RunConditionalUpdate("")

        rowsArr = New ArrayList()

        ' All four branches end by setting CommandText, and only that last value is read by the
        ' adapter below; the earlier statements run only for their side effects.
        If AppUtilities.IsVerified = False Then

            If AppUtilities.Labels(12) = "" Then

                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                _currentName = AppUtilities.Labels(10)
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                AppUtilities.CommandText = "select col_word from " & CategoryTableName(_currentName)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = ""

            Else
                AppUtilities.RunConditionalUpdate("")
                _currentName = AppUtilities.Labels(10)

                AppUtilities.CommandText = "select word from " & CategoryTableName(_currentName) & " order by word"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = ""
                AppUtilities.TotalBytes = 0
                AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)

                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.RunConditionalUpdate("")

                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = ""
            End If

        Else

            If AppUtilities.Labels(12) = "" Then

                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                _currentName = AppUtilities.Labels(10)
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                AppUtilities.CommandText = "" & CategoryTableName(_currentName) & ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = ""

            Else
                AppUtilities.RunConditionalUpdate("")
                _currentName = AppUtilities.Labels(10)

                AppUtilities.CommandText = "select word from " & CategoryTableName(_currentName) & " order by word"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = ""
                AppUtilities.TotalBytes = 0
                AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)

                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.RunConditionalUpdate("")

                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = ""
            End If

        End If

        ' Each row is copied into an ArrayList so later code can index it by position; the count
        ' is kept in _pageIndex.
        Dim data As New DataTable()
        Dim adapter As SqlDataAdapter = New SqlDataAdapter(AppUtilities.CommandText, AppUtilities.Connection)
        adapter.Fill(data)

        For Each rw1 As DataRow In data.Rows

            rowsArr.Add(rw1)

        Next

        _pageIndex = rowsArr.Count

        FooterLabel.Text = "" & LCase(AppUtilities.Messages(1359)) & "" & Str(_pageIndex)


        ' With no rows the method returns before the grid is cleared, so earlier results stay on
        ' screen.
        If _pageIndex = 0 Then
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Exit Sub
        End If

        ' The array is sized for rows 0 to _pageIndex + 1 and slots 0 to 3; only slots 1 to 3 of
        ' each row are written.
        ReDim parts(_pageIndex + 1, 3)

        ' The grid is rebuilt as four unbound, read-only columns: text before the term, the term
        ' in red, text after the term, and the row key.
        ResultsGrid.DataSource = Nothing
        ResultsGrid.Rows.Clear()
        Me.ResultsGrid.ColumnCount = 4
        Me.ResultsGrid.Width = Me.Width
        'Columns
        ResultsGrid.Columns(0).HeaderCell.Value = ""

        ResultsGrid.Columns(0).Name = ""
        ResultsGrid.Columns(0).HeaderText = ""
        ResultsGrid.Columns(1).HeaderCell.Value = ""

        ResultsGrid.Columns(1).Name = ""
        ResultsGrid.Columns(1).HeaderText = ""
        ResultsGrid.Columns(2).HeaderCell.Value = ""
        ResultsGrid.Columns(2).Name = ""
        ResultsGrid.Columns(2).HeaderText = ""
        ResultsGrid.Columns(3).HeaderCell.Value = ""
        ResultsGrid.Columns(3).Name = ""
        ResultsGrid.Columns(3).HeaderText = ""

        ResultsGrid.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        ResultsGrid.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        ResultsGrid.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        ResultsGrid.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

        'column size
        ResultsGrid.Columns(0).Width = ResultsGrid.Width * 45 / 100
        ' The widths are taken from ResultsGrid.Width after it is set to the form width; a form
        ' 1000 wide gives 450, 100, 450 and 50.
        ResultsGrid.Columns(1).Width = ResultsGrid.Width * 10 / 100
        ResultsGrid.Columns(2).Width = ResultsGrid.Width * 45 / 100
        ResultsGrid.Columns(3).Width = ResultsGrid.Width * 5 / 100

        ResultsGrid.Columns(0).ReadOnly = True
        ResultsGrid.Columns(1).ReadOnly = True
        ResultsGrid.Columns(2).ReadOnly = True
        ResultsGrid.Columns(3).ReadOnly = True

        ResultsGrid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ResultsGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ResultsGrid.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ResultsGrid.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ResultsGrid.Columns(1).DefaultCellStyle.ForeColor = Color.Red

        ResultsGrid.Cursor = Cursors.Hand

        For _rowIndex = 0 To _pageIndex - 1

            ' Item(0) holds the text to search; it is cleaned by AppUtilities.CleanText before the
            ' '?' marks are added.
            _currentText = rowsArr(_rowIndex).Item(0).ToString
            Call AppUtilities.CleanText(_currentText)
            _currentText = "?" & _currentText & "?"

            If AppUtilities.Labels(12) <> "" Then

                _currentName = rowsArr(_rowIndex).Item(1).ToString

            End If

            ' The term is escaped, so characters like '.' or '(' are matched as themselves.
            Dim regex As Regex = New Regex("" & Regex.Escape(_currentName) & "", RegexOptions.IgnoreCase)
            Dim matchObj As Match = regex.Match(_currentText)

            ' A failed Match also reports Index 0, so it is turned into -1 here and the row is skipped.
            If matchObj.Success Then matchPos = matchObj.Index Else matchPos = -1

            If matchPos >= 0 Then

                ' Worked split: the text "?a dog b?" (9 characters) with the term "dog" at index 3
                ' gives Left 3 = "?a ", the term, and Right(9 - 3 - 3) = " b?".
                parts(_rowIndex, 1) = Strings.Left(_currentText, matchPos)

                ' The middle cell holds the search term in upper case, not the matched text from
                ' the row, so a difference in case is not kept.
                parts(_rowIndex, 2) = UCase(_currentName)

                parts(_rowIndex, 3) = Strings.Right(_currentText, Len(_currentText) - Len(_currentName) - matchPos)

                ' The fourth cell is the key that OnCellClicked reads back: column 1 of the row in
                ' one mode and column 3 in the other.
                If AppUtilities.Labels(12) = "" Then

                    Dim NewData() As String = New String() {parts(_rowIndex, 1), parts(_rowIndex, 2), parts(_rowIndex, 3), rowsArr(_rowIndex).Item(1).ToString}

                    ResultsGrid.Rows.Add(NewData)

                Else

                    Dim NewData() As String = New String() {parts(_rowIndex, 1), parts(_rowIndex, 2), parts(_rowIndex, 3), rowsArr(_rowIndex).Item(3).ToString}

                    ResultsGrid.Rows.Add(NewData)

                End If

            End If


        Next


        Call AppUtilities.RunConditionalUpdate("")
        ' Rows without a match are skipped, so this count can be less than _pageIndex.
        _rowIndex = ResultsGrid.Rows.Count

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Handles a click on HistoryGrid and does nothing when the grid has no rows.
    ''' </summary>
    Private Sub OnRowSelected(sender As Object, e As EventArgs) Handles HistoryGrid.Click

        If HistoryGrid.Rows.Count < 1 Then Exit Sub
        Dim voces As String

        If AppUtilities.IsAdvanced = False Then

            NotesBox.Text = String.Empty
            DetailBox.Text = String.Empty

            ' Outside trial mode an already stored term is kept in place of the clicked cell, so
            ' the search runs again for the same term.
            If AppUtilities.Labels(10) <> String.Empty And AppUtilities.IsTrialMode = False Then

                voces = AppUtilities.Labels(10)

            Else

                voces = HistoryGrid.CurrentRow.Cells(0).Value.ToString()

            End If

            AppUtilities.Labels(10) = voces
            RunTextSearch()

        Else

            ' In the advanced layout no search runs: the clicked term is stored, the focus index
            ' and the pending-insert flag are reset, and the term is shown in red in SearchBox.
            _focusIndex = -1
            _insertPending = False
            Dim voce As String = HistoryGrid.CurrentRow.Cells(0).Value.ToString()
            AppUtilities.Labels(10) = voce

            HistoryGrid.Focus()


            SearchBox.Text = AppUtilities.Labels(10)
            SearchBox.ForeColor = Color.Red
        End If

    End Sub

    ''' <summary>
    ''' Shows the full text of the clicked result in NotesBox, with the search term marked, and
    ''' lists related values in DetailBox.
    ''' </summary>
    Private Sub OnCellClicked(sender As Object, e As DataGridViewCellEventArgs) Handles ResultsGrid.CellClick

        NotesBox.Text = String.Empty
        DetailBox.Text = String.Empty
        Dim I1 As Short

        ' The key in column 3 is converted to Short, so any value outside -32768 to 32767, or any
        ' value that is not numeric, throws here.
        I1 = ResultsGrid.CurrentRow.Cells(3).Value

        AppUtilities.CommandText = "" & I1 & ""

        Dim categorie As String = String.Empty

        Call AppUtilities.QuerySecondColumn(AppUtilities.CommandText, categorie)
        Call AppUtilities.CleanText(categorie)

        NotesBox.Text = "?" & categorie & "?"

        ' The search ignores case, because Find without the MatchCase flag does not compare case;
        ' the first match is then turned red and set in upper case.
        NotesBox.Find(ResultsGrid.CurrentRow.Cells(1).Value, RichTextBoxFinds.None)

        NotesBox.SelectionColor = Color.Red
        NotesBox.SelectedText = NotesBox.SelectedText.ToUpper

        ' Setting the length to 0 collapses the selection, so later typing does not replace the
        ' marked term.
        NotesBox.SelectionLength = 0

        AppUtilities.CommandText = ""
        AppUtilities.TotalBytes = 0
        Call AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)

        ' DetailBox is filled only when the scalar count is 2 or more; below that, it stays blank.
        If AppUtilities.TotalBytes < 2 Then Exit Sub

        Dim disp As String = String.Empty
        AppUtilities.CommandText = "" & I1 & ""

        Call ReadQueryText(AppUtilities.CommandText, disp)
        DetailBox.Text = disp

    End Sub

    ''' <summary>
    ''' Runs SQL and appends the second column (index 1) of every row to disp, each value followed
    ''' by ", ". Rows "x" and "y" give "x, y, ", and any text already in disp is kept in front.
    ''' </summary>
    Private Sub ReadQueryText(ByRef SQL As String, ByRef disp As String)
        If AppUtilities.Connection.State.ToString <> "Open" Then AppUtilities.Connection.Open()

        Dim cmd1 As SqlCommand, cmdr1 As SqlDataReader, StringReader As String
        cmd1 = New SqlCommand(SQL, AppUtilities.Connection)
        cmd1.CommandType = CommandType.Text
        ' CloseConnection ties the shared connection's lifetime to this reader: closing the reader
        ' also closes the connection.
        cmdr1 = cmd1.ExecuteReader(CommandBehavior.CloseConnection)

        Try
            If cmdr1.HasRows Then
                While cmdr1.Read()
                    StringReader = cmdr1(1).ToString
                    disp = disp & StringReader & ", "
                End While
            End If
            cmdr1.Close()
            AppUtilities.Connection.Close()

        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        Finally
            ' The shared connection is closed on both the normal and the error path, so the next
            ' caller that needs it must open it again.
            AppUtilities.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds a bracketed table name and doubles each ']' so a name cannot end the brackets early:
    ''' "a]b" gives "[Category_a]]b]", and Nothing is treated as an empty name.
    ''' </summary>
    Private Shared Function CategoryTableName(name As String) As String
        Return "[Category_" & If(name, String.Empty).Replace("]", "]]") & "]"
    End Function

    ''' <summary>
    ''' Both filter radios set Labels(12) and then refresh the search term, so the next search uses
    ''' the row layout that Labels(12) chooses.
    ''' </summary>
    Private Sub UseFirstFilter(sender As Object, e As EventArgs) Handles ModeRadioFour.Click
        AppUtilities.Labels(12) = ""
        RefreshSearchTerm()
    End Sub

    Private Sub UseSecondFilter(sender As Object, e As EventArgs) Handles ModeRadioThree.Click
        AppUtilities.Labels(12) = ""
        RefreshSearchTerm()
    End Sub

    ''' <summary>
    ''' Clears the verified flag, so the next LoadPageData and RunTextSearch take their unverified
    ''' branches; the window title is then rebuilt from messages 1033 and 324 and the domain name.
    ''' </summary>
    Private Sub OnResetClick(sender As Object, e As EventArgs) Handles ModeRadioTwo.Click
        AppUtilities.IsVerified = False
        RefreshSearchTerm()
        Text = AppUtilities.Messages(1033) & "" & UCase(AppUtilities.Messages(324)) & "" & UCase(AppUtilities.DomainName) & ""
    End Sub
End Class
