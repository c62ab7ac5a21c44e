' Drives the whole life of a form that opens over MainWindow: loading, resizing, closing and
' closed. On load it captions and tooltips its controls from the Messages table and fixed strings,
' reads a view mode into ColumnMode and uses it to choose list or grid presentation, running table
' updates and filling DataGrid from the database where needed. It then fills count labels, adds a
' checkbox column to MainGrid, hides MainWindow and shows itself maximized. IsTrialMode gates
' ArrangeLayout, so resize events only lay out the form while that flag is True. On closing it
' refreshes DataGrid, restores MainWindow's loader controls and may cancel the close or write a
' report depending on the selected page and LastErrorCode; once closed it disposes itself and
' brings MainWindow back.
Partial Friend NotInheritable Class MainForm7
    Inherits System.Windows.Forms.Form

    'TITLES OF DATA VARIABLES 
    '====================================================================================================================================

    ''' <summary>
    ''' Runs once, when the form is loaded on opening.
    ''' </summary>
    Private Sub HandleLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The license state is checked before any control is touched; nothing later in this method
        ' reads a result from it.
        Call VerifyLicenseState()
        ' Both are scratch variables; tableName is reassigned several times below for different
        ' existence checks.
        Dim tipText, tableName As String
        ' When IsAnimated is set, the whole control tree takes HighlightColor and BorderColor, and
        ' every later ForeColor change on the two mode options is guarded by Not IsAnimated so it
        ' does not override that scheme.
        If (IsAnimated) Then Call ApplyDarkColorsRecursive(Me, HighlightColor, BorderColor)
        '--------------------------------------------------------------------
        '1 titoli TOOLTIP
        '--------------------------------------------------------------------
        tipText = LCase(Messages(177))
        ' The message is lowered and then only its first letter raised again, for example "RUN
        ' NOW" becomes "run now" and then "Run now".
        tipText = NormalizeText(tipText)
        ' The same tip goes on the button, its hint label and its icon, so hovering any of the
        ' three shows it.
        HelpToolTip.SetToolTip(Me.RunButton, tipText)
        HelpToolTip.SetToolTip(Me.RunHintLabel, tipText)
        HelpToolTip.SetToolTip(Me.RunIcon, tipText)
        ' Multiline is switched on before the inner TextBox is moved to Y = 0 at its current X,
        ' because a single-line TextBox fixes its own height to the font.
        Me.KeywordTextBox.TextBox.Multiline = True : Me.KeywordTextBox.TextBox.Location = New Point(Me.KeywordTextBox.TextBox.Location.X, 0)
        Dim templateName As String = EnvironmentProbe.GetString(-354238518)
        Dim resultText As String = String.Empty
        ' BuildTemplate fills resultText by reference from the template name and SearchKeyword;
        ' the box shows the result in capitals.
        Call BuildTemplate(templateName, resultText, SearchKeyword)
        Me.KeywordTextBox.TextBox.Text = UCase(resultText)
        Me.Icon = My.Forms.MainWindow.Icon
        '-------------------------------------------------------------------------------------
        ' .controllo l'apertura di testi: se blank non .controllo
        '-------------------------------------------------------------------------------------
        tableName = EnvironmentProbe.GetString(-354066012)
        ' OpenTextButton is disabled when the checked table is missing, and nothing in this method
        ' enables it again.
        If (Not TableExists(tableName)) Then Me.OpenTextButton.Enabled = False
        '--------------------------------------------------------------------
        '2) impostazione LINGUA
        '--------------------------------------------------------------------
        Select Case FileTypeCode
            ' FileTypeCode selects one of four caption sets for the same five tabs and group; any
            ' other value leaves the designer captions in place.
            Case 1
                Me.GeneralTab.Text = UCase(EnvironmentProbe.GetString(-354238503))
                Me.DataTab.Text = UCase(EnvironmentProbe.GetString(-354238477))
                Me.LogTab.Text = UCase(EnvironmentProbe.GetString(-354238571))
                Me.ResultGroup.Text = UCase(EnvironmentProbe.GetString(-354238547))
                Me.OutputTab.Text = UCase(EnvironmentProbe.GetString(-354238535))
            Case 2
                Me.GeneralTab.Text = UCase(EnvironmentProbe.GetString(-354238638))
                Me.DataTab.Text = UCase(EnvironmentProbe.GetString(-354238594))
                Me.LogTab.Text = UCase(EnvironmentProbe.GetString(-354238683))
                Me.ResultGroup.Text = UCase(EnvironmentProbe.GetString(-354238662))
                Me.OutputTab.Text = UCase(EnvironmentProbe.GetString(-354238767))
            Case 3
                Me.GeneralTab.Text = UCase(EnvironmentProbe.GetString(-354238741))
                Me.DataTab.Text = UCase(EnvironmentProbe.GetString(-354238839))
                Me.LogTab.Text = UCase(EnvironmentProbe.GetString(-354238800))
                Me.ResultGroup.Text = UCase(EnvironmentProbe.GetString(-354238892))
                Me.OutputTab.Text = UCase(EnvironmentProbe.GetString(-354238866))
            Case 4
                Me.GeneralTab.Text = UCase(EnvironmentProbe.GetString(-354238976))
                Me.DataTab.Text = UCase(EnvironmentProbe.GetString(-354238942))
                Me.LogTab.Text = UCase(EnvironmentProbe.GetString(-354246200))
                Me.ResultGroup.Text = UCase(EnvironmentProbe.GetString(-354246163))
                Me.OutputTab.Text = UCase(EnvironmentProbe.GetString(-354246268))
        End Select
        ' Context menu items are addressed by position, so MainContextMenu needs at least seven
        ' items and reordering them in the designer would put these captions on the wrong
        ' commands.
        Me.MainContextMenu.Items(0).Text = Messages(1718) + EnvironmentProbe.GetString(-354058393)
        Me.MainContextMenu.Items(1).Text = Messages(1723)
        Me.MainContextMenu.Items(2).Text = Messages(1725)
        Me.MainContextMenu.Items(3).Text = Messages(1716)
        Me.MainContextMenu.Items(4).Text = Messages(1719)
        Me.MainContextMenu.Items(5).Text = Messages(1735)
        Me.MainContextMenu.Items(6).Text = Messages(1734)
        Me.GridContextMenu.Items(0).Text = Messages(1727)
        Me.GridContextMenu.Items(1).Text = Messages(1726)
        ' The tree menu reuses the captions of MainContextMenu items 5 and 6 for its first two
        ' items.
        Me.TreeContextMenu.Items(0).Text = Messages(1735)
        Me.TreeContextMenu.Items(1).Text = Messages(1734)
        Me.TreeContextMenu.Items(2).Text = Messages(1731)
        Me.NodeContextMenu.Items(0).Text = Messages(1719)
        Me.NodeContextMenu.Items(1).Text = Messages(1724)
        Me.NodeContextMenu.Items(2).Text = Messages(1722)
        ' ArrangeLayout later puts BottomPanel at TopPanel's position, so the two share one spot
        ' and only TopPanel is shown at the start.
        Me.TopPanel.Visible = True
        Me.BottomPanel.Visible = False
        Labels(1) = String.Empty
        Labels(8) = String.Empty
        Me.Text = UCase(Messages(1573)) + EnvironmentProbe.GetString(-354041205) + UCase(Messages(324)) + EnvironmentProbe.GetString(-354041185) + UCase(DomainName) + EnvironmentProbe.GetString(-354041183)
        ' IsVerified starts False here; the closing handler sets it False again after writing the
        ' report.
        IsVerified = False
        Me.MainContextMenu.Items(4).Enabled = False
        Me.NodeContextMenu.Enabled = True
        Me.NodeContextMenu.Items(0).Enabled = True
        Me.NodeContextMenu.Items(1).Enabled = False
        Me.NodeContextMenu.Items(2).Enabled = False
        Me.HelpButton.Enabled = False
        IsInitialized = False
        ' IsTrialMode stays False while controls are captioned, so any Resize event raised
        ' meanwhile leaves ArrangeLayout at once; it is set True after the first
        ' UpdateControlStates below.
        IsTrialMode = False
        ' The form stays hidden until MainWindow has been minimized near the end of this method.
        Me.Visible = False
        Me.PromptLabel.Text = Messages(1019)
        HelpToolTip.SetToolTip(Me.CancelButton, Messages(1112))
        HelpToolTip.SetToolTip(Me.ConfirmButton, Messages(185))
        Me.HeaderLabel.Text = Messages(313)
        Me.CaptionLabel.Text = EnvironmentProbe.GetString(-354036422)
        Me.DescriptionLabel.Text = Messages(672)
        Me.InfoLabel.Text = Messages(783)
        HelpToolTip.SetToolTip(Me.BrowseButton2, Messages(891))
        Me.SearchTextBox2.Text = UCase(StatusText)
        Me.HelpButton.Text = Messages(556)
        HelpToolTip.SetToolTip(Me.ConfirmButton, Messages(185))
        Me.CloseButton.Text = Messages(235)
        HelpToolTip.SetToolTip(Me.CloseButton, Messages(290))
        Me.DetailsGroup.Text = Messages(1330)
        Me.SaveButton.Text = Messages(1331)
        HelpToolTip.SetToolTip(Me.SaveButton, Messages(1305))
        HelpToolTip.SetToolTip(Me.SearchTextBox, Messages(1449))
        HelpToolTip.SetToolTip(Me.SaveButton, Messages(1305))
        Me.SearchTextBox2.Text = UCase(StatusText)
        Me.StatusLabel.Text = Messages(882)
        Me.TitleLabel.Text = UCase(Messages(1465)) + EnvironmentProbe.GetString(-354044420) + UCase(Messages(878)) + EnvironmentProbe.GetString(-354033111)
        HelpToolTip.SetToolTip(Me.NameTextBox, Messages(1295) + EnvironmentProbe.GetString(-354044420) + Messages(1449) + EnvironmentProbe.GetString(-354033111))
        HelpToolTip.SetToolTip(Me.ItemList, Messages(426))
        Me.ResetButton.Text = UCase(Messages(1492))
        HelpToolTip.SetToolTip(Me.CancelButton, Messages(1112))
        Me.NoteLabel.Text = Messages(1121)
        HelpToolTip.SetToolTip(Me.ConfirmButton, Messages(185))
        Me.ActionMenuItem.Text = Messages(478) + EnvironmentProbe.GetString(-354246241)
        Me.SectionLabel.Text = UCase(Messages(785)) + EnvironmentProbe.GetString(-354246226)
        Me.NameLabel.Text = Messages(785)
        HelpToolTip.SetToolTip(Me.BrowseButton2, Messages(891))
        HelpToolTip.SetToolTip(Me.NoteLabel, Messages(923))
        Me.LegendLabel.Text = Messages(1332)
        HelpToolTip.SetToolTip(Me.SortComboBox, Messages(250))
        Me.CountLabel.Text = Messages(982)
        Me.TotalLabel.Text = Messages(1409)
        ' The first character of Messages(979) is dropped and replaced by a fixed prefix, for
        ' example "Xopen" keeps "open"; the message must not be empty, or Len - 1 would be
        ' negative.
        Me.OpenTextButton.Text = EnvironmentProbe.GetString(-353943629) + Microsoft.VisualBasic.Right(Messages(979), Len(Messages(979)) - 1)
        Me.SummaryLabel.Text = Messages(1318)
        ' DetailsGroup and CloseButton were captioned earlier; these upper-cased assignments are
        ' the ones that remain.
        Me.DetailsGroup.Text = UCase(Messages(1627))
        Me.CloseButton.Text = UCase(Messages(1628))
        Me.ListModeOption.Text = UCase(Messages(223))
        Me.GridModeOption.Text = UCase(Messages(824))
        Me.KeyLabel.Text = Messages(1633)
        Me.HintLabel.Text = Messages(1634)
        Me.OptionsGroup.Text = UCase(Messages(1635))
        Me.SecondRadio.Text = Messages(1636)
        Me.FirstRadio.Text = Messages(1637)
        Me.FilterGroup.Text = UCase(Messages(1638))
        Me.VersionLabel.Text = UCase(Messages(1639))
        Me.BackButton.Text = UCase(Messages(1640))
        Me.NextButton.Text = UCase(Messages(1641))
        ' The caption reuses ListModeOption.Text, which must already have been set and upper-cased
        ' above.
        Me.ApplyButton.Text = UCase(Messages(184)) + EnvironmentProbe.GetString(-354032587) + UCase(Me.ListModeOption.Text)
        ' NameLabel was given Messages(785) earlier; this later text replaces it.
        Me.NameLabel.Text = Messages(1329)
        '--------------------------------------------------------------------
        '4 GESTIONE BARRE STRUMENTI 
        '--------------------------------------------------------------------
        FileSizeBytes = 0
        ' RefreshSequenceNumber fills FileSizeBytes by reference, and that value becomes the view
        ' mode held in both ColumnMode and LastViewMode.
        Call RefreshSequenceNumber(FileSizeBytes)
        ColumnMode = FileSizeBytes
        LastViewMode = ColumnMode
        ' Modes below 3 set _cancelRequested; from 3 up it is cleared and ResetControls runs, for
        ' example mode 2 gives True with no reset and mode 3 gives False with a reset.
        If (ColumnMode < 3) Then
            _cancelRequested = True
        Else
            _cancelRequested = False
            Call ResetControls()
        End If
        ' Mode 0 only syncs the item count, modes 1 and 2 first update the tables, and every other
        ' value, including 3 or a negative number, reloads DataGrid and selects the grid option.
        Select Case ColumnMode
            Case 0
                Call SyncItemCount()
                Me.ListModeOption.Checked = True
                Me.GridModeOption.Checked = False
                If (Not IsAnimated) Then
                    Me.ListModeOption.ForeColor = Color.White
                    Me.GridModeOption.ForeColor = Color.DarkSlateGray
                End If
            Case 1, 2
                '-------------------------------------------------------------------------
                tableName = EnvironmentProbe.GetString(-354246210)
                ' When the first table exists, a conditional update on the second table, a fixed
                ' command and a conditional update on the first table run in that order.
                If (TableExists(tableName)) Then
                    tableName = EnvironmentProbe.GetString(-354068243)
                    Call RunConditionalUpdate(tableName)
                    CommandText = EnvironmentProbe.GetString(-354246307)
                    Call ExecuteNonQuery(CommandText)
                    tableName = EnvironmentProbe.GetString(-354246210)
                    Call RunConditionalUpdate(tableName)
                End If
                tableName = EnvironmentProbe.GetString(-354068243)
                ' SyncItemCount runs only when the second table is absent, which is checked after
                ' any updates above.
                If (Not TableExists(tableName)) Then Call SyncItemCount()
                ' Mode 1 empties and disables DataGrid, while mode 2 enables it and refills it
                ' from the database.
                If (ColumnMode = 1) Then
                    Me.ListModeOption.Checked = True
                    Me.GridModeOption.Checked = False
                    Me.DataGrid.Rows.Clear()
                    Me.DataGrid.Refresh()
                    Me.DataGrid.Enabled = False
                    If (Not IsAnimated) Then
                        Me.ListModeOption.ForeColor = Color.White
                        Me.GridModeOption.ForeColor = Color.DarkSlateGray
                    End If
                Else
                    Me.ListModeOption.Checked = False
                    Me.GridModeOption.Checked = True
                    Me.DataGrid.Enabled = True
                    '2: ricostruisce griglie --------------------------------
                    Call LoadRowsFromDatabase()
                    '———————————————————————————————————————————————————————
                    If (Not IsAnimated) Then
                        Me.ListModeOption.ForeColor = Color.DarkSlateGray
                        Me.GridModeOption.ForeColor = Color.White
                    End If
                End If
            Case Else
                Call LoadRowsFromDatabase()
                If (Not IsAnimated) Then
                    Me.ListModeOption.ForeColor = Color.DarkSlateGray
                    Me.GridModeOption.ForeColor = Color.White
                End If
                Me.ListModeOption.Checked = False
                Me.GridModeOption.Checked = True
        End Select
        '---------------------------------------------------------------------
        '5  SELEZIONE TUTTI I FORMATI PER GESTIONE DB
        '--------------------------------------------------------------------
        CommandText = EnvironmentProbe.GetString(-354246340)
        ' FileSizeBytes is zeroed before every read, so if ReadFirstLong leaves it unchanged the
        ' label shows 0 and not the previous query's count.
        FileSizeBytes = 0
        Call ReadFirstLong(CommandText, FileSizeBytes)
        ' The number is assigned to Text through Visual Basic's implicit conversion to a string.
        Me.FirstCountLabel.Text = FileSizeBytes
        CommandText = EnvironmentProbe.GetString(-354246415)
        FileSizeBytes = 0
        Call ReadFirstLong(CommandText, FileSizeBytes)
        Me.SecondCountLabel.Text = FileSizeBytes
        CommandText = EnvironmentProbe.GetString(-354246488)
        FileSizeBytes = 0
        Call ReadFirstLong(CommandText, FileSizeBytes)
        Me.ThirdCountLabel.Text = FileSizeBytes
        CommandText = EnvironmentProbe.GetString(-354246536)
        FileSizeBytes = 0
        Call ReadFirstLong(CommandText, FileSizeBytes)
        Me.FourthCountLabel.Text = FileSizeBytes
        CommandText = EnvironmentProbe.GetString(-354245682)
        FileSizeBytes = 0
        Call ReadFirstLong(CommandText, FileSizeBytes)
        '--------------------------------------------------------------------
        '6 PER GESTIONE DRAG & DROP
        '--------------------------------------------------------------------
        Me.AllowDrop = False : Me.MainGrid.AllowDrop = False
        '--------------------------------------------------------------------
        '8 GESTIONE DATI DB
        '--------------------------------------------------------------------
        CommandText = EnvironmentProbe.GetString(-354245731) : FileSizeBytes = 0
        ' The scalar is read into FileSizeBytes by reference through TryExecuteScalarInt.
        Call TryExecuteScalarInt(CommandText, FileSizeBytes)
        '4b: titoli griglie
        Me.MainGrid.Font = New Drawing.Font(EnvironmentProbe.GetString(-354029936), 8, FontStyle.Bold)
        ' Once control states are updated, IsTrialMode is set True, so from here on Resize events
        ' run ArrangeLayout.
        Call UpdateControlStates()
        IsTrialMode = True
        '--------------------------------------------------------------------
        'AGGIUNGERE CHECKBOX IN PRIMA COLONNA GRIGLIE CASO-VARIABILI
        '--------------------------------------------------------------------
        Dim checkboxColumn As New DataGridViewCheckBoxColumn()
        ' Columns(0) below means the new checkbox column is expected to be the first one, so
        ' MainGrid must have no columns before this Add.
        Me.MainGrid.Columns.Add(checkboxColumn)
        checkboxColumn.HeaderText = String.Empty
        checkboxColumn.Name = EnvironmentProbe.GetString(-354200461)
        Me.MainGrid.Columns(0).Resizable = DataGridViewTriState.False
        FileSizeBytes = 0
        Call RefreshSequenceNumber(FileSizeBytes)
        ' This repeats the option choice for modes 0 to 3; mode 3 also disables ListModeOption so
        ' the list view cannot be picked, and other values keep what the first Select chose.
        Select Case ColumnMode
            Case 0
                Me.ListModeOption.Checked = True
                Me.GridModeOption.Checked = False
            Case 1
                Me.ListModeOption.Checked = True
                Me.GridModeOption.Checked = False
            Case 2
                Me.ListModeOption.Checked = False
                Me.GridModeOption.Checked = True
            Case 3
                Me.ListModeOption.Checked = False
                Me.ListModeOption.Enabled = False
                Me.GridModeOption.Checked = True
        End Select
        Dim values() As String
        Dim valueCount As Short
        ' LoadColumnValues fills the array and its count by reference; the loop treats valueCount
        ' as the last index, so a count of 4 checks indices 0 to 4.
        Call LoadColumnValues(values, valueCount)
        For _itemIndex = 0 To valueCount
            ' Only values whose first nine characters equal a fixed prefix are added to
            ' TypeComboBox; the loop uses the field _itemIndex as its counter.
            If (Microsoft.VisualBasic.Left(values(_itemIndex), 9) = (EnvironmentProbe.GetString(-354245697))) Then Me.TypeComboBox.Items.Add(values(_itemIndex))
        Next
        '--------------------------------------------------------------------
        '3b Disposizione grafica LEGENDA: entra e esce dopo switch LINGUA
        '--------------------------------------------------------------------
        Call ReloadGrid()
        '4b: titoli griglie
        Call UpdateControlStates()
        '5: switch dei dati DB
        IsTrialMode = False
        ' IsTrialMode is dropped around PopulateList so resizes it triggers skip ArrangeLayout,
        ' then restored.
        Call PopulateList()
        IsTrialMode = True
        '1F: posiziono tutto perché è concluso il caricamento del testo
        CommandText = EnvironmentProbe.GetString(-354245809)
        FileSizeBytes = 0
        ' DataGrid is reloaded only when the count is above zero and the mode is above 1; And
        ' evaluates both comparisons.
        Call CountRows(CommandText, FileSizeBytes)
        If (FileSizeBytes > 0 And ColumnMode > 1) Then Call LoadRowsFromDatabase()
        '7 FINE
        My.Forms.MainWindow.WindowState = FormWindowState.Minimized
        ' MainWindow is minimized and removed from the taskbar while this form is open;
        ' HandleFormClosed undoes both.
        My.Forms.MainWindow.ShowInTaskbar = False
        Me.Visible = True
        ' In a one-line If, every statement after Then belongs to the If, so HandleTabSelected
        ' runs only when the page changes; BlueValue 1 selects page 2 and BlueValue 2 page 1.
        If (BlueValue = 1) Then Me.ContentTabs.SelectedIndex = 2 : Call HandleTabSelected(Me, New System.EventArgs)
        If (BlueValue = 2) Then Me.ContentTabs.SelectedIndex = 1 : Call HandleTabSelected(Me, New System.EventArgs)
        ' Above mode 1 the output page is disabled.
        If (ColumnMode > 1) Then Me.OutputTab.Enabled = False

        Me.Refresh()
        ' Maximizing raises Resize, and ArrangeLayout is also called directly so the layout is set
        ' before the column widths below are taken.
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Call ArrangeLayout(Me, New System.EventArgs)
        ' The columns split DataGrid's width 80 to 20; the Double results are rounded on
        ' assignment, so a width of 1001 gives 801 and 200.
        DataGrid.Columns(0).Width = (DataGrid.Width * 80) / 100
        DataGrid.Columns(1).Width = (DataGrid.Width * 20) / 100
    End Sub
    ''' <summary>
    ''' Gives a message that was put in lower case its capital first letter back, for the tooltips.
    ''' An empty message stays empty.
    ''' </summary>
    Private Function NormalizeText(ByVal text As String) As String
        ' "hello" becomes "H" & "ello"; for a one-character text Mid from position 2 returns an
        ' empty string.
        Return UCase(Microsoft.VisualBasic.Left(text, 1)) & Mid(text, 2)
    End Function
    ''' <summary>
    ''' Sets up the controls for the selected page; load and closing call it directly after they
    ''' change the page.
    ''' </summary>
    Private Sub HandleTabSelected(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainTabs.SelectedIndexChanged
        Call UpdateControlStates()
    End Sub
    ''' <summary>
    ''' Empties DataGrid and refills it from a fixed query, two columns per row; SqlException is
    ''' shown in a message box, and rows added before the error stay in the grid.
    ''' </summary>
    Private Sub LoadRowsFromDatabase()
        Me.DataGrid.Rows.Clear()
        Me.DataGrid.Refresh()
        CommandText = EnvironmentProbe.GetString(-354245828)
        ' The connection is opened unless its state name equals a fixed text.
        If ((Connection.State.ToString <> EnvironmentProbe.GetString(-353949245))) Then Connection.Open()
        Dim command As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand(CommandText, Connection)
        Dim reader As System.Data.SqlClient.SqlDataReader
        Dim nameText, valueText As String
        Try
            reader = command.ExecuteReader
            While reader.Read()
                ' Column 0 goes through a Strings function chosen by name at run time through late
                ' binding.
                nameText = CStr(Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateGet(Nothing, GetType(Microsoft.VisualBasic.Strings), EnvironmentProbe.GetString(-354037125), New Object() {reader.GetValue(0)}, Nothing, Nothing, Nothing))
                ' Str puts a leading space before non-negative numbers, for example 5 becomes "
                ' 5", so Trim is needed; Str always uses a period as decimal separator.
                valueText = Trim(Str(reader.GetValue(1)))
                Me.DataGrid.Rows.Add(nameText, valueText)
            End While
            reader.Close()
        Catch ex As System.Data.SqlClient.SqlException
            MessageBox.Show(ex.Message)
        Finally
            ' The connection is closed here even if it was already open when the method began, so
            ' callers cannot count on it staying open.
            Connection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Runs before the form closes; it may set e.Cancel to keep the form open, and the order of its
    ''' checks decides whether WriteReport runs.
    ''' </summary>
    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' carica la versione breve dell'analisi prima della chiusura
        Call LoadRowsFromDatabase()
        ' reimposta il caricatore della LAB
        My.Forms.MainWindow.LoadButton.Text = EnvironmentProbe.GetString(-354318442) + UCase(DomainName) + PreviewText
        ' The loader button on MainWindow is captioned, enabled, shown and repainted at once,
        ' because the form stays open until this handler returns.
        My.Forms.MainWindow.LoadButton.Enabled = True
        My.Forms.MainWindow.LoadButton.Visible = True
        My.Forms.MainWindow.LoadButton.Refresh()
        My.Forms.MainWindow.WaitLabel.Visible = False
        My.Forms.MainWindow.WaitLabel.Refresh()
        ' Modes above 1 enable only the second action button on MainWindow, lower modes only the
        ' first.
        If (ColumnMode > 1) Then
            My.Forms.MainWindow.FirstActionButton.Enabled = False
            My.Forms.MainWindow.SecondActionButton.Enabled = True
        Else
            My.Forms.MainWindow.FirstActionButton.Enabled = True
            My.Forms.MainWindow.SecondActionButton.Enabled = False
        End If
        Dim firstValue, secondValue As Integer
        ' UpdateVersionState returns both numbers by reference; Str adds a leading space to each
        ' positive value.
        Call UpdateVersionState(firstValue, secondValue)
        My.Forms.MainWindow.SummaryInfoLabel.Text = UCase(Messages(1462)) + EnvironmentProbe.GetString(-354318344) + Str(firstValue) + EnvironmentProbe.GetString(-354318451) + LCase(Messages(959)) + EnvironmentProbe.GetString(-354058393) + Str(secondValue) + EnvironmentProbe.GetString(-354033111)
        My.Forms.MainWindow.SummaryInfoLabel.Refresh()
        My.Forms.MainWindow.CloseAppButton.Enabled = True
        ' With any page but the first selected, closing only returns to the first page and is
        ' canceled, so the user has to close a second time from there.
        If (ContentTabs.SelectedIndex >= 1) Then
            Me.ContentTabs.SelectedTab = Me.GeneralTab
            Call HandleTabSelected(Me, New System.EventArgs)
            e.Cancel = True
        Else
            ' In mode 0 ViewMode is zeroed first, and HandleExitClick runs with CancelButton as
            ' sender.
            If (ColumnMode = 0) Then
                ViewMode = 0
                Call HandleExitClick(Me.CancelButton, New System.EventArgs)
            End If
            ' 999 leaves at once without a report and lets the close go on; any value except 555
            ' is set to 555 before ApplyViewMode, and if ApplyViewMode sets it to 0 the close is
            ' canceled, otherwise it is reset to 0 and the report is written; 555 on entry goes
            ' straight to the report.
            If (LastErrorCode = 999) Then
                ' esce dalla chiusura scatena DISPOSE
                Exit Sub
            ElseIf (LastErrorCode <> 555) Then
                LastErrorCode = 555
                ' The wait cursor covers ApplyViewMode and is restored before the result is
                ' checked.
                Cursor.Current = Cursors.WaitCursor
                Call ApplyViewMode()
                Cursor.Current = Cursors.Default
                If (LastErrorCode = 0) Then
                    e.Cancel = True
                    Exit Sub
                Else
                    LastErrorCode = 0
                End If
            End If
            Cursor.Current = Cursors.WaitCursor
            ' The report is written under a wait cursor, after which IsVerified is cleared.
            Call WriteReport()
            Cursor.Current = Cursors.Default
            IsVerified = False
        End If
    End Sub
    ''' <summary>
    ''' Does nothing until IsTrialMode is True; positions are chained, each taken from a control
    ''' placed just before it, so the order of these steps matters.
    ''' </summary>
    Private Sub ArrangeLayout(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If (Not IsTrialMode) Then Exit Sub
        ' Only widths strictly between 500 and 1300 hide SideToolStrip and clear the keyword box;
        ' outside that range neither is restored here.
        If (Me.Width > 500 And Me.Width < 1300) Then
            Me.SideToolStrip.Height = 20
            Me.KeywordTextBox.TextBox.Text = String.Empty
            Me.SideToolStrip.Visible = False
        End If
        Me.RightPanel.Top = Me.TopMenuStrip.Height + 10
        Me.ContentTabs.Top = Me.RightPanel.Top
        ' The page area is the form height minus two menu heights, for example 900 - 2 * 24 = 852.
        Me.ContentTabs.Height = Me.Height - (Me.TopMenuStrip.Height * 2)
        ' Pages take 60 percent of the form width, for example 840 of 1400, and RightPanel starts
        ' 10 pixels after them.
        Me.ContentTabs.Width = (Me.Width * 60) / 100
        Me.RightPanel.Left = Me.ContentTabs.Left + Me.ContentTabs.Width + 10
        Me.VersionLabel.Left = Me.RightPanel.Left + 25 : Me.VersionLabel.Top = Me.RightPanel.Top
        Me.InfoPanel.Left = Me.ContentTabs.Left + Me.ContentTabs.Width + 10 : Me.InfoPanel.Top = Me.VersionLabel.Top + 50
        ' SearchTextBox2 is filled from OutputPath2, sized and placed below the pages on every
        ' resize, then hidden at the end of this method.
        Me.SearchTextBox2.Text = UCase(OutputPath2)
        Me.SearchTextBox2.Width = Me.Width
        Me.SearchTextBox2.Top = Me.ContentTabs.Top + Me.ContentTabs.Height
        Me.SortComboBox.Top = Me.VersionLabel.Top + 20 : Me.SortComboBox.Left = Me.VersionLabel.Left + 5
        Me.FooterLabel.Top = Me.SortComboBox.Top + 5 : Me.FooterLabel.Left = Me.SortComboBox.Left + 45
        ' BottomPanel shares TopPanel's top and left, so the two occupy one position.
        Me.TopPanel.Top = Me.ContentTabs.Top - 7 : Me.BottomPanel.Top = Me.TopPanel.Top
        Me.BottomPanel.Left = Me.TopPanel.Left
        Me.CaptionLabel.Top = Me.TopPanel.Top + Me.TopPanel.Height + 10
        Me.ConfirmButton.Top = Me.CaptionLabel.Top + Me.CaptionLabel.Height + 5
        Me.BrowseButton2.Top = Me.ConfirmButton.Top
        Me.CancelButton.Top = Me.ConfirmButton.Top
        Me.ClearButton.Top = Me.ConfirmButton.Top
        Me.SummaryLabel.Left = Me.InfoPanel.Left + 15
        Me.SummaryLabel.Top = Me.InfoPanel.Top + Me.InfoPanel.Height
        Me.SearchTextBox2.Left = 1 : Me.SearchTextBox2.Visible = False
    End Sub
    ''' <summary>
    ''' Above mode 1, IsLoggedIn is set on close; the form is disposed before MainWindow is shown,
    ''' put back in the taskbar and maximized, undoing what loading did.
    ''' </summary>
    Private Sub HandleFormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If (ColumnMode > 1) Then
            IsLoggedIn = True
        End If
        Me.Dispose()
        My.Forms.MainWindow.Visible = True : My.Forms.MainWindow.ShowInTaskbar = True
        My.Forms.MainWindow.WindowState = FormWindowState.Maximized
    End Sub
End Class
