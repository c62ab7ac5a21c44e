' Handles the form's Load event and runs a whole analysis pass from it. Captions and tool tips are
' first set on the controls. Then a chain of SQL statements and reads through AppUtilities builds
' working tables, and their rows are loaded into a sparse column layout. That layout is weighted
' by logarithmic inverse frequency, normalised per column, bulk-copied back to a table and handed
' to ClusterAnalysis.RunSegmentation. IsDirty selects between two sets of queries, table names and
' captions all the way through. Shared fields such as FileIndex, TabIndex, CommandText and
' FileSizeBytes carry values from one step to the next, so the order of steps matters.
Partial Friend NotInheritable Class ChartForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs synchronously on the UI thread, so nothing is painted unless a control is refreshed
    ''' explicitly. FileSizeBytes serves as the output slot of almost every scalar query, so each
    ''' result must be copied into a local before the next query overwrites it. Several branches
    ''' return early: after setup only, after showing stored results, or after closing the form when
    ''' a count falls outside its allowed range.
    ''' </summary>
    Private Sub ChartForm2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim measureLevel As Short
        Dim documentCount As Integer, entryCount As Integer
        Dim selectedItem As Object
        ' FileIndex is cleared before any query runs. After clustering, a value of 1 or less is
        ' treated as a failed run, so this reset has to stay ahead of RunSegmentation.
        AppUtilities.FileIndex = 0
        Dim sqlText As String
        Dim columnCount As Integer, entryIndex As Integer
        Dim separator As String
        Dim tableFound As Short
        Dim columnStart() As Integer
        Dim saveDialog As SaveFileDialog
        Dim i As Integer
        Dim weights() As Double
        Dim secondSaveDialog As SaveFileDialog
        Dim groupCaption As String
        Dim rowLabelCount As Integer
        Dim clusterCount As Short
        Dim itemCount As Integer, totalCount As Integer
        Dim itemTable As DataTable
        Dim selectedCount As Integer
        Dim toolTipText As String
        Dim emptyTable As DataTable, previewTable As DataTable, labelTable As DataTable
        Dim numberedTable As DataTable, weightTable As DataTable
        Dim j As Integer
        Dim columnCounts() As Integer
        Dim nameTable As DataTable
        Dim exportTable As DataTable
        Dim columnTotal As Integer
        Dim clusterIndex As Short
        Dim domainText As String
        Dim norms() As Single
        Dim emptyRow As DataRow
        Dim rowTotal As Integer
        Dim previewRow As DataRow
        Dim listTable As DataTable, summaryTable As DataTable
        Dim weightRow As DataRow
        Dim tableExists As Short
        Dim rowOffsets() As Integer, documentFrequency() As Integer
        Dim hasTable As Integer
        Dim sourceTable As DataTable
        Dim sameCount As Boolean
        Dim nameRow As DataRow
        Dim namesTable As DataTable, labelsTable As DataTable
        Dim columnTable As DataTable
        Dim templateName As String, clusterLabel As String
        Dim clusterPairs(,) As Integer
        Dim clusterDistances(,) As Double
        Dim documentClusters() As Integer
        Dim weightTableName As String
        Dim clusterScores(,) As Double
        Dim keywordText As String
        Dim documentTotal As Integer
        Dim registryValue As String

        '************************ Nevron License Manager **********************************'
        Dim license As New Nevron.NLicense(EnvironmentProbe.GetString(-354030344))
        ' The license object built on the line above is registered with the license manager and
        ' then locked. This happens before any chart control on this form is touched further down.
        Nevron.NLicenseManager.Instance.SetLicense(license)
        Nevron.NLicenseManager.Instance.LockLicense = True
        '**********************************************************************************'
        sqlText = EnvironmentProbe.GetString(-354341882)
        ' RunConditionalUpdate is called with many different GetString values in this method. Some
        ' of those same values are also used as TableExists arguments or as bulk-copy target
        ' names, so each string serves as one shared identifier across these helpers.
        AppUtilities.RunConditionalUpdate(sqlText)
        '-----------------------------------------------------------------------------------------------
        If AppUtilities.IsAnimated Then
            ' Runs only when IsAnimated is set. The dark palette is first applied recursively to
            ' every child control. The five buttons listed next are then set to HighlightColor
            ' explicitly, so their final colour is HighlightColor whatever the recursive pass gave
            ' them.
            AppUtilities.ApplyDarkColorsRecursive(Me, AppUtilities.HighlightColor, AppUtilities.BorderColor)
            GetButton16().BackColor = AppUtilities.HighlightColor
            GetButton17().BackColor = AppUtilities.HighlightColor
            GetButton19().BackColor = AppUtilities.HighlightColor
            GetButton18().BackColor = AppUtilities.HighlightColor
            TertiaryButton.BackColor = AppUtilities.HighlightColor
        End If
        '-----------------------------------------------------------------------------------------------
        GetSearchBox().TextBox.Multiline = True
        ' The search box's inner TextBox is made multiline and pinned to y = 0 while keeping its x
        ' position. keywordText starts empty, so whatever BuildTemplate leaves in it is what
        ' appears, upper-cased, in the box.
        GetSearchBox().TextBox.Location = New Point(GetSearchBox().TextBox.Location.X, 0)
        templateName = EnvironmentProbe.GetString(-354356236)
        keywordText = String.Empty
        AppUtilities.BuildTemplate(templateName, keywordText, AppUtilities.SearchKeyword)
        GetSearchBox().TextBox.Text = UCase(keywordText)
        Me.Icon = My.Forms.MainForm.Icon
        AppUtilities.IsChecked = True
        ' The gallery menu is addressed by position, so it must have at least five items in this
        ' order. The first, third, fourth and fifth items take message texts, and the second takes
        ' a fixed string.
        GetGalleryContextMenu().Items(0).Text = AppUtilities.Messages(1743)
        GetGalleryContextMenu().Items(1).Text = EnvironmentProbe.GetString(-354064971)
        GetGalleryContextMenu().Items(2).Text = AppUtilities.Messages(1735)
        GetGalleryContextMenu().Items(3).Text = AppUtilities.Messages(1734)
        GetGalleryContextMenu().Items(4).Text = AppUtilities.Messages(1713)
        ' Mid starting at position 4 and running to the full length drops the first three
        ' characters of message 720; a text "abcdef" would become "def". The same trimmed text is
        ' appended as the last entry of ComboBox6 in several places below.
        GetVariableBox().Items.Add(Mid(AppUtilities.Messages(720), 4, Len(AppUtilities.Messages(720))))
        '...............................................................
        Select Case AppUtilities.FileTypeCode
            ' FileTypeCode chooses the secondary button caption and _searchText, which later
            ' becomes the third entry of ComboBox1. Codes other than 1 to 4 fall back to the
            ' strings used for code 1, except that the button caption is then not upper-cased.
            Case 1
                GetSecondaryButton().Text = UCase(EnvironmentProbe.GetString(-354058902))
                _searchText = UCase(EnvironmentProbe.GetString(-354058888))
            Case 2
                GetSecondaryButton().Text = UCase(EnvironmentProbe.GetString(-354059018))
                _searchText = UCase(EnvironmentProbe.GetString(-354059130))
            Case 3
                GetSecondaryButton().Text = UCase(EnvironmentProbe.GetString(-354059251))
                _searchText = UCase(EnvironmentProbe.GetString(-354059246))
            Case 4
                GetSecondaryButton().Text = UCase(EnvironmentProbe.GetString(-354058345))
                _searchText = UCase(EnvironmentProbe.GetString(-354058334))
            Case Else
                GetSecondaryButton().Text = EnvironmentProbe.GetString(-354058902)
                _searchText = UCase(EnvironmentProbe.GetString(-354058888))
        End Select
        '...............................................................
        If Not AppUtilities.HasUnsavedChanges Then
            ' Without HasUnsavedChanges the form only refreshes its report view. None of the
            ' setup, queries or clustering below runs in that case.
            RefreshReportView()
        Else
            ' From here on the form is prepared for a new run, starting with VerifyLicenseState.
            ' groupCaption is chosen by FileTypeCode with the same fallback as above and ends up
            ' as the caption of GroupBox4.
            AppUtilities.VerifyLicenseState()
            groupCaption = String.Empty
            Select Case AppUtilities.FileTypeCode
                Case 1
                    GetToolTip1().SetToolTip(GetSecondaryButton(), EnvironmentProbe.GetString(-354058838))
                    groupCaption = UCase(EnvironmentProbe.GetString(-354345570))
                Case 2
                    GetToolTip1().SetToolTip(GetSecondaryButton(), EnvironmentProbe.GetString(-354058965))
                    groupCaption = UCase(EnvironmentProbe.GetString(-354345546))
                Case 3
                    GetToolTip1().SetToolTip(GetSecondaryButton(), EnvironmentProbe.GetString(-354059194))
                    groupCaption = UCase(EnvironmentProbe.GetString(-354345649))
                Case 4
                    GetToolTip1().SetToolTip(GetSecondaryButton(), EnvironmentProbe.GetString(-354058282))
                    groupCaption = UCase(EnvironmentProbe.GetString(-354345625))
                    groupCaption = UCase(EnvironmentProbe.GetString(-354345723))
                Case Else
                    GetToolTip1().SetToolTip(GetSecondaryButton(), EnvironmentProbe.GetString(-354058838))
                    groupCaption = UCase(EnvironmentProbe.GetString(-354345570))
            End Select
            '...............................................................
            GetMainContextMenu().Items(0).Text = AppUtilities.Messages(1735)
            ' Captions and tool tips come from the Messages table by index, and a few controls get
            ' fixed strings instead. Some controls have their tool tip set more than once in this
            ' method. SetToolTip replaces the earlier text, so only the last assignment for each
            ' control is shown.
            GetMainContextMenu().Items(1).Text = AppUtilities.Messages(1734)
            GetTitleLabel().Text = AppUtilities.Messages(1008)
            GetInfoLabel().Text = AppUtilities.Messages(1010)
            GetToolTip1().SetToolTip(GetButton2(), AppUtilities.Messages(1011))
            GetToolTip1().SetToolTip(GetButton3(), AppUtilities.Messages(1112))
            ' Strings.Left keeps at most the first 16 characters of message 15; a shorter message
            ' passes through unchanged.
            GetGroupBox1().Text = Strings.Left(AppUtilities.Messages(15), 16)
            GetGroupBox4().Text = groupCaption
            GetToolTip1().SetToolTip(GetComboBox5(), AppUtilities.Messages(1404))
            GetToolTip1().SetToolTip(GetComboBox4(), AppUtilities.Messages(1404))
            GetToolTip1().SetToolTip(GetButton12(), AppUtilities.Messages(185))
            GetGroupBox5().Text = AppUtilities.Messages(210)
            GetGroupBox6().Text = AppUtilities.Messages(211)
            GetToolTip1().SetToolTip(GetButton5(), AppUtilities.Messages(212))
            GetToolTip1().SetToolTip(GetComboBox9(), AppUtilities.Messages(1404))
            GetStatusLabel().Text = AppUtilities.Messages(260)
            GetButton2().Text = AppUtilities.Messages(263)
            GetButton9().Text = UCase(AppUtilities.Messages(1479))
            GetCaptionLabel().Text = AppUtilities.Messages(275)
            GetGroupBox2().Text = AppUtilities.Messages(31)
            GetToolTip1().SetToolTip(GetButton11(), AppUtilities.Messages(456))
            GetButton6().Text = AppUtilities.Messages(485)
            GetButton5().Text = AppUtilities.Messages(635)
            GetSubtitleLabel().Text = AppUtilities.Messages(673)
            GetButton8().Text = AppUtilities.Messages(807)
            GetButton13().Text = EnvironmentProbe.GetString(-354343752)
            GetGridViewRadio().Text = AppUtilities.Messages(671)
            GetButton1().Text = AppUtilities.Messages(350)
            GetButton7().Text = EnvironmentProbe.GetString(-353927829)
            GetToolTip1().SetToolTip(GetButton7(), AppUtilities.Messages(240))
            GetToolTip1().SetToolTip(PrimaryButton2, AppUtilities.Messages(891))
            GetToolTip1().SetToolTip(PrimaryButton, AppUtilities.Messages(891))
            GetToolTip1().SetToolTip(GetComboBox2(), AppUtilities.Messages(924))
            GetButton4().Text = AppUtilities.Messages(1367)
            GetToolTip1().SetToolTip(GetButton4(), AppUtilities.Messages(1368))
            GetVersionLabel().Text = AppUtilities.Messages(323)
            GetButton10().Text = UCase(AppUtilities.Messages(1524))
            GetToolTip1().SetToolTip(PrimaryButton, AppUtilities.Messages(891))
            GetToolTip1().SetToolTip(GetButton3(), AppUtilities.Messages(1112))
            '...............................................................
            toolTipText = String.Empty
            ' This Select has no Case Else. For codes outside 1 to 4, PrimaryButton keeps the tool
            ' tip set earlier, and Button1 gets the still-empty toolTipText.
            Select Case AppUtilities.FileTypeCode
                Case 1
                    GetToolTip1().SetToolTip(PrimaryButton, EnvironmentProbe.GetString(-354065066))
                    toolTipText = EnvironmentProbe.GetString(-354058468)
                Case 2
                    GetToolTip1().SetToolTip(PrimaryButton, EnvironmentProbe.GetString(-354065040))
                    toolTipText = EnvironmentProbe.GetString(-354058441)
                Case 3
                    GetToolTip1().SetToolTip(PrimaryButton, EnvironmentProbe.GetString(-354065124))
                    toolTipText = EnvironmentProbe.GetString(-354058542)
                Case 4
                    GetToolTip1().SetToolTip(PrimaryButton, EnvironmentProbe.GetString(-354065211))
                    toolTipText = EnvironmentProbe.GetString(-354058506)
            End Select
            GetButton1().Text = EnvironmentProbe.GetString(-354055243)
            GetToolTip1().SetToolTip(GetButton1(), toolTipText)
            '...............................................................
            If Not AppUtilities.IsDirty Then
                ' IsDirty picks the window title and the controls for one of two modes. In the
                ' first mode Button20 is shown and Button14 hidden; in the second mode it is the
                ' reverse. Both buttons start disabled and are enabled only after a successful
                ' clustering run further down. Labels(11) and Labels(13) are cleared only in the
                ' first mode; Labels(13) is read at the end of the second mode to decide
                ' Button14's state.
                Me.Text = AppUtilities.Messages(1080) & EnvironmentProbe.GetString(-354345699) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-354096298)
                GetButton11().Text = AppUtilities.Messages(315)
                GetButton20().Visible = True
                GetButton14().Visible = False
                GetButton20().Enabled = False
                GetButton14().Enabled = False
                GetToolTip1().SetToolTip(GetButton17(), AppUtilities.Messages(1594))
                GetToolTip1().SetToolTip(GetButton19(), AppUtilities.Messages(1595))
                GetToolTip1().SetToolTip(GetButton18(), AppUtilities.Messages(1596))
                GetToolTip1().SetToolTip(TertiaryButton, AppUtilities.Messages(1597))
                GetToolTip1().SetToolTip(PrimaryButton, AppUtilities.Messages(1598))
                GetButton20().Text = UCase(AppUtilities.Messages(48))
                GetLabel1().Text = UCase(AppUtilities.Messages(48))
                GetRadioButton2().Text = AppUtilities.Messages(1599)
                GetRadioButton1().Text = AppUtilities.Messages(1600)
                GetToolTip1().SetToolTip(GetButton15(), AppUtilities.Messages(891))
                SecondaryButton.Text = UCase(AppUtilities.Messages(1601))
                AppUtilities.Labels(11) = String.Empty
                AppUtilities.Labels(13) = String.Empty
            Else
                Me.Text = AppUtilities.Messages(1081) & EnvironmentProbe.GetString(-354345699) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-354096298)
                GetButton11().Text = AppUtilities.Messages(1360)
                GetButton20().Visible = False
                GetButton14().Visible = True
                GetButton20().Enabled = False
                GetButton14().Enabled = False
                GetButton14().Text = UCase(AppUtilities.Messages(1602))
                GetToolTip1().SetToolTip(PrimaryButton, AppUtilities.Messages(1598))
            End If
            '...............................................................
            GetTextBox1().Text = UCase(AppUtilities.OutputPath2)
            ' Each combo is cleared before items are added, so reloading the form does not
            ' duplicate entries. Its displayed Text is then set to the first item added.
            GetComboBox5().Items.Clear()
            GetComboBox5().Items.Add(EnvironmentProbe.GetString(-354041689))
            GetComboBox5().Items.Add(EnvironmentProbe.GetString(-354041209))
            GetComboBox5().Text = EnvironmentProbe.GetString(-354041689)
            GetComboBox4().Items.Clear()
            GetComboBox4().Items.Add(AppUtilities.Messages(1495))
            GetComboBox4().Items.Add(AppUtilities.Messages(1496))
            GetComboBox4().Text = AppUtilities.Messages(1495)
            AppUtilities.IsLocked = False
            GetComboBox1().Items.Clear()
            GetComboBox1().Items.Add(AppUtilities.Messages(1013))
            GetComboBox1().Items.Add(UCase(AppUtilities.Messages(1477)))
            GetComboBox1().Items.Add(_searchText)
            GetComboBox1().Text = AppUtilities.Messages(1013)
            _isAnimating = False
            ' ReDim _filePaths(4) gives indices 0 to 4, but only 1 to 4 are filled, from one of
            ' two name sets chosen by IsDirty. Index 1 is later checked with TableExists, and
            ' index 3 is passed to RunConditionalUpdate after clustering.
            ReDim _filePaths(4)
            If AppUtilities.IsDirty Then
                _filePaths(1) = EnvironmentProbe.GetString(-354347481)
                _filePaths(2) = EnvironmentProbe.GetString(-354345688)
                _filePaths(3) = EnvironmentProbe.GetString(-354345792)
                _filePaths(4) = EnvironmentProbe.GetString(-354345766)
            Else
                _filePaths(1) = EnvironmentProbe.GetString(-354131812)
                _filePaths(2) = EnvironmentProbe.GetString(-354037537)
                _filePaths(3) = EnvironmentProbe.GetString(-354131740)
                _filePaths(4) = EnvironmentProbe.GetString(-354131716)
            End If
            '-----------------------------------------------------------------
            GetPanel1().Visible = True
            ' Refresh repaints each control at once, so the panel, logo, labels and grid appear
            ' while this long handler is still running rather than only after it returns.
            GetLogoPicture().Visible = True
            GetLogoPicture().Refresh()
            GetVersionLabel().Visible = True
            GetVersionLabel().Refresh()
            GetIconPicture().Visible = True
            GetIconPicture().Refresh()
            GetLabel2().Visible = True
            GetLabel2().Refresh()
            GetHeaderPanel().Refresh()
            GetLabel3().Visible = True
            GetLabel3().Refresh()
            GetPanel1().Visible = True
            GetPanel1().Refresh()
            GetDataGridView1().Visible = True
            AppUtilities.Labels(7) = String.Empty
            ' EndIndex = 3 ends the handler here. At that point the controls are set up and
            ' Labels(7) is cleared, but no title change, query or clustering has taken place.
            If AppUtilities.EndIndex = 3 Then
                Exit Sub
            End If
            '-----------------------------------------------------------------
            If Not AppUtilities.IsDirty Then
                ' First mode only. The window title is rebuilt from messages and the upper-cased
                ' domain name. When Labels(1) equals the compared string, the title also carries
                ' message 979 and Labels(3). hasTable records the TableExists result before
                ' UpdateButtonStates is called, and the statement that follows runs only if that
                ' table was present.
                If AppUtilities.Labels(1) <> EnvironmentProbe.GetString(-354341835) Then
                    domainText = UCase(AppUtilities.DomainName)
                    Me.Text = AppUtilities.Messages(1080) & EnvironmentProbe.GetString(-354041205) & UCase(AppUtilities.Messages(324)) & EnvironmentProbe.GetString(-354041185) & UCase(domainText) & EnvironmentProbe.GetString(-354041183)
                Else
                    domainText = UCase(AppUtilities.DomainName)
                    Me.Text = AppUtilities.Messages(1080) & EnvironmentProbe.GetString(-354041205) & UCase(AppUtilities.Messages(324)) & EnvironmentProbe.GetString(-354041185) & UCase(domainText) & EnvironmentProbe.GetString(-354041174) & UCase(AppUtilities.Messages(979)) & EnvironmentProbe.GetString(-354041185) & AppUtilities.Labels(3) & EnvironmentProbe.GetString(-354041183)
                End If
                hasTable = 0
                sqlText = EnvironmentProbe.GetString(-354066012)
                If AppUtilities.TableExists(sqlText) Then
                    hasTable = 1
                End If
                UpdateButtonStates()
                If hasTable = 1 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354345852)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
            End If
            '-----------------------------------------------------------------
            If AppUtilities.StateCounts(1) = 6 Then
                AppUtilities.StateCounts(1) = 0
            Else
                sqlText = EnvironmentProbe.GetString(-354041154)
                AppUtilities.RunConditionalUpdate(sqlText)
                sqlText = EnvironmentProbe.GetString(-354041272)
                AppUtilities.RunConditionalUpdate(sqlText)
                sqlText = EnvironmentProbe.GetString(-354041244)
                AppUtilities.RunConditionalUpdate(sqlText)
                ShowResultControls()
                ' The grid is first bound to a placeholder of 51 rows (indices 0 to 50) whose two
                ' columns are both 0. This shows the frozen first column and its header before the
                ' real preview is ready.
                emptyTable = New DataTable()
                emptyTable.Columns.Add(EnvironmentProbe.GetString(-354345917))
                emptyTable.Columns.Add(EnvironmentProbe.GetString(-354345892))
                Try
                    For _rowIndex = 0 To 50
                        emptyRow = emptyTable.NewRow()
                        emptyRow(EnvironmentProbe.GetString(-354345917)) = 0
                        emptyRow(EnvironmentProbe.GetString(-354345892)) = 0
                        emptyTable.Rows.Add(emptyRow)
                    Next
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
                ' DataSource is cleared before Rows.Clear because a data-bound DataGridView does
                ' not let its rows be cleared directly. The new table is bound afterwards, and the
                ' same three-step pattern repeats for every grid rebind below.
                GetDataGridView1().DataSource = Nothing
                GetDataGridView1().Rows.Clear()
                GetDataGridView1().DataSource = emptyTable
                GetDataGridView1().Columns(0).HeaderCell.Value = EnvironmentProbe.GetString(-354046326)
                GetDataGridView1().Columns(0).Frozen = True
                GetDataGridView1().Visible = True
                GetDataGridView1().Refresh()
                AppUtilities.ReportTitle = EnvironmentProbe.GetString(-354135036)
                '-----------------------------------------------------------------
                If Not AppUtilities.IsDirty Then
                    ' In the first mode columnCount comes from a scalar query. In the second mode
                    ' documentCount and columnCount come from CountRows, and ColumnNames is filled
                    ' 1-based from the first field of that query's rows, leaving index 0 unset.
                    ' Each read first sets FileSizeBytes to 0, so a call that leaves it unchanged
                    ' yields 0.
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353939895)
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    columnCount = CInt(AppUtilities.FileSizeBytes)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354321535)
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    documentCount = CInt(AppUtilities.FileSizeBytes)
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354345872)
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    columnCount = CInt(AppUtilities.FileSizeBytes)
                    ReDim AppUtilities.ColumnNames(columnCount)
                    columnTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    ' The loop reads rows 0 to columnCount - 1 with no Try around it. It therefore
                    ' depends on FillDataTable returning at least as many rows as CountRows
                    ' counted for the same command.
                    For _rowIndex = 1 To columnCount
                        AppUtilities.ColumnNames(_rowIndex) = CStr(columnTable.Rows(_rowIndex - 1)(0))
                    Next
                End If
                '-----------------------------------------------------------------
                If Not AppUtilities.IsDirty Then
                    ' The wait form's texts depend on the mode. Its five option labels are hidden
                    ' and the progress image is shown, and Show followed by Refresh paints it
                    ' immediately. It is closed before the message boxes and save dialogs further
                    ' down.
                    My.Forms.WaitForm.Text = AppUtilities.Messages(1053)
                    My.Forms.WaitForm.GetMessageLabel().Text = AppUtilities.Messages(404)
                    My.Forms.WaitForm.GetDetailLabel().Text = AppUtilities.Messages(314)
                Else
                    My.Forms.WaitForm.Text = AppUtilities.Messages(1059)
                    My.Forms.WaitForm.GetMessageLabel().Text = AppUtilities.Messages(404)
                    My.Forms.WaitForm.GetDetailLabel().Text = AppUtilities.Messages(375)
                End If
                My.Forms.WaitForm.GetMessageLabel().Visible = True
                My.Forms.WaitForm.GetDetailLabel().Visible = True
                My.Forms.WaitForm.GetOptionLabel1().Visible = False
                My.Forms.WaitForm.GetOptionLabel2().Visible = False
                My.Forms.WaitForm.GetOptionLabel3().Visible = False
                My.Forms.WaitForm.GetOptionLabel4().Visible = False
                My.Forms.WaitForm.GetOptionLabel5().Visible = False
                My.Forms.WaitForm.GetProgressImage().Visible = True
                My.Forms.WaitForm.Show()
                My.Forms.WaitForm.Refresh()
                '-----------------------------------------------------------------
                If Not AppUtilities.IsDirty Then
                    ' First mode. tableExists records whether the table named by _filePaths(1)
                    ' exists, which decides between building the working tables from scratch and
                    ' loading stored ones.
                    tableExists = 0
                    If AppUtilities.TableExists(_filePaths(1)) Then
                        tableExists = 1
                    End If
                    rowLabelCount = 0
                    ' measureLevel takes TimestampBuffer(16) only when that value is 1 to 5. Any
                    ' other value leaves the Short local at its default of 0, and that 0 is then
                    ' spliced into the statement text below.
                    Select Case AppUtilities.TimestampBuffer(16)
                        Case 1
                            measureLevel = 1
                        Case 2
                            measureLevel = 2
                        Case 3
                            measureLevel = 3
                        Case 4
                            measureLevel = 4
                        Case 5
                            measureLevel = 5
                    End Select
                    If tableExists = 0 Then
                        ' Build-from-scratch path. After two setup statements, one of four
                        ' statements is assembled with measureLevel between a prefix and a shared
                        ' suffix. ColumnMode = 1 and the Labels(1) comparison together choose the
                        ' prefix; for level 3 the text carries 3.
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354345017)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        sqlText = EnvironmentProbe.GetString(-354040427)
                        AppUtilities.RunConditionalUpdate(sqlText)
                        If AppUtilities.ColumnMode = 1 Then
                            If AppUtilities.Labels(1) <> EnvironmentProbe.GetString(-354341835) Then
                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354344968) & measureLevel & EnvironmentProbe.GetString(-354076082)
                            Else
                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354356348) & measureLevel & EnvironmentProbe.GetString(-354076082)
                            End If
                        Else
                            If AppUtilities.Labels(1) <> EnvironmentProbe.GetString(-354341835) Then
                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354352712) & measureLevel & EnvironmentProbe.GetString(-354076082)
                            Else
                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354356662) & measureLevel & EnvironmentProbe.GetString(-354076082)
                            End If
                        End If
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354047959)
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        documentCount = CInt(AppUtilities.FileSizeBytes)
                        ' documentCount must lie between 50 and 300000. Outside that range the
                        ' cursor is reset, the wait form closed, the count shown, LastErrorCode
                        ' set to 69 and the form closed. A count of 49 or 300001 ends the load
                        ' here, while 50 passes.
                        If documentCount < 50 Or documentCount > 300000 Then
                            System.Windows.Forms.Cursor.Current = Cursors.Default
                            My.Forms.WaitForm.Close()
                            MsgBox(AppUtilities.Messages(541) & EnvironmentProbe.GetString(-354041185) & Str(documentCount) & EnvironmentProbe.GetString(-354352264) & AppUtilities.Messages(750), MsgBoxStyle.Exclamation, EnvironmentProbe.GetString(-354033533))
                            AppUtilities.LastErrorCode = 69
                            Me.Close()
                            Exit Sub
                        End If
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354023932)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        ' ColumnNames is resized to documentCount + 1 slots and filled 1-based
                        ' from sourceTable a few lines down. sourceTable therefore needs at least
                        ' documentCount rows, and that loop has no Try.
                        ReDim AppUtilities.ColumnNames(documentCount)
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354352382)
                        sourceTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        ' The one-column preview copies the first field of sourceTable rows 0 to
                        ' 50. When sourceTable has fewer than 51 rows, the read past the end
                        ' throws inside the Try. The rows already added stay bound and the
                        ' exception message is shown.
                        nameTable = New DataTable()
                        nameTable.Columns.Add(EnvironmentProbe.GetString(-354345917))
                        Try
                            For _rowIndex = 0 To 50
                                nameRow = nameTable.NewRow()
                                nameRow(EnvironmentProbe.GetString(-354345917)) = sourceTable.Rows(_rowIndex)(0)
                                nameTable.Rows.Add(nameRow)
                            Next
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try
                        GetDataGridView1().DataSource = Nothing
                        GetDataGridView1().Rows.Clear()
                        GetDataGridView1().DataSource = nameTable
                        GetDataGridView1().Columns(0).HeaderCell.Value = EnvironmentProbe.GetString(-354046326)
                        GetDataGridView1().Visible = True
                        GetDataGridView1().Refresh()
                        GetDataGridView1().Columns(0).Frozen = True
                        For i = 1 To documentCount
                            AppUtilities.ColumnNames(i) = CStr(sourceTable.Rows(i - 1)(0))
                        Next
                        AppUtilities.ElapsedTicks = documentCount
                        sameCount = False
                        ' sameCount is true when the two ReadFirstLong results agree. Together
                        ' with ColumnMode, it selects which of four queries supplies the row
                        ' labels.
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354352439)
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354352439)
                        rowTotal = 0
                        AppUtilities.ReadFirstLong(AppUtilities.CommandText, rowTotal)
                        If AppUtilities.FileSizeBytes = rowTotal Then
                            sameCount = True
                        End If
                        If Not sameCount Then
                            If AppUtilities.ColumnMode = 1 Then
                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354352506)
                            Else
                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354351634)
                            End If
                        Else
                            If AppUtilities.ColumnMode = 1 Then
                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354351914)
                            Else
                                AppUtilities.CommandText = EnvironmentProbe.GetString(-354352100)
                            End If
                        End If
                        ' The label rows are bulk-copied into a table and a statement follows.
                        ' RowLabels is then resized to rowLabelCount + 1 and filled 1-based from
                        ' the first field, so RowLabels(k) holds the k-th label row and index 0
                        ' stays unused.
                        labelTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        AppUtilities.BulkCopyValue(labelTable, EnvironmentProbe.GetString(-354040357))
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354351270)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        rowLabelCount = labelTable.Rows.Count
                        ReDim AppUtilities.RowLabels(rowLabelCount)
                        Try
                            For _rowIndex = 0 To labelTable.Rows.Count - 1
                                AppUtilities.RowLabels(_rowIndex + 1) = CStr(labelTable.Rows(_rowIndex)(0))
                            Next
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try
                    Else
                        ' Reuse path. When the table named by this string exists, the stored
                        ' results are loaded into the controls and the chart is drawn. The main
                        ' form is minimised and taken off the taskbar, this form is maximised, and
                        ' the handler returns without weighting or clustering. IsTrialMode is
                        ' False only while the windows change.
                        tableFound = 0
                        sqlText = EnvironmentProbe.GetString(-354131755)
                        If AppUtilities.TableExists(sqlText) Then
                            tableFound = 1
                        End If
                        If tableFound = 1 Then
                            PopulateControls()
                            RefreshChart()
                            GetPanel2().Visible = False
                            GetComboBox3().Text = AppUtilities.Messages(266)
                            ' The ComboBox4 change handler is called directly with empty event
                            ' arguments, so its logic runs for the preset value without the user
                            ' changing the combo.
                            ComboBox4Changed(GetComboBox4(), New System.EventArgs())
                            AppUtilities.IsTrialMode = False
                            My.Forms.MainForm.WindowState = FormWindowState.Minimized
                            My.Forms.MainForm.ShowInTaskbar = False
                            Me.WindowState = FormWindowState.Maximized
                            Me.ShowInTaskbar = True
                            Me.Visible = True
                            AppUtilities.IsTrialMode = True
                            Exit Sub
                        End If
                        ' Otherwise names and labels are read back from stored tables and trimmed
                        ' into ColumnNames, which is resized, and RowLabels, which is not.
                        ' RowLabels must therefore already have at least rowLabelCount + 1 slots
                        ' from an earlier run.
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354351321)
                        namesTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        documentCount = namesTable.Rows.Count
                        ReDim AppUtilities.ColumnNames(documentCount)
                        For i = 1 To documentCount
                            AppUtilities.ColumnNames(i) = Trim(CStr(namesTable.Rows(i - 1)(0)))
                        Next
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354351470)
                        labelsTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        rowLabelCount = labelsTable.Rows.Count
                        For j = 1 To rowLabelCount
                            AppUtilities.RowLabels(j) = Trim(CStr(labelsTable.Rows(j - 1)(0)))
                        Next
                    End If
                    ' Trace of the two checks. With a non-zero label count, columnCount ends as
                    ' that count, for example 40. With a label count of 0, a columnCount of 300
                    ' becomes 0, while 200 stays 200.
                    If rowLabelCount <> 0 Then
                        columnCount = rowLabelCount
                    End If
                    If columnCount > 250 Then
                        columnCount = rowLabelCount
                    End If
                    ' _dataTableMain holds the entries used for weighting. Field 0 is a column id,
                    ' field 1 a 1-based row number, and field 2 is overwritten with the computed
                    ' weight later. entryCount is its row count. The preview grid shows fields 1
                    ' and 0 of the first 51 entries under the same Try pattern as above.
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354355944)
                    _dataTableMain = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    entryCount = _dataTableMain.Rows.Count
                    previewTable = New DataTable()
                    previewTable.Columns.Add(EnvironmentProbe.GetString(-354345917))
                    previewTable.Columns.Add(EnvironmentProbe.GetString(-354345892))
                    Try
                        For _rowIndex = 0 To 50
                            previewRow = previewTable.NewRow()
                            previewRow(EnvironmentProbe.GetString(-354345917)) = _dataTableMain.Rows(_rowIndex)(1)
                            previewRow(EnvironmentProbe.GetString(-354345892)) = _dataTableMain.Rows(_rowIndex)(0)
                            previewTable.Rows.Add(previewRow)
                        Next
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    GetDataGridView1().DataSource = Nothing
                    GetDataGridView1().Rows.Clear()
                    GetDataGridView1().DataSource = previewTable
                    GetDataGridView1().Visible = True
                    GetDataGridView1().Columns(0).HeaderCell.Value = EnvironmentProbe.GetString(-354046326)
                    GetDataGridView1().Columns(0).Frozen = True
                    GetDataGridView1().Refresh()
                Else
                    ' Second mode with LeftMargin = 99 only rebuilds the list controls and the
                    ' chart, then returns without weighting or clustering. The RemoveAt(0) loop
                    ' empties ComboBox6 because its upper bound is evaluated once, giving one
                    ' removal per original item.
                    If AppUtilities.LeftMargin = 99 Then
                        GetComboBox6().Visible = True
                        For _rowIndex = 1 To GetComboBox6().Items.Count
                            GetComboBox6().Items.RemoveAt(0)
                        Next
                        tableFound = 0
                        sqlText = EnvironmentProbe.GetString(-354066012)
                        If AppUtilities.TableExists(sqlText) Then
                            tableFound = 1
                        End If
                        UpdateButtonStates()
                        If tableFound = 1 Then
                            ' Items whose first field differs from the compared string are listed.
                            ' The trimmed message 720 is appended and item 0 is selected, which is
                            ' that message when no other item passed the filter. Without the
                            ' table, only that message is offered.
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-353927991)
                            listTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                            itemCount = listTable.Rows.Count
                            _rowIndex = 0
                            For _rowIndex = 0 To itemCount - 1
                                If listTable.Rows(_rowIndex)(0) <> EnvironmentProbe.GetString(-354029256) Then
                                    GetComboBox6().Items.Add(listTable.Rows(_rowIndex)(0))
                                End If
                            Next
                            GetComboBox6().Items.Add(Mid(AppUtilities.Messages(720), 4, Len(AppUtilities.Messages(720))))
                            selectedItem = GetComboBox6().Items(0)
                            GetComboBox6().Text = CStr(selectedItem)
                        Else
                            GetComboBox6().Items.Clear()
                            GetComboBox6().Items.Add(Mid(AppUtilities.Messages(720), 4, Len(AppUtilities.Messages(720))))
                            GetComboBox6().Text = Mid(AppUtilities.Messages(720), 4, Len(AppUtilities.Messages(720)))
                        End If
                        tableFound = 0
                        sqlText = EnvironmentProbe.GetString(-354066012)
                        If AppUtilities.TableExists(sqlText) Then
                            tableFound = 1
                        End If
                        UpdateButtonStates()
                        ' ComboBox3 always offers messages 266, 672 and 1248. Message 1223 is
                        ' added only when the table exists, and message 1360 only when the counted
                        ' rows are 3000 or fewer: 3000 adds it, 3001 does not.
                        GetComboBox3().Items.Clear()
                        GetComboBox3().Items.Add(AppUtilities.Messages(266))
                        If tableFound = 1 Then
                            GetComboBox3().Items.Add(AppUtilities.Messages(1223))
                        End If
                        GetComboBox3().Items.Add(AppUtilities.Messages(672))
                        GetComboBox3().Items.Add(AppUtilities.Messages(1248))
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354340924)
                        AppUtilities.TotalBytes = 0
                        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.TotalBytes)
                        If AppUtilities.TotalBytes <= 3000 Then
                            GetComboBox3().Items.Add(AppUtilities.Messages(1360))
                        End If
                        GetComboBox3().Text = AppUtilities.Messages(266)
                        GetButton4().Enabled = False
                        AppUtilities.IsLocked = False
                        GetButton10().Enabled = False
                        RefreshChart()
                        Exit Sub
                    End If
                    sqlText = EnvironmentProbe.GetString(-354040336)
                    AppUtilities.RunConditionalUpdate(sqlText)
                    ' In this mode the level is doubled, so 1 to 5 become 2 to 10. The undoubled
                    ' level is stored back into TimestampBuffer(16), so a later pass through either
                    ' mapping sees the same 1 to 5 again.
                    Select Case AppUtilities.TimestampBuffer(16)
                        Case 1
                            measureLevel = 2
                        Case 2
                            measureLevel = 4
                        Case 3
                            measureLevel = 6
                        Case 4
                            measureLevel = 8
                        Case 5
                            measureLevel = 10
                    End Select
                    ' Integer division undoes the doubling, for example 6 \ 2 = 3. For a stored
                    ' value outside 1 to 5, measureLevel stays 0 and 0 is written back, so the
                    ' buffer then holds 0 instead of its old value.
                    AppUtilities.TimestampBuffer(16) = measureLevel \ 2
                    sqlText = EnvironmentProbe.GetString(-354351020)
                    AppUtilities.RunConditionalUpdate(sqlText)
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354351013)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    ' The doubled level is spliced between a prefix and a suffix, so a stored
                    ' level of 3 puts 6 into the statement text.
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354350324) & measureLevel & EnvironmentProbe.GetString(-354350404)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354350510)
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    ' The scalar read must lie between 20 and 99999. Outside that range the value
                    ' and the upper bound are shown, LastErrorCode is set to 69 and the form
                    ' closes. For example 19 stops the load, while 20 passes.
                    If AppUtilities.FileSizeBytes < 20 Or AppUtilities.FileSizeBytes > 99999 Then
                        My.Forms.WaitForm.Close()
                        MsgBox(AppUtilities.Messages(1387) & EnvironmentProbe.GetString(-354041185) & Str(AppUtilities.FileSizeBytes) & EnvironmentProbe.GetString(-354350580) & Str(99999L) & EnvironmentProbe.GetString(-354350555) & AppUtilities.Messages(750), MsgBoxStyle.Exclamation, EnvironmentProbe.GetString(-354033533))
                        AppUtilities.LastErrorCode = 69
                        Me.Close()
                        Exit Sub
                    End If
                    sqlText = EnvironmentProbe.GetString(-354068490)
                    AppUtilities.RunConditionalUpdate(sqlText)
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354350546)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354349591)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354349671)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354349757)
                    AppUtilities.FillDataTable(AppUtilities.CommandText)
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354349801)
                    ' numberedTable gets an extra column holding 1, 2, 3 and so on in row order
                    ' before it is bulk-copied. Each row's position in the query result thus
                    ' becomes a stored number; three rows get 1, 2 and 3.
                    numberedTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    numberedTable.Columns.Add(EnvironmentProbe.GetString(-354061972))
                    For _rowIndex = 0 To numberedTable.Rows.Count - 1
                        numberedTable.Rows(_rowIndex)(EnvironmentProbe.GetString(-354061972)) = _rowIndex + 1
                    Next
                    AppUtilities.BulkCopyValue(numberedTable, EnvironmentProbe.GetString(-354068490))
                    sqlText = EnvironmentProbe.GetString(-354040336)
                    AppUtilities.RunConditionalUpdate(sqlText)
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354349855)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    sqlText = EnvironmentProbe.GetString(-354068490)
                    AppUtilities.RunConditionalUpdate(sqlText)
                End If
                '-----------------------------------------------------------------
                separator = Nothing
                ' A DelimiterKind of 0 and any value other than 1 or 2 share the same separator
                ' string.
                If AppUtilities.DelimiterKind = 0 Then
                    separator = EnvironmentProbe.GetString(-354084397)
                ElseIf AppUtilities.DelimiterKind = 1 Then
                    separator = EnvironmentProbe.GetString(-354028885)
                ElseIf AppUtilities.DelimiterKind = 2 Then
                    separator = EnvironmentProbe.GetString(-354029541)
                Else
                    separator = EnvironmentProbe.GetString(-354084397)
                End If
                '-----------------------------------------------------------------
                If AppUtilities.TimestampBuffer(7) = 5 Then
                    My.Forms.WaitForm.Close()
                    saveDialog = New SaveFileDialog()
                    saveDialog.FileName = EnvironmentProbe.GetString(-354112745)
                    saveDialog.Filter = EnvironmentProbe.GetString(-354084530)
                    saveDialog.Title = EnvironmentProbe.GetString(-354084517)
                    saveDialog.InitialDirectory = AppUtilities.DataFolderPath
                    If Not AppUtilities.IsDirty Then
                        If saveDialog.ShowDialog() = DialogResult.OK AndAlso saveDialog.FileName <> String.Empty Then
                            Try
                                ' The existing file is deleted first and the writer then opens in
                                ' append mode, so each export starts from an empty file instead of
                                ' adding to an older one.
                                AppUtilities.DeleteFileIfExists((saveDialog.FileName))
                                Using writer As New System.IO.StreamWriter(saveDialog.FileName, True)
                                    writer.WriteLine(EnvironmentProbe.GetString(-354112998) & separator & EnvironmentProbe.GetString(-354112902) & separator & EnvironmentProbe.GetString(-354349895))
                                    For _rowIndex = 0 To entryCount - 1
                                        Dim line As String = Nothing
                                        ' Str writes a leading space before a number that is not
                                        ' negative, so 12 becomes " 12" in the file. In this mode
                                        ' the third field of each line is a fixed string.
                                        line = Str(_dataTableMain.Rows(_rowIndex)(0)) & separator & Str(_dataTableMain.Rows(_rowIndex)(1)) & separator & EnvironmentProbe.GetString(-354041232)
                                        writer.WriteLine(line)
                                    Next
                                    writer.Close()
                                End Using
                            Catch ex As Exception
                                MessageBox.Show(ex.Message)
                            End Try
                        End If
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354350008)
                        exportTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        ' In the second mode the export table is read before the dialog opens, so
                        ' the query runs even when the user cancels. The header lists its first
                        ' two names in the opposite order to the first mode, and all three fields
                        ' come from the table.
                        If saveDialog.ShowDialog() = DialogResult.OK AndAlso saveDialog.FileName <> String.Empty Then
                            Try
                                AppUtilities.DeleteFileIfExists((saveDialog.FileName))
                                Using writer As New System.IO.StreamWriter(saveDialog.FileName, True)
                                    writer.WriteLine(EnvironmentProbe.GetString(-354112902) & separator & EnvironmentProbe.GetString(-354112998) & separator & EnvironmentProbe.GetString(-354349895))
                                    For _rowIndex = 0 To exportTable.Rows.Count - 1
                                        Dim line As String = Nothing
                                        line = Str(exportTable.Rows(_rowIndex)(0)) & separator & Str(exportTable.Rows(_rowIndex)(1)) & separator & Str(exportTable.Rows(_rowIndex)(2))
                                        writer.WriteLine(line)
                                    Next
                                    writer.Close()
                                End Using
                            Catch ex As Exception
                                MessageBox.Show(ex.Message)
                            End Try
                        End If
                    End If
                    ' The second file has two fields per line. The first is passed through Str,
                    ' and the second is appended as it is, without the leading space that Str
                    ' adds.
                    secondSaveDialog = New SaveFileDialog()
                    secondSaveDialog.FileName = EnvironmentProbe.GetString(-354349117)
                    secondSaveDialog.Filter = EnvironmentProbe.GetString(-354084530)
                    secondSaveDialog.Title = EnvironmentProbe.GetString(-354084517)
                    secondSaveDialog.InitialDirectory = AppUtilities.DataFolderPath
                    If secondSaveDialog.ShowDialog() = DialogResult.OK AndAlso secondSaveDialog.FileName <> String.Empty Then
                        If Not AppUtilities.IsDirty Then
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354349094)
                        Else
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354349238)
                        End If
                        summaryTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        Try
                            AppUtilities.DeleteFileIfExists((secondSaveDialog.FileName))
                            Using writer As New System.IO.StreamWriter(secondSaveDialog.FileName, True)
                                writer.WriteLine(EnvironmentProbe.GetString(-354112998) & separator & EnvironmentProbe.GetString(-354112981))
                                For _rowIndex = 0 To summaryTable.Rows.Count - 1
                                    Dim line As String = Nothing
                                    line = (Str(summaryTable.Rows(_rowIndex)(0)) & separator) + summaryTable.Rows(_rowIndex)(1)
                                    writer.WriteLine(line)
                                Next
                                writer.Close()
                            End Using
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try
                    End If
                End If
                '-----------------------------------------------------------------
                If AppUtilities.IsDirty Then
                    ' Second mode. _dataTableMain is reloaded from another query whose third field
                    ' holds stored values; these become the starting weights below. The grid
                    ' previews its first 51 entries, and entryCount and documentCount are read
                    ' again, so the weighting uses this table's size and the re-queried count.
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354356167)
                    _dataTableMain = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    weightTable = New DataTable()
                    weightTable.Columns.Add(EnvironmentProbe.GetString(-354356978))
                    weightTable.Columns.Add(EnvironmentProbe.GetString(-354345892))
                    Try
                        For _rowIndex = 0 To 50
                            weightRow = weightTable.NewRow()
                            weightRow(EnvironmentProbe.GetString(-354356978)) = _dataTableMain.Rows(_rowIndex)(1)
                            weightRow(EnvironmentProbe.GetString(-354345892)) = _dataTableMain.Rows(_rowIndex)(0)
                            weightTable.Rows.Add(weightRow)
                        Next
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    GetDataGridView1().DataSource = Nothing
                    GetDataGridView1().Rows.Clear()
                    GetDataGridView1().DataSource = weightTable
                    GetDataGridView1().Columns(0).HeaderCell.Value = EnvironmentProbe.GetString(-354046326)
                    GetDataGridView1().Columns(0).Frozen = True
                    GetDataGridView1().Visible = True
                    GetDataGridView1().Refresh()
                    entryCount = _dataTableMain.Rows.Count
                    sqlText = EnvironmentProbe.GetString(-354351020)
                    AppUtilities.RunConditionalUpdate(sqlText)
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354350510)
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    documentCount = CInt(AppUtilities.FileSizeBytes)
                End If
                '---------------------------- TF-IDF weighting ----------------------------
                ReDim rowOffsets(entryCount - 1)
                ' Sparse layout. rowOffsets holds each entry's zero-based row (field 1 minus 1),
                ' and weights holds its starting value: the stored third field in the second mode
                ' and 1 in the first. columnCounts is indexed by field 0, so every id there must
                ' lie between 0 and columnCount. With entryCount = 0, ReDim to -1 yields empty
                ' arrays.
                ReDim weights(entryCount - 1)
                ReDim columnStart(columnCount)
                ReDim columnCounts(columnCount)
                ReDim documentFrequency(columnCount)
                If AppUtilities.IsDirty Then
                    For _rowIndex = 0 To _dataTableMain.Rows.Count - 1
                        columnCounts(CInt(_dataTableMain.Rows(_rowIndex)(0))) += 1
                        rowOffsets(_rowIndex) = CInt(_dataTableMain.Rows(_rowIndex)(1) - 1)
                        weights(_rowIndex) = CDbl(_dataTableMain.Rows(_rowIndex)(2))
                    Next
                Else
                    For _rowIndex = 0 To _dataTableMain.Rows.Count - 1
                        columnCounts(CInt(_dataTableMain.Rows(_rowIndex)(0))) += 1
                        rowOffsets(_rowIndex) = CInt(_dataTableMain.Rows(_rowIndex)(1) - 1)
                        weights(_rowIndex) = 1
                    Next
                End If
                ' columnStart is a running sum that starts at id 1: columnStart(k) =
                ' columnCounts(1) + ... + columnCounts(k), and the last slot is set to entryCount.
                ' Slot k covers entries columnStart(k) to columnStart(k+1) - 1, which matches id k
                ' + 1 only if _dataTableMain is ordered by field 0. For example, counts 2, 3 and 1
                ' for ids 1 to 3 with 6 entries give starts 0, 2, 5 and 6.
                ReDim columnStart(columnCount)
                columnStart(0) = 0
                For _rowIndex = 1 To columnCount - 1
                    If _rowIndex = 1 Then
                        columnStart(_rowIndex) = columnCounts(_rowIndex)
                    Else
                        columnStart(_rowIndex) = columnCounts(_rowIndex) + columnStart(_rowIndex - 1)
                    End If
                Next
                columnStart(columnCount) = entryCount
                ReDim norms(columnCount)
                columnTotal = columnCount
                ' documentFrequency(k) is the number of entries in slot k; with the starts 0, 2, 5
                ' and 6 above it is 2, 3 and 1.
                For _rowIndex = 0 To columnTotal - 1
                    documentFrequency(_rowIndex) = columnStart(_rowIndex + 1) - columnStart(_rowIndex)
                Next
                documentTotal = documentCount
                ' Each entry is multiplied by ln(documentTotal / frequency), and its square is
                ' added to the slot sum in Single precision. Each entry is then divided by the
                ' square root of its slot sum. Example: 100 documents and a slot of four entries
                ' of weight 1 give ln 25 ≈ 3.219, a sum ≈ 41.45, a root ≈ 6.438, and a final
                ' weight of 0.5 each. The division 100 / 4 on Integers yields a Double in VB.
                Try
                    For _rowIndex = 0 To columnTotal - 1
                        For entryIndex = columnStart(_rowIndex) To columnStart(_rowIndex + 1) - 1
                            weights(entryIndex) = weights(entryIndex) * Math.Log(documentTotal / documentFrequency(_rowIndex))
                            norms(_rowIndex) = CSng(norms(_rowIndex) + weights(entryIndex) ^ 2)
                        Next
                    Next
                    For _rowIndex = 0 To columnTotal - 1
                        For entryIndex = columnStart(_rowIndex) To columnStart(_rowIndex + 1) - 1
                            weights(entryIndex) = weights(entryIndex) / Math.Sqrt(norms(_rowIndex))
                            ' When a slot's frequency equals documentTotal, ln 1 = 0 and the sum
                            ' stays 0, so 0 / 0 gives NaN; such entries get the fixed 0.0005
                            ' instead. A slot with no entries skips both loops, so its frequency
                            ' of 0 is never divided by.
                            If Double.IsNaN(weights(entryIndex)) Then
                                weights(entryIndex) = 0.0005
                            End If
                        Next
                    Next
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
                ' The normalised weights replace field 2 row by row, so weights(i) must still line
                ' up with row i. The table is then bulk-copied into the table named by
                ' weightTableName, which is the same name passed to RunConditionalUpdate just
                ' before, and disposed.
                For _rowIndex = 0 To _dataTableMain.Rows.Count - 1
                    _dataTableMain.Rows(_rowIndex)(2) = weights(_rowIndex)
                Next
                sqlText = EnvironmentProbe.GetString(-354355455)
                AppUtilities.RunConditionalUpdate(sqlText)
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354355439)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                weightTableName = EnvironmentProbe.GetString(-354355455)
                AppUtilities.BulkCopyValue(_dataTableMain, weightTableName)
                _dataTableMain.Dispose()
                '---------------------------- clustering ----------------------------
                If AppUtilities.TabIndex > 10 Then
                    ' At least 10 clusters are requested: a TabIndex of 14 gives 14, and 7 gives
                    ' 10. The pair, distance and score matrices are each sized (clusterCount + 1)
                    ' by (clusterCount + 1), and documentClusters gets documentCount + 1 slots
                    ' using the count from whichever branch ran above.
                    clusterCount = AppUtilities.TabIndex
                Else
                    clusterCount = 10
                End If
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354355457)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354355542)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                ReDim documentClusters(documentCount)
                AppUtilities.ErrorCount = 3
                ReDim clusterPairs(clusterCount, clusterCount)
                ReDim clusterDistances(clusterCount, clusterCount)
                ReDim clusterScores(clusterCount, clusterCount)
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                GetStatusLabel().ForeColor = Color.White
                ' RunSegmentation receives the sparse layout built above (columnStart, rowOffsets
                ' and the normalised weights) together with the document, column and entry counts
                ' and the arrays sized just before.
                ClusterAnalysis.RunSegmentation(clusterCount, documentClusters, documentCount, columnCount, entryCount, columnStart, rowOffsets, weights, clusterPairs, clusterDistances, clusterScores)
                ' FileIndex was reset to 0 on entry. Unless it is above 1 at this point, a message
                ' is shown and the form is closed. Otherwise LastErrorCode takes FileIndex and
                ' TabIndex becomes FileIndex + 1, so 6 gives 7.
                If AppUtilities.FileIndex <= 1 Then
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    My.Forms.WaitForm.Close()
                    MsgBox(EnvironmentProbe.GetString(-354355621), MsgBoxStyle.Exclamation)
                    Me.Close()
                Else
                    AppUtilities.LastErrorCode = AppUtilities.FileIndex
                    AppUtilities.TabIndex = CShort(AppUtilities.FileIndex + 1)
                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    GetSubtitleLabel().ForeColor = Color.White
                    GetSubtitleLabel().Refresh()
                    ' Second mode only: one more statement runs between two RunConditionalUpdate
                    ' calls before any results are read back.
                    If AppUtilities.IsDirty Then
                        sqlText = EnvironmentProbe.GetString(-354040427)
                        AppUtilities.RunConditionalUpdate(sqlText)
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354356973)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        sqlText = EnvironmentProbe.GetString(-354040336)
                        AppUtilities.RunConditionalUpdate(sqlText)
                    End If
                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    GetCaptionLabel().ForeColor = Color.White
                    GetCaptionLabel().Refresh()
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354357116)
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    ' The label is a fixed prefix followed by the scalar read, with Trim removing
                    ' the space Str puts in front, so 12 gives the prefix followed by "12".
                    ' FileIndex is then replaced by that value, and this value is what RunAnalysis
                    ' receives.
                    clusterLabel = EnvironmentProbe.GetString(-354025749) & Trim(Str(AppUtilities.FileSizeBytes))
                    AppUtilities.FileIndex = CShort(AppUtilities.FileSizeBytes)
                    AppUtilities.RunConditionalUpdate(_filePaths(3))
                    RunAnalysis(AppUtilities.IsDirty, True, clusterLabel, AppUtilities.FileIndex)
                    ' ComboBox6 is emptied with the same RemoveAt(0) pattern and refilled from the
                    ' item table when that table exists. Text is set to row 0's value on each
                    ' pass, so the shown item is row 0's value. In the second mode, rows equal to
                    ' the compared string are left out. The trimmed message 720 is added last in
                    ' both cases.
                    For _rowIndex = 1 To GetComboBox6().Items.Count
                        GetComboBox6().Items.RemoveAt(0)
                    Next
                    tableFound = 0
                    sqlText = EnvironmentProbe.GetString(-354066012)
                    If AppUtilities.TableExists(sqlText) Then
                        tableFound = 1
                    End If
                    UpdateButtonStates()
                    If tableFound = 1 Then
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354357057)
                        itemTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        itemCount = itemTable.Rows.Count
                        If Not AppUtilities.IsDirty Then
                            GetComboBox6().Items.Clear()
                            _rowIndex = 0
                            For _rowIndex = 0 To itemCount - 1
                                GetComboBox6().Items.Add(itemTable.Rows(_rowIndex)(0))
                                GetComboBox6().Text = CStr(itemTable.Rows(0)(0))
                            Next
                        Else
                            _rowIndex = 0
                            For _rowIndex = 0 To itemCount - 1
                                If itemTable.Rows(_rowIndex)(0) <> EnvironmentProbe.GetString(-354029256) Then
                                    GetComboBox6().Items.Add(itemTable.Rows(_rowIndex)(0))
                                    GetComboBox6().Text = CStr(itemTable.Rows(0)(0))
                                End If
                            Next
                        End If
                        itemTable.Dispose()
                        GetComboBox6().Items.Add(Mid(AppUtilities.Messages(720), 4, Len(AppUtilities.Messages(720))))
                    Else
                        GetComboBox6().Items.Clear()
                        GetComboBox6().Items.Add(Mid(AppUtilities.Messages(720), 4, Len(AppUtilities.Messages(720))))
                        GetComboBox6().Text = Mid(AppUtilities.Messages(720), 4, Len(AppUtilities.Messages(720)))
                    End If
                    ' ComboBox7 to 9 list 1 to ZoomLevel as Str values, each with a leading space.
                    ' A ZoomLevel of 0 or less leaves them empty, and their Text is then set to
                    ' fixed strings whether or not those strings are among the items.
                    For _rowIndex = 1 To GetComboBox9().Items.Count
                        GetComboBox9().Items.RemoveAt(0)
                    Next
                    GetComboBox7().Items.Clear()
                    GetComboBox8().Items.Clear()
                    GetComboBox9().Items.Clear()
                    For _rowIndex = 1 To AppUtilities.ZoomLevel
                        GetComboBox7().Items.Add(Str(_rowIndex))
                        GetComboBox8().Items.Add(Str(_rowIndex))
                        GetComboBox9().Items.Add(Str(_rowIndex))
                    Next
                    GetComboBox7().Text = EnvironmentProbe.GetString(-354041232)
                    GetComboBox8().Text = EnvironmentProbe.GetString(-354041224)
                    GetComboBox9().Text = EnvironmentProbe.GetString(-354041232)
                    SelectionCombo.Items.Clear()
                    SelectionCombo.Items.Add(EnvironmentProbe.GetString(-354036422))
                    SelectionCombo.Text = EnvironmentProbe.GetString(-354036422)
                    GetComboBox3().Items.Clear()
                    GetComboBox3().Items.Add(AppUtilities.Messages(266))
                    If tableFound = 1 Then
                        GetComboBox3().Items.Add(AppUtilities.Messages(1223))
                    End If
                    GetComboBox3().Items.Add(AppUtilities.Messages(672))
                    GetComboBox3().Items.Add(AppUtilities.Messages(1248))
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    '-----------------------------------------------------------------
                    If Not AppUtilities.IsDirty Then
                        ' First-mode finish. The scalar count drives two limits, both applied only
                        ' when Labels(1) differs from the compared string: 3000 or fewer adds
                        ' message 308 to ComboBox3, and 100000 or fewer enables Button20.
                        GetComboBox3().Text = AppUtilities.Messages(266)
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354144532)
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        itemCount = CInt(AppUtilities.FileSizeBytes)
                        If itemCount <= 3000 And AppUtilities.Labels(1) <> EnvironmentProbe.GetString(-354341835) Then
                            GetComboBox3().Items.Add(AppUtilities.Messages(308))
                        End If
                        If itemCount <= 100000 And AppUtilities.Labels(1) <> EnvironmentProbe.GetString(-354341835) Then
                            GetButton20().Enabled = True
                        Else
                            GetButton20().Enabled = False
                        End If
                        GetButton12().Enabled = True
                        PrimaryButton.Enabled = True
                        GetButton3().Enabled = True
                        GetTitleLabel().Visible = False
                        GetStatusLabel().Visible = False
                        GetSubtitleLabel().Visible = False
                        GetCaptionLabel().Visible = False
                        GetInfoLabel().Visible = False
                        GetComboBox9().Visible = True
                        GetGroupBox1().Visible = True
                        GetComboBox5().Visible = True
                        GetButton8().Visible = True
                        GetButton7().Visible = True
                        GetButton5().Visible = True
                        GetButton6().Visible = True
                        GetButton9().Visible = True
                        GetComboBox1().Visible = True
                        GetButton10().Visible = True
                        GetButton20().Visible = True
                        GetButton2().Visible = True
                        GetButton4().Visible = True
                        GetGroupBox4().Visible = True
                        GetGroupBox5().Visible = True
                        GetGroupBox6().Visible = True
                        GetComboBox7().Visible = True
                        GetComboBox8().Visible = True
                        GetComboBox4().Visible = True
                        GetButton11().Visible = True
                        GetComboBox3().Visible = True
                        GetButton1().Visible = True
                        ' totalCount comes from one of two queries depending on Labels(1).
                        ' selectedCount is read next, and both feed the summary box.
                        If AppUtilities.Labels(1) = EnvironmentProbe.GetString(-354341835) Then
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354062201)
                            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                            totalCount = CInt(AppUtilities.FileSizeBytes)
                        Else
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354144532)
                            AppUtilities.FileSizeBytes = 0
                            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                            totalCount = CInt(AppUtilities.FileSizeBytes)
                        End If
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354357129)
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        selectedCount = CInt(AppUtilities.FileSizeBytes)
                        My.Forms.WaitForm.Close()
                        LoadDataGrid()
                        GetChartControl().Visible = False
                        GetPepcoControl().Visible = False
                        GetGraphControl().Visible = False
                        clusterIndex = AppUtilities.FileIndex
                        ' The summary shows selectedCount as a percentage of totalCount; the value
                        ' is formatted, turned back into a number with CDbl and printed with Str,
                        ' so 250 of 1000 gives 25. The cluster figures shown are TabIndex and
                        ' clusterIndex, and clusterIndex is FileIndex as it stands after
                        ' RunAnalysis.
                        MsgBox(AppUtilities.Messages(1603) & EnvironmentProbe.GetString(-354041185) & Str(selectedCount) & EnvironmentProbe.GetString(-354357221) & Str(CDbl(Format(selectedCount / totalCount * 100, EnvironmentProbe.GetString(-354357201)))) & EnvironmentProbe.GetString(-354357197) & AppUtilities.Messages(1604) & EnvironmentProbe.GetString(-354041185) & Str(totalCount) & EnvironmentProbe.GetString(-354356282) & AppUtilities.Messages(1605) & EnvironmentProbe.GetString(-354356279) & Str(AppUtilities.TabIndex) & EnvironmentProbe.GetString(-354032587) & AppUtilities.Messages(1606) & EnvironmentProbe.GetString(-354033414) & AppUtilities.Messages(1607) & EnvironmentProbe.GetString(-354356258) & Str(clusterIndex) & EnvironmentProbe.GetString(-354083468) & AppUtilities.Messages(1606) & EnvironmentProbe.GetString(-354033414) & AppUtilities.Messages(1608) & EnvironmentProbe.GetString(-354033414) & AppUtilities.Messages(1609), MsgBoxStyle.Information, AppUtilities.Messages(1610))
                        ' This check uses totalCount and replaces the Button20 state set earlier
                        ' from itemCount, so it decides the final enabled state.
                        If totalCount <= 100000 And AppUtilities.Labels(1) <> EnvironmentProbe.GetString(-354341835) Then
                            GetButton20().Enabled = True
                        Else
                            GetButton20().Enabled = False
                        End If
                    Else
                        ' Second-mode finish. ComboBox3 gets message 1360 only when the counted
                        ' rows are 3000 or fewer. The summary uses the same percentage formula as
                        ' the first mode, with totalCount taken from a different query.
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354340924)
                        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        If AppUtilities.FileSizeBytes <= 3000 Then
                            GetComboBox3().Items.Add(AppUtilities.Messages(1360))
                        End If
                        GetComboBox3().Text = AppUtilities.Messages(266)
                        GetButton12().Enabled = True
                        PrimaryButton.Enabled = True
                        GetButton3().Enabled = True
                        GetTitleLabel().Visible = False
                        GetStatusLabel().Visible = False
                        GetSubtitleLabel().Visible = False
                        GetCaptionLabel().Visible = False
                        GetInfoLabel().Visible = False
                        GetComboBox9().Visible = True
                        GetGroupBox1().Visible = True
                        GetComboBox5().Visible = True
                        GetButton8().Visible = True
                        GetButton5().Visible = True
                        GetButton6().Visible = True
                        GetButton9().Visible = True
                        GetComboBox1().Visible = True
                        GetGroupBox4().Visible = True
                        GetGroupBox5().Visible = True
                        GetGroupBox6().Visible = True
                        GetComboBox7().Visible = True
                        GetComboBox8().Visible = True
                        GetComboBox4().Visible = True
                        GetButton2().Visible = True
                        GetButton4().Visible = True
                        GetButton10().Visible = True
                        GetButton7().Visible = True
                        GetComboBox3().Visible = True
                        GetButton1().Visible = True
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354128930)
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        totalCount = CInt(AppUtilities.FileSizeBytes)
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354357129)
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        selectedCount = CInt(AppUtilities.FileSizeBytes)
                        clusterIndex = AppUtilities.FileIndex
                        My.Forms.WaitForm.Close()
                        LoadDataGrid()
                        MsgBox(AppUtilities.Messages(1587) & EnvironmentProbe.GetString(-354041185) & Str(selectedCount) & EnvironmentProbe.GetString(-354357221) & Str(CDbl(Format(selectedCount / totalCount * 100, EnvironmentProbe.GetString(-354357201)))) & EnvironmentProbe.GetString(-354357197) & AppUtilities.Messages(1604) & EnvironmentProbe.GetString(-354041185) & Str(totalCount) & EnvironmentProbe.GetString(-354356282) & AppUtilities.Messages(1605) & EnvironmentProbe.GetString(-354356279) & Str(AppUtilities.TabIndex) & EnvironmentProbe.GetString(-354032587) & AppUtilities.Messages(1606) & EnvironmentProbe.GetString(-354033414) & AppUtilities.Messages(1607) & EnvironmentProbe.GetString(-354356258) & Str(clusterIndex) & EnvironmentProbe.GetString(-354083468) & AppUtilities.Messages(1606) & EnvironmentProbe.GetString(-354033414) & AppUtilities.Messages(1608) & EnvironmentProbe.GetString(-354033414) & AppUtilities.Messages(1609), MsgBoxStyle.Information, AppUtilities.Messages(1612))
                        GetButton14().Visible = True
                        ' Button14 was made visible on the previous line. It stays visible and is
                        ' enabled only when selectedCount is 3000 or fewer and Labels(13) equals
                        ' the compared string. Above 3000 it stays visible and keeps the disabled
                        ' state set earlier during the load.
                        If selectedCount <= 3000 Then
                            If AppUtilities.Labels(13) = EnvironmentProbe.GetString(-354026392) Then
                                GetButton14().Enabled = True
                                GetButton14().Visible = True
                            Else
                                GetButton14().Enabled = False
                                GetButton14().Visible = False
                            End If
                        End If
                    End If
                    '-----------------------------------------------------------------
                    GetGraphSheet().Visible = False
                    ' Hiding the graph sheet and showing it again makes the control repaint after
                    ' the grid and combos have been refilled.
                    GetGraphSheet().Visible = True
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    AppUtilities.IsTrialMode = False
                    ' The main form is minimised and removed from the taskbar, while this form is
                    ' maximised and placed on it. IsTrialMode is False only during these window
                    ' changes, the same pattern as on the reuse path above.
                    My.Forms.MainForm.WindowState = FormWindowState.Minimized
                    My.Forms.MainForm.ShowInTaskbar = False
                    Me.WindowState = FormWindowState.Maximized
                    Me.ShowInTaskbar = True
                    Me.Visible = True
                    AppUtilities.IsTrialMode = True
                    GetButton1().Enabled = True
                    registryValue = CStr(My.Computer.Registry.GetValue(EnvironmentProbe.GetString(-353903253), EnvironmentProbe.GetString(-354356255), Nothing))
                    ' Val turns the registry value into a number. A missing value, or one that
                    ' does not begin with digits, gives 0, so any result below 1 opens the
                    ' registration dialog with this form as sender.
                    If Val(registryValue) < 1 Then
                        ShowRegistrationDialog(Me, New System.EventArgs())
                    End If
                End If
            End If
        End If
    End Sub

End Class
