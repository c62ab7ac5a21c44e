' Sets up this form on load in one of two modes, chosen by the shared IsAdvanced flag, resets
' shared state when the form closes, and can export the results grid to a text file. In the
' non-advanced path, load reads a row count, sizes the numeric inputs, loads page data, retries
' once in unverified mode when LastErrorCode is 2112, selects matching rows and runs a text
' search. The advanced path configures a different set of inputs and may read a companion text
' file into ExportBuffer. Both paths minimize MainWindow and maximize this form. State passes
' between handlers through shared members such as Labels, IsVerified, IsTrialMode, LastErrorCode
' and OutputPath2.
Imports System.IO
Imports System.Data.SqlClient
Imports AppUtilities

Partial Friend NotInheritable Class MainForm13
    Inherits System.Windows.Forms.Form

    Protected WithEvents ContentBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ActionButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonHide As System.Windows.Forms.Button
    Public WithEvents LabelHint As System.Windows.Forms.Label
    Friend Shadows WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextItemOne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextItemTwo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuCells As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents GridItemOne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridItemTwo As System.Windows.Forms.ToolStripMenuItem

#Region "VARIABLES"
#End Region


    ''' <summary>
    ''' The WS_EX_COMPOSITED extended style makes Windows paint the form and its child controls
    ''' double-buffered, which reduces flicker during the repeated layout passes in load.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim params As CreateParams = MyBase.CreateParams
            params.ExStyle = params.ExStyle Or &H2000000 'WS_EX_COMPOSITED
            Return params
        End Get
    End Property

    ''' <summary>
    ''' Clears IsVerified and the name held in Labels(10), so the load checks on those values see
    ''' them empty unless other code sets them again. In advanced mode the flag is only cleared, so
    ''' the next load takes the non-advanced path.
    ''' </summary>
    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        IsVerified = False
        Labels(10) = String.Empty
        If Not IsAdvanced Then
            Dim updateScript As String = ""
            RunConditionalUpdate(updateScript)
            updateScript = ""
            RunConditionalUpdate(updateScript)
            updateScript = ""
            RunConditionalUpdate(updateScript)
        Else
            IsAdvanced = False
        End If
    End Sub

    ''' <summary>
    ''' IsTrialMode is held False while the controls are configured and set True only after both
    ''' branches finish.
    ''' </summary>
    Private Sub HandleFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If IsAnimated Then
            ApplyDarkColorsRecursive(Me, HighlightColor, BorderColor)
            NotesBox.BackColor = Color.White
            SummaryBox.BackColor = Color.White
        End If
        ' The hosted TextBox is made multiline and moved to the top edge of its strip before the
        ' template text is placed in it.
        ContentBox.TextBox.Multiline = True
        ContentBox.TextBox.Location = New Point(ContentBox.TextBox.Location.X, 0)
        Dim GetWords11 As String = "WORDS_11_Interspace"
        Dim myInFile11 As String = String.Empty
        ' The text shown in ContentBox is read back from myInFile11 after BuildTemplate and is
        ' upper-cased.
        BuildTemplate(GetWords11, myInFile11, SearchKeyword)
        ContentBox.TextBox.Text = UCase(myInFile11)
        IsTrialMode = False
        Me.Icon = My.Forms.MainWindow.Icon
        VerifyLicenseState()
        If Not IsAdvanced Then
            Me.Text = Messages(1033) & Space(5) & UCase(Messages(324)) & " " & Space(5) & UCase(DomainName) & Space(5)
            HelpTips.SetToolTip(ApplyButton, Messages(902))
            HelpTips.SetToolTip(BrowseButton, Messages(1112))
            HelpTips.SetToolTip(SaveButton, Messages(1288) & "s")
            HelpTips.SetToolTip(CancelButton, Messages(185))
            FilterGroup.Text = Messages(319)
            ModeRadioFour.Text = UCase(Messages(801))
            ' Right(s, Len(s) - 1) drops the first character, so "xAbc" becomes "ABC". An empty
            ' message gives a length of -1, and Strings.Right then throws.
            NumbersCheck.Text = "" & UCase(Strings.Right(Messages(672), Len(Messages(672)) - 1))
            ModeRadioOne.Text = "" & UCase(Strings.Right(Messages(982), Len(Messages(982)) - 1))
            ModeGroup.Text = Messages(601)
            OptionsGroup.Text = Messages(317)
            ThirdGroup.Text = UCase(Messages(785))
            ' Left(s, Len(s) - 1) drops the last character, so "Title:" becomes "Title".
            TitleLabel.Text = Strings.Left(Messages(1160), Len(Messages(1160)) - 1)
            Cursor.Current = Cursors.WaitCursor
            FilterStringsButton.Text = Messages(1441)
            FilterStringsButton.Visible = True
            FilterStringsButton.Refresh()

            ' ModeRadioOne is chosen only when IsVerified is set and Labels(3) is non-empty. In
            ' every other case IsVerified is forced False and ModeRadioTwo is chosen.
            If IsVerified = True And Labels(3) <> String.Empty Then
                IsVerified = True
                ModeRadioTwo.Checked = False
                ModeRadioOne.Checked = True
            Else
                IsVerified = False
                ModeRadioTwo.Checked = True
                ModeRadioOne.Checked = False
            End If

            ' The stored row count is read only when ItemCount is below 1. CShort throws
            ' OverflowException if the value read is above 32767.
            If ItemCount < 1 Then
                CommandText = "READ_ROWTOP_FROM_INI_FILE"
                FileSizeBytes = 0
                ReadFirstLong(CommandText, FileSizeBytes)
                ItemCount = CShort(FileSizeBytes)
            End If
            ' With ItemCount 20 and LastErrorCode 8, _currentRow becomes 8. With LastErrorCode 30
            ' the count stays 20 and the code is kept, so it still reaches the 2112 check below.
            _currentRow = ItemCount
            ' A lower nonzero LastErrorCode caps the row count. It is then reset to 0, so the cap
            ' applies to this load only.
            If LastErrorCode > 0 And LastErrorCode < _currentRow Then
                _currentRow = LastErrorCode
                LastErrorCode = 0
            End If
            _baseLimit = 2000
            ' Maximum and Minimum are set before Value because NumericUpDown rejects a value
            ' outside its range. _currentRow must therefore be between 1 and 50, and BottomInput
            ' starts at 2000 within 1 to 2200.
            HeightInput.Maximum = 50
            HeightInput.Minimum = 1
            HeightInput.Value = _currentRow
            HeightInput.Increment = 1
            BottomInput.Maximum = _baseLimit + 200
            BottomInput.Minimum = 1
            BottomInput.Value = _baseLimit
            BottomInput.Increment = 10

            ' When a name is already held in Labels(10), the row-selection handler runs before the
            ' page data is loaded.
            If Labels(10) <> String.Empty Then
                OnRowSelected(Me, New EventArgs)
            End If
            LoadPageData()

            ' Code 2112 triggers a single reload in unverified mode. The code is cleared first, so
            ' this reload cannot repeat.
            If LastErrorCode = 2112 Then
                LastErrorCode = 0
                IsVerified = False
                ModeRadioTwo.Checked = True
                ModeRadioOne.Checked = False
                LoadPageData()
            End If
            SelectMatchingRows()

            ' The current name comes from Labels(10). Failing that, it is the first cell of the
            ' first HistoryGrid row, which needs at least one row in the grid.
            If Labels(10) <> String.Empty Then _currentName = Labels(10)
            If _currentName = String.Empty Then
                _currentName = HistoryGrid.Rows(0).Cells(0).Value.ToString
                Labels(10) = _currentName
            End If

            RunTextSearch()
            ' MainWindow is minimized and removed from the taskbar while this form is shown
            ' maximized. Layout is computed once before and once after maximizing again, so the
            ' last pass uses the final size.
            My.Forms.MainWindow.WindowState = FormWindowState.Minimized
            Me.WindowState = FormWindowState.Maximized
            My.Forms.MainWindow.ShowInTaskbar = False
            Me.Visible = True
            Me.ShowInTaskbar = True
            LayoutOnResize(Me, New EventArgs)
            Me.WindowState = FormWindowState.Maximized
            LayoutOnResize(Me, New EventArgs)
            Cursor.Current = Cursors.Default
            Me.Visible = True
        Else
            ' The advanced path sizes three other inputs, each starting at 3, and hides the
            ' controls used by the non-advanced path.
            DepthInput.Maximum = 5
            DepthInput.Minimum = 2
            DepthInput.Value = 3
            DepthInput.Increment = 1
            LimitInput.Maximum = 10
            LimitInput.Minimum = 1
            LimitInput.Value = 3
            LimitInput.Increment = 1
            TimeoutInput.Maximum = 10
            TimeoutInput.Minimum = 1
            TimeoutInput.Value = 3
            TimeoutInput.Increment = 1
            NotesBox.ForeColor = Color.Black
            EnabledRadio.Text = UCase(Messages(1667))
            DisabledRadio.Text = UCase(Messages(801))
            DisabledRadio.Checked = True
            NotesBox.ReadOnly = False
            PrintButton.Text = UCase(Messages(1492))
            ImportButton.Text = UCase(Messages(177))
            VersionLabel.Text = UCase(Messages(801))
            SubtitleLabel.Visible = False
            FilterStringsButton.Visible = False
            MainLayout.Visible = False
            SummaryBox.Visible = False
            ContentPanel.Visible = False
            ApplyCaptions()
            DeleteButton.Visible = True
            BrowseGroup.Visible = True
            FooterLabel.Text = "DRAW                                                                                  "
            FooterLabel.Refresh()
            Text = "SELECT DOCUMENT"
            ' When DomainName is set, the window caption shows it upper-cased in place of the
            ' generic prompt.
            If DomainName <> String.Empty Then Text = "GALLEFEN - chosen document: " & UCase(DomainName)
            If OutputPath2 <> String.Empty Then
                ' The companion file name replaces the last four characters of OutputPath2, so
                ' "book.doc" becomes "book_fmUc11.txt". A path shorter than four characters makes
                ' Strings.Left throw.
                Dim myFILE As String = Strings.Left(OutputPath2, Len(OutputPath2) - 4) & "_fmUc11.txt"
                If System.IO.File.Exists(myFILE) Then
                    Dim f1 As New System.IO.FileInfo(myFILE)
                    Dim fileSizeInBytes As Long = f1.Length
                    ' Only files larger than 100 bytes and smaller than 10,500,000 bytes are read,
                    ' as UTF-8. Other sizes clear ExportBuffer, and a missing file leaves its
                    ' previous contents in place.
                    If fileSizeInBytes < 10500000 And fileSizeInBytes > 100 Then
                        Using myStream = New StreamReader(myFILE, System.Text.Encoding.UTF8)
                            ExportBuffer = myStream.ReadToEnd
                        End Using
                    Else
                        ExportBuffer = String.Empty
                    End If
                End If
            End If
            DeleteButton.Text = Messages(1264)
            ' Word counting runs only when ExportBuffer holds text, whether read just now or left
            ' from earlier.
            If ExportBuffer <> String.Empty Then LoadDocumentAndCountWords(Me, New EventArgs)
            My.Forms.MainWindow.WindowState = FormWindowState.Minimized
            Me.WindowState = FormWindowState.Maximized
            My.Forms.MainWindow.ShowInTaskbar = False
            Me.Visible = True
            Me.ShowInTaskbar = True
            LayoutOnResize(Me, New EventArgs)
        End If

        IsTrialMode = True
        If OutputPath2 <> String.Empty Then
            ' The last three characters are replaced with "txt" and the result is upper-cased, so
            ' "book.doc" becomes "BOOK.TXT".
            Dim TitoloPathVoce1 As String = UCase(Strings.Left(OutputPath2, Len(OutputPath2) - 3) & "txt")
            ' The path is appended only while the caption still equals the bare padded text, so a
            ' second load does not append it twice.
            If NameBox.Text = "DRAW                                                                                  " Then
                NameBox.Text = "DRAW                                                                                  " & TitoloPathVoce1
                NameBox.Refresh()
            End If
            If FooterLabel.Text = "DRAW                                                                                  " Then
                FooterLabel.Text = "DRAW                                                                                  " & TitoloPathVoce1
                NameBox.Refresh()
            End If
            Dim tableName As String = ""
            ' ModeRadioOne is disabled when TableExists reports that the table is absent.
            If Not TableExists(tableName) Then
                ModeRadioOne.Enabled = False
            End If
        End If
        HelpTips.SetToolTip(ExportButton, Messages(891))
        HelpTips.SetToolTip(RefreshButton, Messages(1112))
        HelpTips.SetToolTip(PurgeButton, Messages(1288) & "")
        ' Both context menus need at least two items, because the captions are set by index.
        ContextMenu.Items(0).Text = Messages(1737)
        ContextMenu.Items(1).Text = Messages(1736)
        ContextMenuCells.Items(0).Text = Messages(1735)
        ContextMenuCells.Items(1).Text = Messages(1734)
        ' Load ends with MainWindow minimized but visible in the taskbar again.
        My.Forms.MainWindow.WindowState = FormWindowState.Minimized
        My.Forms.MainWindow.ShowInTaskbar = True
    End Sub

    ''' <summary>
    ''' Sets fixed captions for FileTypeCode values 1 to 4. Any other value leaves the existing
    ''' captions unchanged.
    ''' </summary>
    Private Sub ApplyCaptions()

        Select Case FileTypeCode
            Case 1
                SearchLabel.Text = "Ceco"
                NoteLabel.Text = "Oggi"
                AutoSaveCheck.Text = "Ancora"
                ColumnsButton.Text = "OK"
                UpButton.Text = "Lista Delle Lezioni"
                RemoveButton.Text = "Scheda Delle Lezioni"
                AddButton.Text = "Voce Di Filtro"
                BrowseGroup.Text = UCase("Lista Dei Pos")
                RetryGroup.Text = "Esempi Delle Frasi"
                DetailLabel.Text = "Categorie Per La Lezione"
                CategoryButton.Text = "VoceDiCategoria"
            Case 2
                SearchLabel.Text = "Pañino"
                NoteLabel.Text = "Diario"
                AutoSaveCheck.Text = "Actualiza"
                ColumnsButton.Text = "1x1"
                UpButton.Text = "Vocabularios De proyecto"
                RemoveButton.Text = "Ficha De Vocabulario"
                AddButton.Text = "Elemento De filtro"
                BrowseGroup.Text = UCase("Lista De pos")
                RetryGroup.Text = "Ejemplos De Frases"
                DetailLabel.Text = "Categorias Del Vocabulario"
                CategoryButton.Text = "ElementoCategoria"
            Case 3
                SearchLabel.Text = "Image"
                NoteLabel.Text = "LawNO"
                AutoSaveCheck.Text = "Modernize"
                ColumnsButton.Text = "Image"
                UpButton.Text = "Methodology"
                RemoveButton.Text = "Lexeme"
                AddButton.Text = "Filter element"
                BrowseGroup.Text = UCase("Pos_List")
                RetryGroup.Text = "From_sent"
                DetailLabel.Text = "Thesaurus"
                CategoryButton.Text = "Categor_el"
            Case 4
                SearchLabel.Text = "Image"
                NoteLabel.Text = "LawNO"
                AutoSaveCheck.Text = "Language"
                ColumnsButton.Text = "Image"
                UpButton.Text = "Methodology"
                RemoveButton.Text = "Lexeme"
                AddButton.Text = "Filter element"
                BrowseGroup.Text = UCase("Pos_List")
                RetryGroup.Text = "From_sent"
                DetailLabel.Text = "Thesaurus"
                CategoryButton.Text = "Categorise_element"
        End Select
    End Sub

    ''' <summary>
    ''' Runs after the closing handler. MainWindow returns to the taskbar unless IsUpdateAvailable
    ''' is set, and if MainWindow is visible, IsTrialMode is set True and MainWindow is shown.
    ''' </summary>
    Private Sub HandleFormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Cursor.Current = Cursors.Default
        MyBase.Dispose()
        If IsAdvanced Then
            My.Forms.MainWindow.Visible = True
            My.Forms.MainWindow.ShowInTaskbar = True
        End If
        If Not IsUpdateAvailable Then My.Forms.MainWindow.ShowInTaskbar = True
        If My.Forms.MainWindow.Visible Then
            IsTrialMode = True
            My.Forms.MainWindow.Visible = True
            My.Forms.MainWindow.Show()
        End If
    End Sub

    ''' <summary>
    ''' The report is named after Labels(10) and offered as "Interspace_table_&lt;name&gt;.txt" in
    ''' DataFolderPath. Cancelling the dialog, or returning an empty name, exits before any file is
    ''' written.
    ''' </summary>
    Private Sub ExportReport()

        Cursor.Current = Cursors.WaitCursor

        _reportName = Labels(10)
        FileClose(3)
        _defaultFileName = "Interspace_table_" & _reportName & ".txt"
        Dim sfd As New SaveFileDialog()
        sfd.FileName = _defaultFileName
        sfd.Filter = "Text Documents (*.txt)|*.txt"
        sfd.Title = "Save as.."
        sfd.InitialDirectory = DataFolderPath
        If sfd.ShowDialog() <> Windows.Forms.DialogResult.OK Or sfd.FileName = String.Empty Then Return
        TopMost = False

        Try
            Dim fileToErase As String = sfd.FileName
            ' The chosen file is deleted before the writer opens it in append mode, so the report
            ' always starts from an empty file.
            DeleteFileIfExists(fileToErase)
            Using strWr1 As StreamWriter = New StreamWriter(sfd.FileName, True)
                strWr1.WriteLine("--" & vbCrLf)
                strWr1.WriteLine("Gallefen ver. 5 - association of words" & _defaultFileName & vbCrLf)
                strWr1.WriteLine(String.Empty)
                strWr1.WriteLine(String.Empty)
                strWr1.WriteLine("  Date : " & CStr(Today) & "  -   Time: " & CStr(TimeOfDay))
                strWr1.WriteLine("--" & vbCrLf)
                strWr1.WriteLine("--    LEXICON AS STRING OF CHARS*LEMMAS: " & UCase(": << " & Labels(10) & " >>: "))
                strWr1.WriteLine("--" & vbCrLf)
                strWr1.WriteLine("--" & vbCrLf)
                strWr1.WriteLine(New String("-"c, 80))
                strWr1.WriteLine("--" & vbCrLf)
                strWr1.WriteLine("--" & vbCrLf)

                ' The value in column 3 of each results row is the Doc_Categ key. Its positions
                ' are fetched in ascending order and copied into arr_myPos so they can be read
                ' back by index.
                For _rowIndex = 0 To ResultsGrid.RowCount - 1

                    Dim MyWord As String = CStr(ResultsGrid.Rows(_rowIndex).Cells(3).Value)
                    CommandText = "SELECT Position FROM Expressions WHERE Doc_Categ = @DocCateg ORDER BY Position"
                    Dim arr_myPos As New ArrayList
                    Dim da As New SqlDataAdapter(CommandText, Connection)
                    da.SelectCommand.Parameters.AddWithValue("@DocCateg", MyWord)
                    Dim dt As New DataTable
                    da.Fill(dt)
                    For Each row As System.Data.DataRow In dt.Rows
                        arr_myPos.Add(row)
                    Next
                    da.Dispose()
                    Dim myRows As Integer = dt.Rows.Count
                    CommandText = "SELECT * FROM Expressions"
                    TotalBytes = 0
                    ExecuteScalarInt(CommandText, TotalBytes)
                    Dim myROWSexpr As Integer = CInt(TotalBytes)
                    ' The position lines are written only when the count returned for the
                    ' Expressions query is above 1. Each entry prints the first field of the
                    ' stored row.
                    If myROWSexpr > 1 Then
                        strWr1.WriteLine("-- Frequency in the whole text = ")
                        For _columnIndex = 0 To myRows - 1
                            strWr1.WriteLine("-- at position   = " & Trim(arr_myPos.Item(_columnIndex).Item(0).ToString) & "")
                        Next

                    End If
                    strWr1.WriteLine("--" & vbCrLf)
                    ' Columns 0, 1 and 2 are joined as "a: << b >>: c" and passed through
                    ' CleanText before being written.
                    _lineBuffer = ResultsGrid.Rows(_rowIndex).Cells(0).Value.ToString
                    _lineBuffer = _lineBuffer & ": << " & ResultsGrid.Rows(_rowIndex).Cells(1).Value.ToString & " >>: "
                    _lineBuffer = _lineBuffer & ResultsGrid.Rows(_rowIndex).Cells(2).Value.ToString
                    CleanText(_lineBuffer)
                    strWr1.WriteLine(_lineBuffer)
                    strWr1.WriteLine("--" & vbCrLf)
                    strWr1.WriteLine("--" & vbCrLf)
                Next
                FileClose(3)
                strWr1.Close()
            End Using
            MessageBox.Show(Messages(1709))

        Catch ex As Exception
            MessageBox.Show(ex.Message())
            Exit Sub
        End Try
        ' The saved file is opened only after a successful write. On an exception the message is
        ' shown and the method exits first.
        Process.Start(sfd.FileName)
    End Sub

    ''' <summary>
    ''' Closing here raises FormClosing and then FormClosed, so the reset and restore logic above
    ''' runs.
    ''' </summary>
    Private Sub HandleCloseClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        Close()
    End Sub

    ''' <summary>
    ''' Opens the help topic under the fixed key "READ_VOC_STRING", with this form passed to
    ''' ShowHelpTopic.
    ''' </summary>
    Private Sub HandleHelpRequest(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Dim myTab As String = "READ_VOC_STRING"
        Dim thisForm As Form = Me
        ShowHelpTopic(myTab, thisForm)
    End Sub

End Class
