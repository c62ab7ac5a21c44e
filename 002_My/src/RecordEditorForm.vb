' Lets the user edit the dimensions of a MainForm3 and the codes under each one, working on a copy
' so nothing reaches the main form until the apply button is pressed. On Shown, workingTable is
' copied from mainForm.ColumnsTable and ListBox1 is filled from mainForm.DimensionsListBox.
' Selecting a dimension builds codesTable from that column's distinct values and binds it to
' ListBox2. The add and remove handlers change workingTable and codesTable together, XML import
' merges columns and values into workingTable, and export writes workingTable out as XML.
' Button1_Click rebuilds the main form's grids for new dimensions and replaces its ColumnsTable,
' while the owner-drawn lists color each item by whether mainForm.ColumnsTable already holds it.
Imports System.ComponentModel
Imports System.IO
Imports System.Xml

Partial Public NotInheritable Class RecordEditorForm

    ''' <summary>
    ''' The owning form, passed to the constructor. Button1_Click writes the accepted dimensions
    ''' into its tables and grids, and the draw handlers compare against its ColumnsTable to tell
    ''' committed items from new ones.
    ''' </summary>
    Private mainForm As MainForm3
    ''' <summary>
    ''' Distinct codes of the dimension selected in ListBox1, rebuilt by
    ''' ListBox1_SelectedIndexChanged and bound to ListBox2. It has a single column named after that
    ''' dimension, which Button11_Click relies on when it reads ItemArray(0).
    ''' </summary>
    Private codesTable As DataTable
    ''' <summary>
    ''' Working copy of mainForm.ColumnsTable: each column is a dimension and each non-empty cell is
    ''' a code. All edits go here, and only Button1_Click copies it back to the main form.
    ''' </summary>
    Private workingTable As DataTable
    Private isModified As Boolean = False

#Region " Custom methods: Learn languae in the form "

    ''' <summary>
    ''' InitializeComponent must run before LearnLanguage, because LearnLanguage writes captions and
    ''' tooltips into the controls that it creates.
    ''' </summary>
    Public Sub New(parentForm As MainForm3)

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        mainForm = parentForm
        LearnLanguage()

    End Sub

    ''' <summary>
    ''' Sets every caption and tooltip through Translate, passing a resource key and a fallback text
    ''' for each control. It runs at construction and again when the form closes.
    ''' </summary>
    Private Sub LearnLanguage()

        Try

            Me.Text = Translate(EnvironmentProbe.dgh(-353876750), EnvironmentProbe.dgh(-353876839))

            ImportButton.Text = Translate(EnvironmentProbe.dgh(-353876808), EnvironmentProbe.dgh(-353876882))
            Me.ToolTip1.SetToolTip(Me.ImportButton, Translate(EnvironmentProbe.dgh(-353876988), EnvironmentProbe.dgh(-353876882)))
            Me.Button18.Text = Translate(EnvironmentProbe.dgh(-353876939), EnvironmentProbe.dgh(-353876004))
            Me.ToolTip1.SetToolTip(Me.Button18, Translate(EnvironmentProbe.dgh(-353875984), EnvironmentProbe.dgh(-353876004)))
            Label5.Text = Translate(EnvironmentProbe.dgh(-353876070), EnvironmentProbe.dgh(-353876037))
            Label9.Text = Translate(EnvironmentProbe.dgh(-353876141), EnvironmentProbe.dgh(-353876224))
            Me.Label15.Text = Translate(EnvironmentProbe.dgh(-353876194), EnvironmentProbe.dgh(-353876287))
            Label8.Text = Translate(EnvironmentProbe.dgh(-353876270), EnvironmentProbe.dgh(-353910788))
            Label10.Text = Translate(EnvironmentProbe.dgh(-353876226), EnvironmentProbe.dgh(-353876316))
            ' Label6 and Label11 copy the already translated Label8 and Label10 text, so these
            ' lines must stay after the lines that set those labels.
            Me.Label6.Text = Label8.Text
            Label11.Text = Label10.Text
            Me.Button1.Text = Translate(EnvironmentProbe.dgh(-353876311), EnvironmentProbe.dgh(-353910839))
            Me.Button2.Text = Translate(EnvironmentProbe.dgh(-353876398), EnvironmentProbe.dgh(-353911698))
            Me.ToolTip1.SetToolTip(Me.AddDimensionButton, Translate(EnvironmentProbe.dgh(-353876476), EnvironmentProbe.dgh(-353910960)))
            Me.ToolTip1.SetToolTip(Me.Button6, Translate(EnvironmentProbe.dgh(-353876446), EnvironmentProbe.dgh(-353875512)))
            Me.ToolTip1.SetToolTip(Me.Button12, Translate(EnvironmentProbe.dgh(-353875481), EnvironmentProbe.dgh(-353911038)))
            Me.ToolTip1.SetToolTip(Me.Button11, Translate(EnvironmentProbe.dgh(-353875570), EnvironmentProbe.dgh(-353875531)))


        Catch ex As System.Exception
            ' An exception stops the remaining captions from being set; the message shows the
            ' exception text after a fixed prefix.
            System.Windows.Forms.MessageBox.Show(EnvironmentProbe.dgh(-353911063) & ex.Message)
        End Try

    End Sub
#End Region

#Region " Custom methods for managing codings "
    ''' <summary>
    ''' Adds a dimension only when the main RecordsGrid has at least one column; otherwise the click
    ''' does nothing. The trimmed name must be non-empty, pass mainForm.IsValidName, be at most 25
    ''' characters long and match no ListBox1 item, ignoring case. Example: with "Region" listed, "
    ''' region " trims to "region", matches, and the duplicate message is shown.
    ''' </summary>
    Private Sub AddDimensionButton_Click(sender As Object, e As EventArgs) Handles AddDimensionButton.Click

        Dim bnd As Boolean
        Dim bkg As Boolean

        If mainForm.RecordsGrid.ColumnCount > 0 Then

            bnd = False

            TextBox1.Text = TextBox1.Text.Trim
            bkg = String.IsNullOrEmpty(TextBox1.Text)


            If bkg Then
                MessageBox.Show(Me.Translate(EnvironmentProbe.dgh(-353875647), EnvironmentProbe.dgh(-353926404)))
                Exit Sub

            ElseIf mainForm.IsValidName(TextBox1.Text) = True Then
                'Controlla lunghezza del testo della nuova variabile

                If TextBox1.Text.Length < 26 Then

                    'Controlla se già esiste una variabile con lo stesso nome
                    For Each item In ListBox1.Items
                        If ListBox1.GetItemText(item).Trim.ToUpper = TextBox1.Text.ToUpper Then
                            bnd = True
                            Exit For
                        End If
                    Next

                    'Inserisce nuova variabile se non già presente, altrimenti Messagebox informativo
                    If bnd = False Then
                        isModified = True
                        ListBox1.Items.Add(TextBox1.Text)
                        ' Columns.Add with only a name creates a String column whose cells are
                        ' DBNull in existing rows, so the new dimension starts with no codes.
                        workingTable.Columns.Add(TextBox1.Text)
                        TextBox1.Text = String.Empty

                    Else
                        ' Variabile già inserita
                        MessageBox.Show(String.Concat(Me.Translate(EnvironmentProbe.dgh(-353875608), EnvironmentProbe.dgh(-353926459)), TextBox1.Text, EnvironmentProbe.dgh(-354032587), Me.Translate(EnvironmentProbe.dgh(-353875703), EnvironmentProbe.dgh(-353927124))))
                    End If


                Else
                    MessageBox.Show(Me.Translate(EnvironmentProbe.dgh(-353875658), EnvironmentProbe.dgh(-353875745)))
                End If
            Else
                ' When IsValidName rejects the name, one fixed text is shown if
                ' AppUtilities.Labels(0) equals a given string; otherwise the message embeds
                ' Labels(0). Labels(0) is then reset to String.Empty.
                If AppUtilities.Labels(0) = EnvironmentProbe.dgh(-354032587) Then
                    MessageBox.Show(EnvironmentProbe.dgh(-353875830))
                Else
                    MessageBox.Show(String.Concat(EnvironmentProbe.dgh(-353875894), AppUtilities.Labels(0), EnvironmentProbe.dgh(-354041183)))
                End If

                AppUtilities.Labels(0) = String.Empty
            End If

        End If
    End Sub

    ''' <summary>
    ''' Adds a code to the dimension selected in ListBox1. The code gets the same checks as a
    ''' dimension name (trimmed, non-empty, IsValidName, at most 25 characters). A dimension must
    ''' also be selected, and the code must match none of the codes in ListBox2, ignoring case.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click

        Dim found As Boolean = False
        TextBox2.Text = TextBox2.Text.Trim
        Dim codeRow As DataRow
        Dim workingRow As DataRow

        If String.IsNullOrEmpty(TextBox2.Text) Then
            MessageBox.Show(Me.Translate(EnvironmentProbe.dgh(-353874754), EnvironmentProbe.dgh(-353926236)))

        ElseIf mainForm.IsValidName(TextBox2.Text) = True Then

            If TextBox2.Text.Length < 26 Then

                If ListBox1.SelectedIndex > -1 Then

                    For Each item In ListBox2.Items
                        If ListBox2.GetItemText(item).ToUpper = TextBox2.Text.ToUpper Then
                            found = True
                            Exit For
                        End If
                    Next

                    If Not found Then
                        ' The code goes into a new row of both codesTable and workingTable, with
                        ' only the selected dimension's cell filled. Example: with columns Area
                        ' and Size and Area selected, adding "North" appends {North, DBNull} to
                        ' workingTable.
                        codeRow = codesTable.NewRow()
                        workingRow = workingTable.NewRow()
                        codeRow(ListBox1.SelectedItem.ToString()) = TextBox2.Text
                        workingRow(ListBox1.SelectedItem.ToString()) = TextBox2.Text
                        codesTable.Rows.Add(codeRow)
                        workingTable.Rows.Add(workingRow)
                        ' Rebinding with DisplayMember set to the dimension name shows the new
                        ' code. ListBox2_DrawItem paints it as new because mainForm.ColumnsTable
                        ' does not hold it yet.
                        ListBox2.DataSource = codesTable
                        ListBox2.DisplayMember = ListBox1.SelectedItem.ToString()
                        ListBox2.Refresh()
                        ' The main form's filter list and dimension selection are cleared rather
                        ' than left showing codes from before this change.
                        mainForm.GetFilterList.DataSource = Nothing
                        mainForm.GetFilterList.Items.Clear()
                        mainForm.DimensionsListBox.SelectedIndex = -1
                        TextBox2.Text = String.Empty
                    Else
                        MessageBox.Show(String.Concat(Me.Translate(EnvironmentProbe.dgh(-353874843), EnvironmentProbe.dgh(-353927041)), TextBox2.Text, EnvironmentProbe.dgh(-354032587), Me.Translate(EnvironmentProbe.dgh(-353875703), EnvironmentProbe.dgh(-353927124))))
                    End If
                Else
                    MessageBox.Show(Me.Translate(EnvironmentProbe.dgh(-353874821), EnvironmentProbe.dgh(-353926171)))
                End If
            Else
                MessageBox.Show(Me.Translate(EnvironmentProbe.dgh(-353874897), EnvironmentProbe.dgh(-353873968)))
            End If
        Else
            If AppUtilities.Labels(0) = EnvironmentProbe.dgh(-354032587) Then
                MessageBox.Show(EnvironmentProbe.dgh(-353874048))
            Else
                MessageBox.Show(String.Concat(EnvironmentProbe.dgh(-353874107), AppUtilities.Labels(0), EnvironmentProbe.dgh(-354041183)))
            End If

            AppUtilities.Labels(0) = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Empties both lists and both text boxes, then drops both tables. DataSource is set to Nothing
    ''' before Items.Clear because a data-bound list box refuses changes to Items.
    ''' RecordEditorForm_Shown creates a new workingTable the next time the form is shown.
    ''' </summary>
    Private Sub ResetForm()
        ListBox2.DataSource = Nothing
        ListBox2.Items.Clear()
        ListBox1.DataSource = Nothing
        ListBox1.Items.Clear()
        TextBox1.Text = String.Empty
        TextBox2.Text = String.Empty
        workingTable.Clear()
        workingTable = Nothing
        If codesTable IsNot Nothing Then
            codesTable.Clear()
            codesTable = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Applies the edits and closes, in this order: validate every dimension name, warn about
    ''' dimensions with fewer than two codes, save the record check marks, add grid columns for new
    ''' dimensions, replace mainForm.ColumnsTable, restore the check marks, reset.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim flags As DataTable
        Dim k As Integer
        Dim missing As String
        Dim count As Integer
        Dim r As Integer
        Dim item As Object
        Dim checkCell As DataGridViewCheckBoxCell
        Dim flagRow As DataRow
        Dim i As Integer
        Dim itemText As String
        Dim column As DataColumn
        Dim comboColumn As DataGridViewComboBoxColumn
        Dim distinctTable As DataTable

        For i = 0 To ListBox1.Items.Count - 1
            itemText = ListBox1.GetItemText(ListBox1.Items(i)).ToString()
            If mainForm.IsValidName(itemText) Then
                Continue For
            End If
            ' The first invalid name closes the form without applying anything.
            MessageBox.Show(String.Concat(EnvironmentProbe.dgh(-353874808), itemText, EnvironmentProbe.dgh(-354083468)))
            Close()
            Exit Sub
        Next

        missing = String.Empty
        count = 0
        ' Counts the distinct non-blank values of each dimension. Example: values "A", "A", "" and
        ' DBNull give the distinct rows "A", "" and DBNull. Only "A" counts, so count is 1 and the
        ' dimension is added to missing.
        For Each column In workingTable.Columns
            count = 0
            distinctTable = workingTable.DefaultView.ToTable(True, New String() {column.ColumnName})
            For Each row As DataRow In distinctTable.Rows
                If row.ItemArray(0).ToString().Trim() <> String.Empty Then
                    count += 1
                End If
            Next
            If count < 2 Then
                missing = missing & EnvironmentProbe.dgh(-353954978) & column.ColumnName
            End If
        Next

        If missing <> String.Empty Then
            ' Cancel keeps the form open with all edits intact; OK goes on with the apply.
            If MessageBox.Show(Me, String.Concat(Me.Translate(EnvironmentProbe.dgh(-353874059), EnvironmentProbe.dgh(-353874146)), EnvironmentProbe.dgh(-354032587), missing, Me.Translate(EnvironmentProbe.dgh(-353874127), EnvironmentProbe.dgh(-353874207))), Me.Translate(EnvironmentProbe.dgh(-353874363), EnvironmentProbe.dgh(-353874331)), MessageBoxButtons.OKCancel) = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        ' Check states of the first RecordsGrid column are saved by row index into a one-column
        ' Boolean table, because that column is removed below and a new check box column is
        ' inserted later. A cell counts as checked only when its value's text equals a fixed
        ' string.
        checkCell = New DataGridViewCheckBoxCell()
        flags = New DataTable()
        flags.Columns.Add(EnvironmentProbe.dgh(-353874316), GetType(Boolean))
        For r = 0 To mainForm.RecordsGrid.Rows.Count - 1
            flagRow = flags.NewRow()
            checkCell = CType(mainForm.RecordsGrid.Rows(r).Cells(0), DataGridViewCheckBoxCell)
            If checkCell.Value IsNot Nothing AndAlso checkCell.Value.ToString() = EnvironmentProbe.dgh(-353921533) Then
                flagRow(0) = True
            Else
                flagRow(0) = False
            End If
            flags.Rows.Add(flagRow)
        Next

        mainForm.RecordsGrid.Columns.RemoveAt(0)

        For Each item In ListBox1.Items
            ' This test runs against mainForm.ColumnsTable before that table is replaced below.
            ' Only dimensions not yet committed therefore get new columns in RecordsTable, the
            ' detail grid and the results grid, and a new entry in DimensionsListBox.
            If Not mainForm.ColumnsTable.Columns.Contains(ListBox1.GetItemText(item)) Then
                mainForm.ColumnsTable.Columns.Add(ListBox1.GetItemText(item), GetType(String))
                mainForm.RecordsTable.Columns.Add(ListBox1.GetItemText(item), GetType(String))
                mainForm.RecordsGrid.Refresh()
                mainForm.RecordsGrid.Columns(mainForm.RecordsGrid.Columns.Count - 1).SortMode = DataGridViewColumnSortMode.NotSortable
                comboColumn = New DataGridViewComboBoxColumn()
                ' Each new detail grid column is a combo box with four fixed choices; its cell in
                ' the first detail row starts on the first choice.
                Dim values As Object() = New Object() {EnvironmentProbe.dgh(-353918677), EnvironmentProbe.dgh(-353918662), EnvironmentProbe.dgh(-353918775), EnvironmentProbe.dgh(-353918753)}
                comboColumn.Items.AddRange(values)
                mainForm.GetDetailGrid.Columns.Add(comboColumn)
                mainForm.GetDetailGrid.Rows(0).Cells(mainForm.GetDetailGrid.Columns.Count - 1).Value = EnvironmentProbe.dgh(-353918677)
                Dim textColumn As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
                mainForm.SetResultsGrid.Columns.Add(textColumn)
                mainForm.DimensionsListBox.Items.Add(ListBox1.GetItemText(item))
                TextBox1.Text = String.Empty
            End If
        Next

        ' This must come after the loop, which tests the old column set. Afterwards the main form
        ' holds every dimension and code in workingTable, removals included.
        mainForm.ColumnsTable = workingTable.Copy()
        mainForm.RecordsGrid.Columns.Insert(0, New DataGridViewCheckBoxColumn())
        mainForm.RecordsGrid.Columns(0).HeaderText = EnvironmentProbe.dgh(-353918687)
        mainForm.RecordsGrid.Columns(0).Width = mainForm.GetDetailGrid.Columns(0).Width
        ' Restores the saved states by position: each stored Boolean turns into "True" or "False"
        ' text and back through Convert.ToBoolean. Grid row k must still be the row that was saved
        ' at index k.
        For k = 0 To flags.Rows.Count - 1
            mainForm.RecordsGrid.Rows(k).Cells(0).Value = Convert.ToBoolean(flags.Rows(k)(0).ToString())
        Next

        ResetForm()
        Close()
    End Sub

    ''' <summary>
    ''' Cancels after a Yes/No confirmation. The main form is untouched, because all edits were made
    ''' on workingTable and codesTable.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If MessageBox.Show(Me.Translate(EnvironmentProbe.dgh(-353874311), EnvironmentProbe.dgh(-353874392)), Me.Translate(EnvironmentProbe.dgh(-353876750), EnvironmentProbe.dgh(-353881619)), MessageBoxButtons.YesNo) = DialogResult.Yes Then
            ResetForm()
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected dimension only when mainForm.ColumnsTable does not hold it, so
    ''' committed dimensions cannot be removed here. After confirmation the column and all its codes
    ''' leave workingTable, and codesTable is emptied.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        If ListBox1.SelectedIndex > -1 Then
            If mainForm.ColumnsTable.Columns.Contains(ListBox1.GetItemText(ListBox1.SelectedItem)) Then
                MessageBox.Show(Me.Translate(EnvironmentProbe.dgh(-353881715), EnvironmentProbe.dgh(-353881685)))
            Else
                If MessageBox.Show(Me, Me.Translate(EnvironmentProbe.dgh(-353881732), EnvironmentProbe.dgh(-353881819)), Me.Translate(EnvironmentProbe.dgh(-353881876), EnvironmentProbe.dgh(-354171564)), MessageBoxButtons.OKCancel) = DialogResult.OK Then
                    workingTable.Columns.Remove(ListBox1.GetItemText(ListBox1.SelectedItem))
                    ListBox1.Items.Remove(ListBox1.SelectedItem)
                    codesTable.Clear()
                    TextBox1.Text = String.Empty
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the code selected in ListBox2 from the selected dimension after confirmation. The
    ''' ListBox1 index is saved first so the selection can be restored once the lists are rebuilt.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Dim i, j, c As Integer
        Dim columnIndex As Integer = 0
        Dim hasText As Boolean = False
        Dim selectedDimension As Integer = -1

        If ListBox2.SelectedIndex > -1 Then
            selectedDimension = ListBox1.SelectedIndex
            Dim code As String = ListBox2.Text
            If Not String.IsNullOrEmpty(code) Then
                hasText = True
            End If

            If hasText Then
                If MessageBox.Show(Me, Me.Translate(EnvironmentProbe.dgh(-353881972), EnvironmentProbe.dgh(-353881930)), Me.Translate(EnvironmentProbe.dgh(-353881876), EnvironmentProbe.dgh(-354171564)), MessageBoxButtons.OKCancel) = DialogResult.OK Then
                    Dim lastWorkingRow As Integer = workingTable.Rows.Count - 1
                    TextBox2.Text = String.Empty
                    Dim lastCodeRow As Integer

                    ' Finds the position of the selected dimension in workingTable; if no column
                    ' matches, columnIndex stays 0.
                    For c = 0 To workingTable.Columns.Count - 1
                        If workingTable.Columns(c).ColumnName = ListBox1.GetItemText(ListBox1.SelectedItem) Then
                            columnIndex = c
                            Exit For
                        End If
                    Next

                    ' Scans upward and deletes only the first match, which is the last row that
                    ' holds the code. AcceptChanges removes that row at once, and Exit For stops
                    ' the loop before the shifted indexes are used.
                    For i = lastWorkingRow To 0 Step -1
                        If workingTable.Rows(i).ItemArray(columnIndex).ToString() = ListBox2.GetItemText(ListBox2.SelectedItem).ToString() Then
                            workingTable.Rows(i).BeginEdit()
                            workingTable.Rows(i).Delete()
                            workingTable.AcceptChanges()
                            Exit For
                        End If
                    Next

                    lastCodeRow = codesTable.Rows.Count - 1
                    For j = lastCodeRow To 0 Step -1
                        If codesTable.Rows(j).ItemArray(0).ToString() = ListBox2.GetItemText(ListBox2.SelectedItem).ToString() Then
                            codesTable.Rows(j).BeginEdit()
                            codesTable.Rows(j).Delete()
                            codesTable.AcceptChanges()
                            ' Clearing the selection and setting it back raises
                            ' ListBox1_SelectedIndexChanged twice, and the second call rebuilds
                            ' codesTable from workingTable. Example: if "North" was in two rows,
                            ' one deletion leaves one row, so "North" is listed again.
                            ListBox1.SelectedIndex = -1
                            codesTable.Clear()
                            ListBox1.SelectedIndex = selectedDimension
                            Exit For
                        End If
                    Next
                End If
            End If
        End If
    End Sub

#End Region

#Region " Form's methods "
    ''' <summary>
    ''' Looks up s1 in AppUtilities.Resources for AppUtilities.CurrentCulture. If the lookup throws,
    ''' the fallback text s2 is returned.
    ''' </summary>
    Private Function Translate(ByVal s1 As String, ByVal s2 As String) As String
        Try
            Return AppUtilities.Resources.GetString(s1, AppUtilities.CurrentCulture)
        Catch
            Return s2
        End Try
    End Function

    ''' <summary>
    ''' Runs each time the form is shown, so a reused instance starts from the main form's current
    ''' state rather than from unapplied edits.
    ''' </summary>
    Private Sub RecordEditorForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ListBox1.Items.Clear()
        workingTable = Nothing
        codesTable = Nothing
        workingTable = New DataTable()
        Dim description As String

        ' Without a ColumnsTable on the main form, workingTable stays a new empty table and
        ' ListBox1 stays empty. Otherwise a copy is taken, so edits reach the main form only
        ' through Button1_Click.
        If mainForm.ColumnsTable IsNot Nothing Then
            workingTable = mainForm.ColumnsTable.Copy()
            ListBox1.Items.AddRange(mainForm.DimensionsListBox.Items)
        End If

        description = String.Empty
        ' Each of the values 1 to 4 joins four lines of help text and embeds Button1's current
        ' caption; any other value leaves the text box empty.
        Select Case AppUtilities.FileTypeCode
            Case 1
                description = EnvironmentProbe.dgh(-353875963) & Environment.NewLine & EnvironmentProbe.dgh(-353875931) & Environment.NewLine & EnvironmentProbe.dgh(-353874991) & Environment.NewLine & EnvironmentProbe.dgh(-353875052) & Button1.Text & EnvironmentProbe.dgh(-353875022)
            Case 2
                description = EnvironmentProbe.dgh(-353875133) & Environment.NewLine & EnvironmentProbe.dgh(-353875083) & Environment.NewLine & EnvironmentProbe.dgh(-353875157) & Environment.NewLine & EnvironmentProbe.dgh(-353875203) & Button1.Text & EnvironmentProbe.dgh(-354041183)
            Case 3
                description = EnvironmentProbe.dgh(-353875295) & Environment.NewLine & EnvironmentProbe.dgh(-353875372) & Environment.NewLine & EnvironmentProbe.dgh(-353875425) & Environment.NewLine & EnvironmentProbe.dgh(-353874442) & Button1.Text & EnvironmentProbe.dgh(-354041183)
            Case 4
                description = EnvironmentProbe.dgh(-353874526) & Environment.NewLine & EnvironmentProbe.dgh(-353874615) & Environment.NewLine & EnvironmentProbe.dgh(-353874678) & Environment.NewLine & EnvironmentProbe.dgh(-353874727) & Button1.Text & EnvironmentProbe.dgh(-354041183)
        End Select

        DescriptionTextBox.Text = description
    End Sub

    ''' <summary>
    ''' Reapplying LearnLanguage restores every caption, including Label11, which
    ''' ListBox1_SelectedIndexChanged had extended with the dimension name.
    ''' </summary>
    Private Sub RecordEditorForm_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        LearnLanguage()
    End Sub

#End Region

#Region "Methods for codes information "
    Private Sub ListBox1_Click(sender As Object, e As EventArgs) Handles ListBox1.Click

    End Sub

    ''' <summary>
    ''' Shows the codes of the newly selected dimension. It first checks every dimension name and
    ''' closes the form on the first invalid one; at the end it checks every listed code the same
    ''' way.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim i As Integer
        Dim itemText As String
        Dim j As Integer
        Dim lastName As String = String.Empty
        Dim codeText As String
        Dim view As DataView

        For i = 0 To ListBox1.Items.Count - 1
            itemText = ListBox1.GetItemText(ListBox1.Items(i)).ToString()
            If Not mainForm.IsValidName(itemText) Then
                MessageBox.Show(EnvironmentProbe.dgh(-353874808) & itemText & EnvironmentProbe.dgh(-354083468))
                Close()
                Exit Sub
            End If
            ' Set on every pass, so after the loop it holds the selected item's text, or stays
            ' String.Empty when the list is empty.
            lastName = ListBox1.GetItemText(ListBox1.SelectedItem)
        Next

        Label11.Text = Label10.Text & EnvironmentProbe.dgh(-354044420) & lastName & EnvironmentProbe.dgh(-354033111)

        Try
            If ListBox1.SelectedIndex > -1 Then
                Button6.Visible = True
                Panel2.Visible = True
                codesTable = New DataTable(ListBox1.SelectedItem.ToString())
                view = New DataView(workingTable)
                ' The distinct values of the selected column become a one-column table. Example:
                ' values "N", "S", "N" and DBNull give the rows "N", "S" and DBNull.
                codesTable = view.ToTable(True, New String() {ListBox1.SelectedItem.ToString()})
                ' With more than one row, rows that are DBNull or blank are dropped, so the
                ' example keeps "N" and "S"; a single row is left as it is. If every row is blank,
                ' CopyToDataTable throws and the Catch below shows the message.
                If codesTable.Rows.Count > 1 Then
                    codesTable = codesTable.Rows.Cast(Of DataRow)().Where(Function(row As DataRow) Not row.ItemArray.All(Function(value As Object) TypeOf value Is DBNull OrElse String.Compare(TryCast(value, String).Trim(), String.Empty) = 0)).CopyToDataTable()
                End If
                ' ListBox2 binds through the table's default view, so this sort orders the
                ' displayed codes by their text.
                codesTable.DefaultView.Sort = ListBox1.SelectedItem.ToString()
                If codesTable.Rows.Count > 0 Then
                    ListBox2.DataSource = codesTable
                    ListBox2.DisplayMember = ListBox1.SelectedItem.ToString()
                End If
            Else
                Button6.Visible = False
                Panel2.Visible = False
            End If
        Catch ex As Exception
            MessageBox.Show(EnvironmentProbe.dgh(-353874775) & ex.Message)
        End Try

        For j = 0 To ListBox2.Items.Count - 1
            codeText = ListBox2.GetItemText(ListBox2.Items(j)).ToString()
            If mainForm.IsValidName(codeText) Then
                Continue For
            End If
            MessageBox.Show(EnvironmentProbe.dgh(-353920986) & codeText & EnvironmentProbe.dgh(-354083468))
            Close()
            Exit For
        Next
    End Sub

    ''' <summary>
    ''' Dimensions already in mainForm.ColumnsTable are drawn white, or gray when selected; others
    ''' are yellow, or orange when selected. Selected text is white and all other text black.
    ''' </summary>
    Private Sub ListBox1_DrawItem(sender As Object, e As DrawItemEventArgs) Handles ListBox1.DrawItem
        e.DrawBackground()
        Dim index As Integer
        Dim fillColor As Color
        Dim isSelected As Boolean = (e.State And DrawItemState.Selected) = DrawItemState.Selected
        index = e.Index
        Dim g As Graphics

        ' e.Index can be -1 or out of range while the list is empty or changing; then only the
        ' background and the focus rectangle are drawn.
        If index >= 0 AndAlso index < ListBox1.Items.Count Then
            Dim itemText As String = ListBox1.Items(index).ToString()
            g = e.Graphics
            If mainForm.ColumnsTable.Columns.Contains(ListBox1.GetItemText(ListBox1.Items(index))) Then
                If isSelected Then
                    fillColor = Color.Gray
                Else
                    fillColor = Color.White
                End If
            Else
                If isSelected Then
                    fillColor = Color.Orange
                Else
                    fillColor = Color.Yellow
                End If
            End If
            Dim fillBrush As New SolidBrush(fillColor)
            g.FillRectangle(fillBrush, e.Bounds)
            fillBrush.Dispose()
            g.DrawString(itemText, e.Font, If(isSelected, Brushes.White, Brushes.Black), ListBox1.GetItemRectangle(index).Location)
        End If

        e.DrawFocusRectangle()
    End Sub

    Private Sub ListBox2_Click(sender As Object, e As EventArgs) Handles ListBox2.Click

    End Sub

    ''' <summary>
    ''' Uses the same colors as ListBox1, treating a code as committed when mainForm.ColumnsTable
    ''' already holds it for the selected dimension. Any exception is swallowed, so a failed draw
    ''' does not interrupt the list.
    ''' </summary>
    Private Sub ListBox2_DrawItem(sender As Object, e As DrawItemEventArgs) Handles ListBox2.DrawItem
        Try
            Dim fillColor As Color
            Dim isNew As Boolean = False
            e.DrawBackground()
            Dim index As Integer
            Dim isSelected As Boolean = (e.State And DrawItemState.Selected) = DrawItemState.Selected
            index = e.Index
            Dim itemText As String
            Dim g As Graphics

            If index >= 0 AndAlso index < ListBox2.Items.Count Then
                ' The items are DataRowView objects because ListBox2 is bound to codesTable. The
                ' text comes from the column named after the selected dimension.
                Dim rowView As DataRowView = CType(ListBox2.Items(index), DataRowView)
                itemText = rowView.Row(ListBox1.GetItemText(ListBox1.SelectedItem)).ToString()
                g = e.Graphics

                If ListBox1.SelectedIndex > -1 AndAlso ListBox2.Items.Count > 0 Then
                    isNew = True
                    ' Every code of a new dimension stays marked as new. For a committed
                    ' dimension, a Select filter built from the dimension name and the code finds
                    ' whether the main table holds that code.
                    If mainForm.ColumnsTable.Columns.Contains(ListBox1.GetItemText(ListBox1.SelectedItem.ToString())) Then
                        Dim filter As String = ListBox1.GetItemText(ListBox1.SelectedItem) & EnvironmentProbe.dgh(-353527811) & itemText & EnvironmentProbe.dgh(-354095969)
                        Dim rows As DataRow() = mainForm.ColumnsTable.Select(filter)
                        If rows.Length > 0 Then
                            isNew = False
                        Else
                            isNew = True
                        End If
                    End If

                    If Not isNew Then
                        If isSelected Then
                            fillColor = Color.Gray
                        Else
                            fillColor = Color.White
                        End If
                    Else
                        If isSelected Then
                            fillColor = Color.Orange
                        Else
                            fillColor = Color.Yellow
                        End If
                    End If
                Else
                    fillColor = Color.White
                End If

                Dim fillBrush As New SolidBrush(fillColor)
                g.FillRectangle(fillBrush, e.Bounds)
                fillBrush.Dispose()
                g.DrawString(itemText, e.Font, If(isSelected, Brushes.White, Brushes.Black), ListBox2.GetItemRectangle(index).Location)
            End If

            e.DrawFocusRectangle()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged

    End Sub
#End Region

#Region "Methods for codes management "

    ''' <summary>
    ''' One element type starts a column named by its attribute, and each value element after it
    ''' adds a row with only that column filled. XmlResolver is set to Nothing so external
    ''' references are not resolved.
    ''' </summary>
    Private Sub ImportFromXml(ByVal fileName As String)
        Try
            Dim imported As DataTable
            Dim reader As XmlTextReader
            Dim i As Integer
            Dim columnName As String = String.Empty
            reader = New XmlTextReader(fileName)
            reader.XmlResolver = Nothing
            imported = New DataTable()
            Dim consumed As Boolean = False

            Try
            Do While consumed OrElse reader.Read()
                consumed = False
                Dim newRow As DataRow
                If reader.NodeType = XmlNodeType.Element Then
                    If reader.Name = EnvironmentProbe.dgh(-353918677) Then
                        columnName = reader.GetAttribute(EnvironmentProbe.dgh(-354177701))
                        imported.Columns.Add(columnName)
                    End If
                End If
                If reader.NodeType = XmlNodeType.Element AndAlso reader.Name = EnvironmentProbe.dgh(-354118817) Then
                    newRow = imported.NewRow()
                    newRow(columnName) = reader.ReadElementString(EnvironmentProbe.dgh(-354118817))
                    ' ReadElementString leaves the reader on the next node, which the loop must not skip.
                    consumed = True
                    imported.Rows.Add(newRow)
                End If
            Loop
            Finally
                reader.Close()
            End Try

            ' Each column's distinct values are merged into workingTable, adding the column and
            ' the list entry when they are missing. Every imported row fills one column, so a file
            ' with several columns also yields a DBNull value per column, which the code list
            ' filters out later. Merge appends rows, so a code may end up in more than one row.
            If imported.Rows.Count > 0 Then
                For i = 0 To imported.Columns.Count - 1
                    Dim distinctTable As DataTable = imported.DefaultView.ToTable(True, New String() {imported.Columns(i).ColumnName})
                    If distinctTable.Rows.Count > 0 Then
                        If Not workingTable.Columns.Contains(imported.Columns(i).ColumnName) Then
                            ListBox1.Items.Add(imported.Columns(i).ColumnName)
                            workingTable.Columns.Add(imported.Columns(i).ColumnName, GetType(String))
                        End If
                        workingTable.Merge(distinctTable)
                    End If
                Next
                ' Cleared so ListBox2 stops showing the old codes until a dimension is selected
                ' again.
                If codesTable IsNot Nothing Then
                    codesTable.Clear()
                End If
            Else
                MessageBox.Show(Me.Translate(EnvironmentProbe.dgh(-353882013), EnvironmentProbe.dgh(-353882102)))
            End If
        Catch ex As Exception
            ' Any failure while reading or merging shows one translated message without the
            ' exception text.
            MessageBox.Show(Me, Me.Translate(EnvironmentProbe.dgh(-353882065), EnvironmentProbe.dgh(-353881135)), Me.Translate(EnvironmentProbe.dgh(-353881100), EnvironmentProbe.dgh(-353881206)))
        End Try
    End Sub

    ''' <summary>
    ''' Chooses the import route by extension: an upper-cased match with one fixed extension goes to
    ''' ImportFromFile. Anything else, including a name without an extension, goes to ImportFromXml.
    ''' </summary>
    Private Sub ImportButton_Click(sender As Object, e As EventArgs) Handles ImportButton.Click
        Dim fileName As String = String.Empty
        OpenFileDialog1.Filter = Me.Translate(EnvironmentProbe.dgh(-353881185), EnvironmentProbe.dgh(-353881280)) & EnvironmentProbe.dgh(-353881253)
        OpenFileDialog1.FileName = String.Empty
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            fileName = OpenFileDialog1.FileName
            Dim extension As String = Path.GetExtension(fileName)
            If extension.ToUpper() = EnvironmentProbe.dgh(-353916248) Then
                Me.ImportFromFile(fileName)
            Else
                ImportFromXml(fileName)
            End If
        End If
    End Sub

    Private Sub OpenFileDialog1_FileOk(sender As Object, e As CancelEventArgs) Handles OpenFileDialog1.FileOk

    End Sub

#End Region

#Region " Export "

    ''' <summary>
    ''' Checks every dimension name and closes the form on the first invalid one. The save dialog
    ''' opens only if workingTable has columns, and SaveFileDialog1_FileOk writes the file when the
    ''' user confirms a name.
    ''' </summary>
    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        Dim i As Integer
        Dim itemText As String

        For i = 0 To ListBox1.Items.Count - 1
            itemText = ListBox1.GetItemText(ListBox1.Items(i)).ToString()
            If mainForm.IsValidName(itemText) Then
                Continue For
            End If
            MessageBox.Show(EnvironmentProbe.dgh(-353874808) & itemText & EnvironmentProbe.dgh(-354083468))
            Close()
            Exit Sub
        Next

        If workingTable.Columns.Count > 0 Then
            SaveFileDialog1.ShowDialog()
        Else
            MessageBox.Show(Me, Me.Translate(EnvironmentProbe.dgh(-353881340), EnvironmentProbe.dgh(-353881311)), Me.Translate(EnvironmentProbe.dgh(-353874363), EnvironmentProbe.dgh(-353874331)))
        End If
    End Sub

    ''' <summary>
    ''' Writes one root element, then one element per workingTable column with the column name as an
    ''' attribute and one child for each non-empty value, in row order. A null encoding makes
    ''' XmlTextWriter write UTF-8. Any exception is reported in a message box.
    ''' </summary>
    Private Sub SaveFileDialog1_FileOk(sender As Object, e As CancelEventArgs) Handles SaveFileDialog1.FileOk
        Try
            Dim writer As XmlTextWriter = New XmlTextWriter(SaveFileDialog1.FileName, Nothing)
            Try
            writer.WriteStartDocument()
            writer.WriteWhitespace(EnvironmentProbe.dgh(-353954978))
            writer.WriteStartElement(EnvironmentProbe.dgh(-353877041))
            writer.WriteWhitespace(EnvironmentProbe.dgh(-353954978))

            ' The element and attribute names match those that ImportFromXml reads, so an exported
            ' file can be imported back.
            For Each column As DataColumn In workingTable.Columns
                writer.WriteWhitespace(EnvironmentProbe.dgh(-354029541))
                writer.WriteStartElement(EnvironmentProbe.dgh(-353918677))
                writer.WriteAttributeString(EnvironmentProbe.dgh(-354177701), column.ColumnName)
                writer.WriteWhitespace(EnvironmentProbe.dgh(-353954978))
                Dim written As Integer = 0
                For Each row As DataRow In workingTable.Rows
                    ' DBNull cells convert to String.Empty and are skipped. A value held by
                    ' several rows is written once for each row.
                    If row(column).ToString() IsNot Nothing AndAlso row(column).ToString() <> String.Empty Then
                        writer.WriteWhitespace(EnvironmentProbe.dgh(-353860093))
                        writer.WriteElementString(EnvironmentProbe.dgh(-354118817), row(column).ToString())
                        writer.WriteWhitespace(EnvironmentProbe.dgh(-353954978))
                        written += 1
                    End If
                Next
                writer.WriteWhitespace(EnvironmentProbe.dgh(-354029541))
                writer.WriteEndElement()
                writer.WriteWhitespace(EnvironmentProbe.dgh(-353954978))
            Next

            writer.WriteEndElement()
            writer.WriteWhitespace(EnvironmentProbe.dgh(-353954978))
            writer.WriteEndDocument()
            Finally
                ' Closing in Finally releases the file even when a write throws.
                writer.Close()
            End Try
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

#End Region

End Class
