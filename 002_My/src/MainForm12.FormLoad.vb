' Prepares this form when it loads. It registers the Nevron license and fills captions from the
' Messages table and from numbered strings returned by EnvironmentProbe.GetString. IsCompressed
' then chooses one of two layouts: a file list with captions tied to FileTypeCode, or a summary
' box with its own captions and combo boxes. Both layouts call PopulateListView, which loads
' ListView1 from a SQL command picked by the same flag. Both the load handler and PopulateListView
' write the shared CommandText field. The summary text is built last, from labels set earlier, so
' those captions must already be in place.
Option Strict Off
Option Explicit On

Partial Friend NotInheritable Class MainForm12
    Inherits System.Windows.Forms.Form

    Private Sub HandleFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The license is registered with the shared NLicenseManager instance before any other step
        ' in the handler.
        Dim objNLicense As New Nevron.NLicense("YOUR-NEVRON-LICENSE-KEY")
        Nevron.NLicenseManager.Instance.SetLicense(objNLicense)
        Nevron.NLicenseManager.Instance.LockLicense = True

        ' cStr is set to an empty string before BuildTemplate is called, and whatever it holds
        ' afterwards becomes the uppercased tool strip text.
        Dim [cStr] As String
        If IsAnimated Then
            ' Dark colors are applied to the whole control tree only when IsAnimated is set;
            ' otherwise the designer colors stay.
            Call ApplyDarkColorsRecursive(Me, HighlightColor, BorderColor)
        End If
        ' A single-line TextBox sizes its own height, so Multiline is switched on to let the
        ' hosted box take other heights; it is then pinned to Y = 0 and keeps its X.
        GetToolStripTextBox().TextBox.Multiline = True
        GetToolStripTextBox().TextBox.Location = New Point(GetToolStripTextBox().TextBox.Location.X, 0)

        [cStr] = String.Empty
        Call BuildTemplate(EnvironmentProbe.GetString(-353538986), [cStr], SearchKeyword)
        GetToolStripTextBox().TextBox.Text = UCase([cStr])

        Me.Icon = My.Forms.MainWindow.Icon

        ' The tool strip must already hold at least four items, or these indexed assignments
        ' throw.
        GetToolStrip().Items(0).Text = Messages(1735)
        GetToolStrip().Items(1).Text = Messages(1734)
        GetToolStrip().Items(2).Text = Messages(1713)
        GetToolStrip().Items(3).Text = "CorText"

        ' IsTrialMode is cleared before VerifyLicenseState and set back to True near the end of
        ' the handler, the same bracket PopulateListView uses around its own work.
        IsTrialMode = False
        Call VerifyLicenseState()
        ' FileTypeCode values outside 1–4 get the same tooltip as code 1.
        Select Case FileTypeCode
            Case 1
                GetToolTip().SetToolTip(GetPictureBox2(), EnvironmentProbe.GetString(-354058838))
            Case 2
                GetToolTip().SetToolTip(GetPictureBox2(), EnvironmentProbe.GetString(-354058965))
            Case 3
                GetToolTip().SetToolTip(GetPictureBox2(), EnvironmentProbe.GetString(-354059194))
            Case 4
                GetToolTip().SetToolTip(GetPictureBox2(), EnvironmentProbe.GetString(-354058282))
            Case Else
                GetToolTip().SetToolTip(GetPictureBox2(), EnvironmentProbe.GetString(-354058838))
        End Select

        ' The file-list layout is used when IsCompressed is False.
        If Not (IsCompressed) Then
            GetFileListBox().Visible = True
            ' Setting SelectedIndex to 0 throws ArgumentOutOfRangeException if the file list has
            ' no items at this point.
            GetFileListBox().SelectedIndex = 0
            IsLocked = False
            Call RunConditionalUpdate(EnvironmentProbe.GetString(-354070435))
            Labels(3) = String.Empty
            ' This title is replaced later in the same branch by one that adds the domain name, so
            ' only the later one is shown.
            Me.Text = EnvironmentProbe.GetString(-354162368) & UCase(Messages(1528))

            GetLabel8().Text = Messages(1501)
            ' This Select Case has no Case Else, so for a FileTypeCode outside 1–4 these three
            ' labels keep their designer text. Codes 2 and 3 share the same ModeLabel3 string.
            Select Case FileTypeCode
                Case 1
                    GetLabel5().Text = EnvironmentProbe.GetString(-353538970)
                    GetModeLabel2().Text = EnvironmentProbe.GetString(-353539066)
                    GetModeLabel3().Text = EnvironmentProbe.GetString(-353539563)
                Case 2
                    GetLabel5().Text = EnvironmentProbe.GetString(-353538107)
                    GetModeLabel2().Text = EnvironmentProbe.GetString(-353538079)
                    GetModeLabel3().Text = EnvironmentProbe.GetString(-353538148)
                Case 3
                    GetLabel5().Text = EnvironmentProbe.GetString(-353538128)
                    GetModeLabel2().Text = EnvironmentProbe.GetString(-353538224)
                    GetModeLabel3().Text = EnvironmentProbe.GetString(-353538148)
                Case 4
                    GetLabel5().Text = EnvironmentProbe.GetString(-353538283)
                    GetModeLabel2().Text = EnvironmentProbe.GetString(-353538253)
                    GetModeLabel3().Text = EnvironmentProbe.GetString(-353538314)
            End Select

            GetSequenceCountLabel().Text = Messages(1378)
            GetGroupBox14().Text = Messages(1523)
            ' ToTitleCase leaves words that are all upper case unchanged, so the text is
            ' lowercased first. For example, "METERS" becomes "meters" and then "Meters".
            GetUnitsLabel().Text = LCase(Messages(1587))
            Dim textInfo As System.Globalization.TextInfo = New System.Globalization.CultureInfo("en", False).TextInfo
            GetUnitsLabel().Text = textInfo.ToTitleCase(GetUnitsLabel().Text)

            GetButton20().Text = Messages(1309)

            Call RunStep(27)
            Call RunStep(17)
            Call RunStep(18)

            GetButton17().Text = "[" & Messages(1377) & "]"
            ' FileTypeCode 4 shows "..." on Button18, and on Button15 below, in place of a
            ' caption.
            If FileTypeCode <> 4 Then
                GetButton18().Text = UCase(Messages(1521))
            Else
                GetButton18().Text = "..."
            End If
            GetResultsLabel().Text = UCase(Messages(177))

            ' As above, a FileTypeCode outside 1–4 leaves Button16's caption unchanged.
            Select Case FileTypeCode
                Case 1
                    GetButton16().Text = EnvironmentProbe.GetString(-353538376)
                Case 2
                    GetButton16().Text = EnvironmentProbe.GetString(-353539871)
                Case 3
                    GetButton16().Text = EnvironmentProbe.GetString(-353538466)
                Case 4
                    GetButton16().Text = EnvironmentProbe.GetString(-353538445)
            End Select

            GetButton5().Text = Messages(907) & " " & vbCrLf & Messages(631)
            GetLabel7().Text = UCase(Messages(1520)) & " " & vbCrLf &
                            UCase(Messages(1427))
            GetButton19().Text = UCase(Messages(1412)) & " " & vbCrLf &
                            UCase(Messages(1134))
            GetButton19().BackColor = Color.Gold
            If FileTypeCode <> 4 Then
                GetButton15().Text = Messages(878) & " " & vbCrLf & UCase(Messages(1520))
            Else
                GetButton15().Text = "..."
            End If
            GetTextBox().Text = UCase(StatusText)
            GetButton25().Text = UCase(Messages(1527)) & " " & vbCrLf & UCase(Messages(1523)) & EnvironmentProbe.GetString(-354033111)
            GetTotalsLabel().Text = UCase(Messages(1527)) & EnvironmentProbe.GetString(-353538508)
            ' The last character of Messages(1160) is dropped and the rest is trimmed. For
            ' example, "Print:" becomes "Print". If the message is empty, Left receives a length
            ' of -1 and throws.
            GetButton23().Text = Trim(Microsoft.VisualBasic.Left(Messages(1160), Len(Messages(1160)) - 1)) & " " & vbCrLf & UCase(Messages(1520))

            If FileTypeCode <> 4 Then
                GetDocumentsLabel().Text = UCase(Messages(1412)) & " " & vbCrLf & UCase(Messages(1522)) & " " & vbCrLf &
                    UCase(Messages(1508))
            Else
                ' The first line of the text differs for FileTypeCode 4; the last two lines are
                ' the same as in the other branch.
                GetDocumentsLabel().Text = EnvironmentProbe.GetString(-353545788) & UCase(Messages(1522)) & " " & vbCrLf & UCase(Messages(1508))
            End If


            Call RunStep(25)
            Call RunStep(28)
            ' The group box caption is cut to at most 22 characters; shorter text passes through
            ' unchanged.
            GetGroupBox4().Text = Microsoft.VisualBasic.Left(Trim(UCase(Messages(50))), 22)
            GetGroupBox3().Text = Messages(485)
            GetButton21().Text = UCase(Messages(1520)) & EnvironmentProbe.GetString(-353545769)
            Call RunStep(26)
            GetMatrixLabel().Text = String.Empty
            Call RunStep(22)
            Call RunStep(23)
            GetLabel3().Text = Messages(953)
            GetEtaLabel().Text = Messages(744)
            GetButton22().Text = UCase(Messages(714))
            Call RunConditionalUpdate(EnvironmentProbe.GetString(-354067596))
            ' CommandText is a shared field. It is set here and run at once, because
            ' PopulateListView overwrites it a few steps later.
            CommandText = EnvironmentProbe.GetString(-354150263)
            Call ExecuteNonQuery(CommandText)
            Call RunConditionalUpdate(EnvironmentProbe.GetString(-354067577))

            GetComboBox4().Items.Clear()

            GetLabel6().Text = "cosmo " & DomainName & " asset"
            GetLabel6().Visible = True
            Call PopulateListView()

            Dim i As Integer
            ' This clears slots 1 to 50 of _rowValues; slot 0 is not touched, so the array needs
            ' an upper bound of at least 50.
            For i = 1 To 50
                _rowValues(i) = String.Empty
            Next
            _columnWidth = 0
            _filterState = 0
            InputLength = 0
            RetryCount = 50
            Dim cfe As String
            cfe = DomainName
            ' This is the final title for the file-list layout, with the domain name in brackets.
            Me.Text = EnvironmentProbe.GetString(-354175786) & UCase(Messages(1528)) & " [" & UCase(Messages(324)) & " " & UCase(cfe) & "]"
            EndIndex = 0
            _isBusy = False

        Else
            ' The summary layout is used when IsCompressed is True.
            GetSummaryTextBox().Visible = True
            GetFileListBox().Visible = False
            GetButton26().Text = UCase(Messages(1006))
            Dim cfe As String
            cfe = DomainName
            Me.Text = Messages(1088) & " [" & UCase(Messages(324)) & " " & UCase(cfe) & "]"
            GetToolTip().SetToolTip(GetPictureBox12(), Messages(185))
            GetToolTip().SetToolTip(GetButton3(), Messages(891))

            GetLabel14().Text = Messages(677)
            GetGroupBox1().Text = Messages(317)
            GetGroupBox2().Text = UCase(Messages(1508))
            GetHeaderLabel().Text = UCase(Messages(1412)) & " " & vbCrLf & Messages(317) & " " & vbCrLf & UCase(Messages(979)) & " " & vbCrLf & UCase(Messages(1508)) & " " & vbCrLf & UCase(Messages(1380)) & " " & UCase(Messages(1292)) & EnvironmentProbe.GetString(-354033111)
            GetLabel13().Text = UCase(Messages(597))
            GetLabel15().Text = Messages(1010)
            GetButton8().Text = UCase(Messages(455))
            GetButton7().Text = Messages(1509)
            GetStructuresLabel().Text = Messages(907) & " " & vbCrLf & Messages(316)
            GetTextBox().Text = UCase(StatusText)
            GetButton9().Text = Messages(1525)
            IsEnabled = True

            SortColumn = 0
            SortColumn = 1
            ' Labels(3) is not cleared on this path, so a non-empty value left from earlier code
            ' chooses the second title form.
            If Labels(3) = String.Empty Then
                Me.Text = Messages(1088) & " [" & UCase(Messages(324)) & " " & UCase(cfe) & "]"
            Else
                Me.Text = Messages(1237) & UCase(Labels(3)) & "]"
            End If
            GetToolTip().SetToolTip(GetPictureBox12(), Messages(185))
            GetComboBox1().Items.Clear()
            GetComboBox1().Items.Add(EnvironmentProbe.GetString(-354036422))
            GetComboBox1().Items.Add(UCase(Messages(979)))
            ' Each combo box starts on its first item, so the initial selection matches the first
            ' entry added.
            GetComboBox1().Text = EnvironmentProbe.GetString(-354036422)
            GetComboBox2().Items.Clear()
            GetComboBox2().Items.Add(UCase(Messages(1380)))
            GetComboBox2().Items.Add(UCase(Messages(1292)))
            GetComboBox2().Text = UCase(Messages(1380))
            ElapsedSeconds = 0
            LastErrorCode = 0
            ColumnCount = 0

            Call RunConditionalUpdate(EnvironmentProbe.GetString(-353545846))
            Call RunConditionalUpdate(EnvironmentProbe.GetString(-353538900))
            ' The wait cursor covers the ListView load and the update that follows it, then the
            ' default cursor is restored.
            Cursor.Current = Cursors.WaitCursor
            Call PopulateListView()
            Call RunConditionalUpdate(EnvironmentProbe.GetString(-354067562))
            TopMost = True
            Cursor.Current = Cursors.Default
            Labels(6) = String.Empty
        End If
        ' These tooltips are set after both branches, so they apply in either layout.
        GetToolTip().SetToolTip(GetButton3(), Messages(891))
        GetToolTip().SetToolTip(GetButton1(), Messages(1112))
        GetToolTip().SetToolTip(GetPictureBox12(), Messages(185))

        ' The main window is minimized and removed from the taskbar, leaving this form as the
        ' visible window.
        My.Forms.MainWindow.WindowState = FormWindowState.Minimized
        My.Forms.MainWindow.ShowInTaskbar = False
        IsTrialMode = True

        Me.Visible = True
        Me.WindowState = FormWindowState.Maximized

        Me.Visible = True

        ' Visibility is set again after the branch: the summary box shows in the compressed layout
        ' and the file list in the other.
        If IsCompressed Then
            GetSummaryTextBox().Visible = True
            GetFileListBox().Visible = False
        Else
            GetSummaryTextBox().Visible = False
            GetFileListBox().Visible = True
        End If
        ' The binder is created around the file list in both layouts, after visibility is settled.
        Binder = New ControlBinder(GetFileListBox())
        If Not (IsCompressed) Then
            Labels(62) = EnvironmentProbe.GetString(-353944936)
            GetSummaryTextBox().Multiline = True
            GetSummaryTextBox().Text = EnvironmentProbe.GetString(-354037057)
            Dim cArch As String : cArch = String.Empty
            ' Every case follows the same pattern: a heading string, then Label9, Label8 and
            ' Label10 each preceded by a shared separator, then Documents label text wrapped in
            ' two strings. This reads captions set earlier in the handler, so it must run after
            ' them.
            Select Case FileTypeCode
                Case 1
                    GetSummaryTextBox().Text = EnvironmentProbe.GetString(-353545824)
                    cArch = EnvironmentProbe.GetString(-353545945)
                    cArch = cArch & EnvironmentProbe.GetString(-353546026) & GetLabel9().Text
                    cArch = cArch & EnvironmentProbe.GetString(-353546021)
                    cArch = cArch & EnvironmentProbe.GetString(-353546026) & GetLabel8().Text
                    cArch = cArch & EnvironmentProbe.GetString(-353546101)
                    cArch = cArch & EnvironmentProbe.GetString(-353546026) & GetLabel10().Text
                    cArch = cArch & EnvironmentProbe.GetString(-353546170) & GetDocumentsLabel().Text & EnvironmentProbe.GetString(-353546165)
                Case 2
                    GetSummaryTextBox().Text = EnvironmentProbe.GetString(-353546221)
                    cArch = EnvironmentProbe.GetString(-353545307)
                    cArch = cArch & EnvironmentProbe.GetString(-353546026) & GetLabel9().Text
                    cArch = cArch & EnvironmentProbe.GetString(-353545387)
                    cArch = cArch & EnvironmentProbe.GetString(-353546026) & GetLabel8().Text
                    cArch = cArch & EnvironmentProbe.GetString(-353545350)
                    cArch = cArch & EnvironmentProbe.GetString(-353546026) & GetLabel10().Text
                    cArch = cArch & EnvironmentProbe.GetString(-353546170) & GetDocumentsLabel().Text & EnvironmentProbe.GetString(-353545419)
                Case 3
                    GetSummaryTextBox().Text = EnvironmentProbe.GetString(-353545585)
                    cArch = EnvironmentProbe.GetString(-353545694)
                    cArch = cArch & EnvironmentProbe.GetString(-353546026) & GetLabel9().Text
                    cArch = cArch & EnvironmentProbe.GetString(-353544731)
                    cArch = cArch & EnvironmentProbe.GetString(-353546026) & GetLabel8().Text
                    cArch = cArch & EnvironmentProbe.GetString(-353544815)
                    cArch = cArch & EnvironmentProbe.GetString(-353546026) & GetLabel10().Text
                    cArch = cArch & EnvironmentProbe.GetString(-353546170) & GetDocumentsLabel().Text & EnvironmentProbe.GetString(-353544873)
                Case 4
                    GetSummaryTextBox().Text = EnvironmentProbe.GetString(-353544926)
                    cArch = EnvironmentProbe.GetString(-353545028)
                    cArch = cArch & EnvironmentProbe.GetString(-353546026) & GetLabel9().Text
                    cArch = cArch & EnvironmentProbe.GetString(-353545119)
                    cArch = cArch & EnvironmentProbe.GetString(-353546026) & GetLabel8().Text
                    cArch = cArch & EnvironmentProbe.GetString(-353545194)
                    cArch = cArch & EnvironmentProbe.GetString(-353546026) & GetLabel10().Text
                    cArch = cArch & EnvironmentProbe.GetString(-353546170) & GetDocumentsLabel().Text & EnvironmentProbe.GetString(-353544249)
                ' Any other FileTypeCode builds exactly the same text as code 1.
                Case Else
                    GetSummaryTextBox().Text = EnvironmentProbe.GetString(-353545824)
                    cArch = EnvironmentProbe.GetString(-353545945)
                    cArch = cArch & EnvironmentProbe.GetString(-353546026) & GetLabel9().Text
                    cArch = cArch & EnvironmentProbe.GetString(-353546021)
                    cArch = cArch & EnvironmentProbe.GetString(-353546026) & GetLabel8().Text
                    cArch = cArch & EnvironmentProbe.GetString(-353546101)
                    cArch = cArch & EnvironmentProbe.GetString(-353546026) & GetLabel10().Text
                    cArch = cArch & EnvironmentProbe.GetString(-353546170) & GetDocumentsLabel().Text & EnvironmentProbe.GetString(-353546165)
            End Select
            GetSummaryTextBox().Text = GetSummaryTextBox().Text & EnvironmentProbe.GetString(-354026867) & cArch
            ' In the file-list layout the summary box ends up visible next to the file list,
            ' showing the heading text followed by the built lines.
            GetSummaryTextBox().Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Clears ListView1 and refills it from one of two SQL commands, chosen by IsCompressed. It
    ''' then sizes two columns, sets the check state and color of each item, and writes item counts
    ''' into Label12 and Label7. IsTrialMode is False while it runs and True afterwards; an
    ''' exception in between leaves it False.
    ''' </summary>
    Private Sub PopulateListView()
        IsTrialMode = False
        If Not (IsCompressed) Then
            CommandText = EnvironmentProbe.GetString(-353544289)
        Else
            CommandText = EnvironmentProbe.GetString(-353544455)
        End If
        ' Clear removes both the items and the columns, so the columns come only from the query
        ' result.
        GetListView1().Clear()
        Dim efc As New ListViewExporter
        Dim targetList As ListView = GetListView1()
        ' The loader fills targetList in place, and SetListView1 then stores that list back.
        efc.LoadFromSql(targetList, CommandText, String.Empty)
        SetListView1(targetList)
        ' The query must return at least two columns, or this indexing throws. With Option Strict
        ' Off the widths are computed as Double and rounded to Integer. For example, a width of
        ' 500 gives 350 and 100, and a width of 505 gives 353.5, which rounds to 354 for column 0.
        GetListView1().Columns(0).Width = GetListView1().Width * 70 / 100
        GetListView1().Columns(1).Width = GetListView1().Width * 20 / 100

        ' The loop indexes items through _itemIndex, not through nee, so afterwards _itemIndex
        ' equals the item count and is used again in Label7's caption.
        _itemIndex = 0
        Dim nee As ListViewItem
        For Each nee In GetListView1().Items
            If Not (IsCompressed) Then
                GetListView1().Items(_itemIndex).Checked = True
            Else
                GetListView1().Items(_itemIndex).Checked = False
            End If
            GetListView1().Items(_itemIndex).ForeColor = Color.Black
            _itemIndex = _itemIndex + 1
        Next
        GetListView1().Refresh()

        LastErrorCode = 315
        ' The check states were set before CheckBoxes is changed here.
        If IsCompressed Then
            GetListView1().CheckBoxes = True
        Else
            GetListView1().CheckBoxes = False
        End If

        GetComboBox4().Enabled = False

        ' Str puts a leading space before a non-negative number, so 12 items show as "[ 12]".
        GetLabel12().Text = "[" & Microsoft.VisualBasic.Str(GetListView1().Items.Count) & "]"

        ' The last character of Messages(597) is dropped before uppercasing. An empty message
        ' makes Left throw, just as with the Button23 caption.
        GetLabel7().Text = UCase(Microsoft.VisualBasic.Left(Messages(597), Len(Messages(597)) - 1)) & " " & vbCrLf &
                        Messages(672) & EnvironmentProbe.GetString(-353544623) & Microsoft.VisualBasic.Str(_itemIndex)
        GetListView1().Enabled = True
        GetButton5().Enabled = True
        IsTrialMode = True
    End Sub

End Class
