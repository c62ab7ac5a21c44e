' Imports text into the owning form's records as "variable" entries, either from files, from a
' downloaded URL, or as blank rows. Button3_Click turns each chosen .doc/.docx, .pdf, .rtf or .txt
' file into plain text, and Button5_Click takes text downloaded by btnpast. Both pass it to
' PutVariable. PutVariable adds one RecordsTable row and one PendingItems entry per call, first
' creating a variable column when DetailGrid row 0 has none. That column creation sets
' NavigationMode, which the callers then use to select the new row's cell. EnableOpt and
' DisableOpt switch the form between the URL-text state and the normal state.
Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports System.Text
Imports Code7248.word_reader
Imports SautinSoft
Imports Syncfusion.DocIO.DLS
Imports Syncfusion.Licensing

Public NotInheritable Class TextImportForm

    ''' <summary>
    ''' Owning form whose RecordsTable, grids, PendingItems and NavigationMode every handler reads
    ''' and writes; it is set once in the constructor.
    ''' </summary>
    Private mainForm As MainForm3

    ''' <summary>
    ''' Stores the owning form, then sets the captions through TradThis so each falls back to its
    ''' English default when the resource lookup throws.
    ''' </summary>
    Sub New(ByVal var As MainForm3)

        ' This call is required by the designer.
        InitializeComponent()
        mainForm = var

        Me.Text = TradThis("Variables_caricamento", "Handling of variables - Use: 'Add a Column' option")
        Button3.Text = TradThis("Variables_btn_paste", "Paste")
        Button1.Text = TradThis("Variables_Panel2", "Do you want to add more columns?")
        Label1.Text = TradThis("Variables_Label_1", "Paste data into text field")
        Label2.Text = TradThis("Variables_Label_2", "Data")
        btnconferma.Text = TradThis("Variables_BTN_conferma", "Confirm")
        btnClearText.Text = TradThis("Variables_btn_CopyFromUrl", "Confirm")
        btnCopyFromUrl.Text = TradThis("Variables_btn_Delete", "Delete")

    End Sub

    ''' <summary>
    ''' Looks the key up in AppUtilities.Resources for the current culture; any exception from the
    ''' lookup returns defaultText instead.
    ''' </summary>
    Private Function TradThis(ByVal key As String, ByVal defaultText As String) As String

        Dim result As String

        Try
            result = AppUtilities.Resources.GetString(key, AppUtilities.CurrentCulture)
        Catch ex As Exception
            result = defaultText
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Appends one blank record only when VariablesGrid has a column, then scrolls to it and
    ''' selects its cell in the NavigationMode column, or in column 1 when NavigationMode is -1.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim i As Integer

        If mainForm.VariablesGrid.Columns.Count > 0 Then

            Dim rw As DataRow = mainForm.RecordsTable.NewRow

            For i = 0 To rw.ItemArray.Length - 1
                rw.ItemArray(i) = String.Empty
            Next

            ' PutVariable adds one PendingItems entry per row it adds; an empty entry is added
            ' here only once NavigationMode holds a column index.
            If mainForm.NavigationMode > -1 Then
                mainForm.PendingItems.Add(String.Empty)
            End If

            mainForm.RecordsTable.Rows.Add(rw)
            mainForm.VariablesGrid.Refresh()

            ' The new row is the last grid row, RowCount - 1; its column 0 value is set True and
            ' every other cell is set to an empty string.
            mainForm.VariablesGrid(0, mainForm.VariablesGrid.RowCount - 1).Value = True
            For k As Integer = 1 To mainForm.VariablesGrid.ColumnCount - 1

                mainForm.VariablesGrid(k, mainForm.VariablesGrid.RowCount - 1).Value = String.Empty

            Next

            mainForm.CloseButton.Enabled = True

            mainForm.VariablesGrid.ClearSelection()
            mainForm.VariablesGrid.FirstDisplayedScrollingRowIndex = mainForm.VariablesGrid.RowCount - 1

            If mainForm.NavigationMode > -1 Then
                mainForm.VariablesGrid(mainForm.NavigationMode, mainForm.VariablesGrid.RowCount - 1).Selected = True
                mainForm.VariablesGrid.CurrentCell = mainForm.VariablesGrid.Rows(mainForm.VariablesGrid.RowCount - 1).Cells(mainForm.NavigationMode)
            Else
                mainForm.VariablesGrid(1, mainForm.VariablesGrid.RowCount - 1).Selected = True
                mainForm.VariablesGrid.CurrentCell = mainForm.VariablesGrid.Rows(mainForm.VariablesGrid.RowCount - 1).Cells(1)
            End If

            ' Clearing both list selections, FilterList's data source and NameTextBox leaves no
            ' earlier item shown for the new blank row.
            mainForm.VariablesList.SelectedIndex = -1

            mainForm.FilterList.SelectedIndex = -1

            mainForm.FilterList.DataSource = Nothing

            mainForm.NameTextBox.Text = String.Empty

        End If

    End Sub


    ''' <summary>
    ''' Adds SelectedIndex + 1 blank rows without scrolling or selecting any of them. The form
    ''' closes afterwards even when VariablesGrid has no columns and no row was added.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Dim i, q As Integer

        ' SelectedIndex -1 means no count was chosen; the red background marks the box and nothing
        ' is added.
        If ComboBox1.SelectedIndex < 0 Then
            ComboBox1.BackColor = Color.Red
            Exit Sub
        End If

        ' ComboBox1 lists "1" to "20", so index 4 adds 5 rows. As in Button1, an empty
        ' PendingItems entry is added per row while a variable column exists.
        For q = 0 To ComboBox1.SelectedIndex


            If mainForm.VariablesGrid.Columns.Count > 0 Then

                Dim rw As DataRow = mainForm.RecordsTable.NewRow

                For i = 0 To rw.ItemArray.Length - 1
                    rw.ItemArray(i) = String.Empty
                Next

                If mainForm.NavigationMode > -1 Then
                    mainForm.PendingItems.Add(String.Empty)
                End If

                mainForm.RecordsTable.Rows.Add(rw)
                mainForm.VariablesGrid.Refresh()

                mainForm.VariablesGrid(0, mainForm.VariablesGrid.RowCount - 1).Value = True
                For k As Integer = 1 To mainForm.VariablesGrid.ColumnCount - 1

                    mainForm.VariablesGrid(k, mainForm.VariablesGrid.RowCount - 1).Value = String.Empty

                Next

                mainForm.CloseButton.Enabled = True

            End If
        Next

        Me.Close()

    End Sub


    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles btnconferma.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Imports each chosen file as one variable row. Files whose text is empty or has an unhandled
    ''' extension are skipped, and files containing NUL characters are reported and not imported.
    ''' Afterwards, when at least one file was added, the last row is selected and its full text is
    ''' shown.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        Dim d As String = Nothing

        Dim upd As Boolean = False

        ' The localized text filter is followed by an all-files option; files with other
        ' extensions match no branch below, keep an empty d and are skipped.
        OpenFileDialog1.Filter = TradThis("opf_variables", "File just text (*.txt,*.rtf)|*.txt;*.rtf") & "|All files (*.*)|*.*"

        OpenFileDialog1.FileName = String.Empty

        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor
        Dim r As TextExtractor

        d = String.Empty
        Dim estensi As String = String.Empty
        Dim arrFiles = OpenFileDialog1.FileNames

        Dim arr As TextReader


        For Each singlefile As String In arrFiles

            Dim acontenuto As String = String.Empty
            ' Resetting d for each file means a file that fails to read yields empty text and is
            ' skipped, rather than reusing the previous file's text.
            d = String.Empty

            estensi = Path.GetExtension(singlefile)

            ' Comparing upper-cased extensions makes the match case-insensitive, so "Report.DocX"
            ' takes the Word branch.
            If estensi.ToUpper = ".DOC" OrElse estensi.ToUpper = ".DOCX" Then

                ' Syncfusion's WordDocument is tried first and TextExtractor only after it throws;
                ' if both fail, the error is shown and d stays empty.
                Try
                    Using document As New WordDocument(singlefile)
                        d = document.GetText
                    End Using
                Catch ex As Exception
                    Try
                        r = New TextExtractor(singlefile)
                        d = r.ExtractText
                    Catch ee As Exception
                        MessageBox.Show(singlefile & ControlChars.NewLine & TradThis("cannot_open_file", "Cannot open the file") & ControlChars.NewLine & ee.Message)
                    End Try
                End Try

            ElseIf estensi.ToUpper = ".PDF" Then

                ' Zero pages or an empty ToText result both leave d empty; ClosePdf in Finally
                ' runs whether reading succeeded or threw.
                Dim doc5 As New PdfFocus
                doc5.Serial = "YOUR-PDFFOCUS-SERIAL"

                Try
                    doc5.OpenPdf(singlefile)

                    If doc5.PageCount > 0 Then

                        acontenuto = doc5.ToText()

                        If acontenuto = String.Empty Then
                            MsgBox("Error in read text")
                            d = String.Empty
                        Else

                            d = acontenuto
                        End If

                    Else

                        d = String.Empty

                    End If
                Catch ex As Exception
                    MessageBox.Show(singlefile & ControlChars.NewLine & TradThis("cannot_open_file", "Cannot open the file") & ControlChars.NewLine & ex.Message)
                    d = String.Empty
                Finally
                    doc5.ClosePdf()
                End Try

            ElseIf estensi.ToUpper = ".RTF" Then

                ' A RichTextBox converts the RTF markup: assigning Rtf parses it and Text returns
                ' the plain text. Any failure silently leaves d empty.
                Dim Read As New System.Windows.Forms.RichTextBox
                Try
                    Dim by As String = System.IO.File.ReadAllText(singlefile)
                    Read.Rtf = by
                    d = Read.Text

                Catch
                    d = String.Empty
                End Try


            ElseIf estensi.ToUpper = ".TXT" Then

                ' Text files are read with the system default ANSI encoding unless a byte order
                ' mark in the file indicates another.
                arr = New StreamReader(singlefile, System.Text.Encoding.Default)
                d = arr.ReadToEnd
                arr.Close()

            End If

            ' A NUL character means binary content was read as text, so the file is reported
            ' instead of imported.
            If d.IndexOf(ChrW(0)) > -1 Then
                MessageBox.Show("File " & singlefile & ControlChars.NewLine &
                                TradThis("not_is_file_txt", ChrW(34) & " not in text format, but in .doc format."))
            ElseIf d = String.Empty Then
                Continue For
            Else
                PutVariable(d)

                ' upd records that at least one file reached PutVariable; only then is the final
                ' selection update run.
                upd = True
            End If

            ' Runs for every file not skipped by Continue For, including files rejected for
            ' containing NUL.
            mainForm.CloseButton.Enabled = True

        Next

        Cursor.Current = Cursors.Default

        If upd = True Then

            mainForm.VariablesGrid.ClearSelection()
            mainForm.VariablesGrid.FirstDisplayedScrollingRowIndex = mainForm.VariablesGrid.RowCount - 1
            ' NavigationMode is used as a column index here; PutVariable sets it when it creates
            ' the variable column.
            mainForm.VariablesGrid(mainForm.NavigationMode, mainForm.VariablesGrid.RowCount - 1).Selected = True

            mainForm.VariablesGrid.CurrentCell = mainForm.VariablesGrid.Rows(mainForm.VariablesGrid.RowCount - 1).Cells(mainForm.NavigationMode)

            mainForm.VariablesList.SelectedIndex = -1

            mainForm.FilterList.SelectedIndex = -1

            mainForm.FilterList.DataSource = Nothing

            ' PendingItems holds the full text, while the grid cell may hold a 200-character
            ' truncation.
            mainForm.NameTextBox.Text = mainForm.PendingItems(mainForm.PendingItems.Count - 1)

        End If

    End Sub


    ''' <summary>
    ''' Checks only the first 1000 characters, split on spaces, common punctuation, tabs and line
    ''' breaks. The first token longer than 50 characters is shown in a message, and d is emptied
    ''' through ByRef.
    ''' </summary>
    Private Sub CheckTermsLength(ByRef d As String)

        Dim testo As String = Strings.Left(d, 1000)

        Dim CBar As New Dictionary(Of String(), Integer)(New AppUtilities.ArrayComparer(Of String))

        Dim str() As String = testo.Split((" .,;:!?" & vbTab & vbCrLf).ToCharArray, StringSplitOptions.RemoveEmptyEntries)

        Try
            For b As Integer = 0 To str.Length - 1

                If Len(str(b)) > 50 Then

                    MsgBox("The unit of terms <" & str(b) & "> " & vbNewLine & "cannot exceed 50 characters",
                           MsgBoxStyle.Information, AppUtilities.Messages(434))
                    d = String.Empty
                    Exit Sub

                End If


            Next


        Catch ex As Exception

            MessageBox.Show(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Adds one record holding the text to the variable column, creating that column first when
    ''' DetailGrid row 0 has no cell valued exactly "variable". Either way, the full text is
    ''' appended to PendingItems.
    ''' </summary>
    Private Sub PutVariable(ByVal texts As String)

        Dim idx_row As Integer = -1
        Dim b, c, d As Integer
        Dim colnt As Integer

        ' When several cells in row 0 hold "variable", the last one wins.
        For d = 0 To mainForm.DetailGrid.Columns.Count - 1
            If mainForm.DetailGrid.Rows(0).Cells(d).Value IsNot Nothing AndAlso (mainForm.DetailGrid.Rows(0).Cells(d).Value.ToString = "variable") Then
                idx_row = d
            End If
        Next


        If idx_row > -1 Then  ' Exist column for variable

            Dim rwv As DataRow = mainForm.RecordsTable.NewRow()

            If texts.Length < 200 Then
                ' The record column used is one left of the detail column found. Text under 200
                ' characters has its line feeds turned into spaces. Longer text is cut to 197
                ' characters plus "...", so 250 characters become 200, with line feeds and
                ' carriage returns turned into spaces.
                rwv(idx_row - 1) = texts.Replace(ChrW(10), " ").Replace(ChrW(&H17), String.Empty)
            Else
                rwv(idx_row - 1) = String.Concat(texts.Substring(0, 197).Replace(ChrW(10), " ").Replace(ChrW(13), " "), "...")
            End If

            mainForm.RecordsTable.Rows.Add(rwv)
            mainForm.VariablesGrid(0, mainForm.VariablesGrid.RowCount - 1).Value = True

            mainForm.PendingItems.Add(texts)

        Else

            ' No variable column exists yet: a combo column preset to "variable" is added to
            ' DetailGrid. _pendingRowIndex is set to the column before it and NavigationMode to
            ' the new column.
            Dim colvar As New DataGridViewComboBoxColumn
            colvar.Items.AddRange({"Variable", "variable", "Text", "Word"})
            mainForm.DetailGrid.Columns.Add(colvar)

            mainForm.DetailGrid.Rows(0).Cells(mainForm.DetailGrid.Columns.Count - 1).Value = "variable"

            mainForm._pendingRowIndex = mainForm.DetailGrid.Columns.Count - 2
            mainForm.NavigationMode = mainForm.DetailGrid.Columns.Count - 1

            Dim nidx As String = "Column "

            Dim numero As Integer = 0
            ' The new name uses one more than the number of the last RecordsTable column, in
            ' column order, named "Column 0" to "Column 19". With "Column 1" and "Column 2" it
            ' becomes "Column 3"; with no such column it becomes "Column 1".
            For c = 0 To mainForm.RecordsTable.Columns.Count - 1
                For colnt = 0 To 19  ' non posso settare oltre 20 colonne

                    If mainForm.RecordsTable.Columns(c).ColumnName = "Column " & colnt.ToString Then
                        numero = colnt
                    End If
                Next
            Next

            numero = numero + 1
            nidx = nidx & numero.ToString

            Dim ColumnEntr As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()

            mainForm.ResultsGrid.Columns.Add(ColumnEntr)


            ' The column 0 values of all grid rows are saved before the DataTable gains a column
            ' and written back after the refresh, so each row keeps its checked state.
            Dim tmChk(mainForm.VariablesGrid.RowCount - 1) As Boolean

            For b = 0 To mainForm.VariablesGrid.RowCount - 1

                tmChk(b) = CBool(mainForm.VariablesGrid(0, b).Value)

            Next

            mainForm.RecordsTable.Columns.Add(nidx, GetType(String))

            mainForm.VariablesGrid.Refresh()


            ' The newly added last grid column cannot be sorted by clicking its header.
            mainForm.VariablesGrid.Columns(mainForm.VariablesGrid.Columns.Count - 1).SortMode = DataGridViewColumnSortMode.NotSortable

            For b = 0 To mainForm.VariablesGrid.RowCount - 1

                mainForm.VariablesGrid(0, b).Value = tmChk(b)

            Next

            mainForm.TruncateColumnText(mainForm._pendingRowIndex)

            Dim rw As DataRow = mainForm.RecordsTable.NewRow

            If texts.Length < 200 Then
                ' The value goes into the RecordsTable column just added, using the same
                ' 200-character rule but with no line-break replacement.
                rw(mainForm.RecordsTable.Columns.Count - 1) = texts
            Else
                rw(mainForm.RecordsTable.Columns.Count - 1) = String.Concat(texts.Substring(0, 197), "...")
            End If

            mainForm.PendingItems.Add(texts)

            mainForm.RecordsTable.Rows.Add(rw)
            mainForm.VariablesGrid(0, mainForm.VariablesGrid.RowCount - 1).Value = True

        End If


    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Enables the text box and its two buttons, then downloads the URL into them.
    ''' </summary>
    Private Sub rifiuta_Click(sender As Object, e As EventArgs) Handles btnPaste.Click
        RichTextBox1.Enabled = True
        btnClearText.Enabled = True
        btnCopyFromUrl.Enabled = True
        btnpast()

    End Sub

    Private Sub btnpast()


        Try

            Cursor.Current = Cursors.WaitCursor

            If TxtUrl.Text.Trim <> String.Empty Then

                TxtUrl.Text = TxtUrl.Text.Trim

                Dim client As New WebClient()

                Dim databy As Byte()

                If TxtUrl.Text.ToUpper.IndexOf("HTTP://") > -1 OrElse TxtUrl.Text.ToUpper.IndexOf("HTTPS://") > -1 Then
                    databy = client.DownloadData(TxtUrl.Text)
                Else
                    databy = client.DownloadData("HTTP://" & TxtUrl.Text)
                End If

                Dim text As String = Encoding.UTF8.GetString(databy)
                Dim copyFrom As String = HtmlEntityDecoder.DecodeEntities(text)
                If copyFrom.Trim <> String.Empty Then
                    Me.Width = WidePanel.Width
                    RichTextBox1.Text = copyFrom
                    EnableOpt()
                End If

            Else
                MessageBox.Show(TradThis("No_valid_url", "No valid url"))
            End If
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show(TradThis("Error_loading_text", "Error loading text"))
        End Try

    End Sub

    ''' <summary>
    ''' Discards the downloaded text, narrows the form and re-enables the inputs. btnPaste is
    ''' enabled here because DisableOpt leaves it unchanged.
    ''' </summary>
    Private Sub Button4_Click_1(sender As Object, e As EventArgs) Handles btnCopyFromUrl.Click
        Me.Width = NarrowPanel.Width
        RichTextBox1.Text = String.Empty
        DisableOpt()
        btnPaste.Enabled = True
    End Sub


    ''' <summary>
    ''' Confirms the downloaded text. The first 200 characters are split on whitespace only, and a
    ''' token over 50 characters clears the text and stops. Otherwise the whole text becomes one
    ''' variable row, that row is selected and the form closes.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles btnClearText.Click


        If RichTextBox1.Text = String.Empty Then
            Exit Sub
        End If

        Dim str() As String
        Dim b As Integer

        Dim testo As String = Strings.Left(RichTextBox1.Text, 200)

        Dim CBar As New Dictionary(Of String(), Integer)(New AppUtilities.ArrayComparer(Of String))

        str = testo.Split((" " & vbTab & vbCrLf).ToCharArray, StringSplitOptions.RemoveEmptyEntries)


        Try
            For b = 0 To str.Length - 1

                If Len(str(b)) > 50 Then

                    MsgBox("The unit of terms <" & str(b) & "> " & vbNewLine & "cannot exceed 50 characters",
                           MsgBoxStyle.Information, AppUtilities.Messages(434))
                    RichTextBox1.Text = String.Empty
                    Exit Sub

                End If

            Next
        Catch ex As Exception

            MessageBox.Show(ex.Message)

        End Try

        PutVariable(RichTextBox1.Text)

        Me.Width = NarrowPanel.Width

        RichTextBox1.Text = String.Empty

        mainForm.CloseButton.Enabled = True

        mainForm.VariablesGrid.ClearSelection()
        mainForm.VariablesGrid.FirstDisplayedScrollingRowIndex = mainForm.VariablesGrid.RowCount - 1
        mainForm.VariablesGrid(mainForm.NavigationMode, mainForm.VariablesGrid.RowCount - 1).Selected = True

        mainForm.VariablesGrid.CurrentCell = mainForm.VariablesGrid.Rows(mainForm.VariablesGrid.RowCount - 1).Cells(mainForm.NavigationMode)


        mainForm.VariablesList.SelectedIndex = -1

        mainForm.FilterList.SelectedIndex = -1

        mainForm.FilterList.DataSource = Nothing

        ' Shows the full text just passed to PutVariable, which is the last PendingItems entry.
        mainForm.NameTextBox.Text = mainForm.PendingItems(mainForm.PendingItems.Count - 1)


        Me.Close()

    End Sub

    ''' <summary>
    ''' Locks every other input while downloaded text is shown, leaving only RichTextBox1 and its
    ''' two buttons usable.
    ''' </summary>
    Private Sub EnableOpt()
        Button1.Enabled = False
        Button2.Enabled = False
        Button3.Enabled = False
        btnconferma.Enabled = False
        btnPaste.Enabled = False
        ComboBox1.Enabled = False
        TxtUrl.Enabled = False
        btnDelete.Enabled = False

    End Sub

    ''' <summary>
    ''' Re-enables the inputs that EnableOpt locks except btnPaste, whose state follows TxtUrl
    ''' through txtprr_TextChanged.
    ''' </summary>
    Private Sub DisableOpt()
        Button1.Enabled = True
        Button2.Enabled = True
        Button3.Enabled = True
        btnconferma.Enabled = True
        ComboBox1.Enabled = True
        TxtUrl.Enabled = True
        btnDelete.Enabled = True

    End Sub

    ''' <summary>
    ''' Registers the Syncfusion license needed by WordDocument, reuses the main form's icon and
    ''' passes the primary screen's height and width to FormScaler.
    ''' </summary>
    Private Sub TextImportForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        SyncfusionLicenseProvider.RegisterLicense("YOUR-SYNCFUSION-LICENSE-KEY")
        Me.Icon = My.Forms.MainForm.Icon

        Dim screenWidth As Integer = Screen.PrimaryScreen.Bounds.Width
        Dim screenHeight As Integer = Screen.PrimaryScreen.Bounds.Height

        Dim scaler As New FormScaler()
        scaler.ScaleForm(Me, screenHeight, screenWidth)

    End Sub

    Private Sub Form_shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        ' If TxtUrl held text, clearing it raises TextChanged, which disables btnPaste.
        DisableOpt()
        TxtUrl.Text = String.Empty
        RichTextBox1.Text = String.Empty

    End Sub

    ''' <summary>
    ''' Copies clipboard text into the URL box; a clipboard without text leaves the box unchanged.
    ''' </summary>
    Private Sub Btnpasteinc_Click(sender As Object, e As EventArgs) Handles btnDelete.Click

        Dim iData As IDataObject = Clipboard.GetDataObject()

        If iData.GetDataPresent(DataFormats.Text) Then
            TxtUrl.Text = DirectCast(iData.GetData(DataFormats.Text), String)
        End If
    End Sub


    ''' <summary>
    ''' btnPaste is usable only while the URL box holds non-whitespace text.
    ''' </summary>
    Private Sub txtprr_TextChanged(sender As Object, e As EventArgs) Handles TxtUrl.TextChanged

        ' If text changed then

        If TxtUrl.Text.Trim.Length > 0 Then

            btnPaste.Enabled = True

        Else
            btnPaste.Enabled = False

        End If

    End Sub


    Private Sub OpenFileDialog1_FileOk(sender As Object, e As CancelEventArgs) Handles OpenFileDialog1.FileOk


    End Sub


    ''' <summary>
    ''' Enter runs the same download as btnPaste, but without first enabling RichTextBox1 and its
    ''' buttons as rifiuta_Click does.
    ''' </summary>
    Private Sub TxtUrl_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtUrl.KeyDown

        If e.KeyCode = Keys.Enter Then

            btnpast()

        End If

    End Sub

End Class
