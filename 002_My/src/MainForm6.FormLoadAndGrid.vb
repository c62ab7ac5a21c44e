' Sets up the MainForm6 window on load and fills its pivot grid. LoadForm registers the control
' library license and applies localized captions from Messages. It also shows, hides and enables
' controls according to shared flags such as FileTypeCode, SortColumn, RedValue, IsCollapsed and
' IsExpanded, fills the combo boxes from counts and a query, and then calls OnFilterChanged with
' IsTrialMode raised. PopulateGrid runs a chain of SQL commands through the shared CommandText,
' bulk-copies a summary table and a 50-row pivot, binds the reloaded result to PagesGrid and
' styles label and value columns apart, using IsOdd to tell them apart.
Partial Friend NotInheritable Class MainForm6
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs as one ordered pass under a wait cursor. Later steps depend on state set earlier, such
    ''' as ComboBox24, which is filled twice, and the flags reset before the grid combos are built.
    ''' </summary>
    Private Sub LoadForm(sender As Object, e As EventArgs) Handles MyBase.Load
        '
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        '
        Dim nlicense As Nevron.NLicense = New Nevron.NLicense("YOUR-NEVRON-LICENSE-KEY")
        Nevron.NLicenseManager.Instance.SetLicense(nlicense)
        Nevron.NLicenseManager.Instance.LockLicense = True
        '
        RebuildGalleryItems()

        ' The same IsAnimated flag later decides whether PopulateGrid paints label columns white
        ' or light yellow.
        If IsAnimated Then ApplyDarkColorsRecursive(Me, HighlightColor, BorderColor)

        ' Multiline lets the box hold the whole template, and moving it to Y = 0 keeps its top
        ' edge flush with its host.
        ToolStripTextBox46.TextBox.Multiline = True
        ToolStripTextBox46.TextBox.Location = New System.Drawing.Point(ToolStripTextBox46.TextBox.Location.X, 0)
        '
        Dim templateText As String
        templateText = String.Empty
        ' BuildTemplate fills templateText by reference using SearchKeyword. The caret is then put
        ' at position 0 and scrolled to, so the start of the upper-cased text is what shows.
        BuildTemplate("", templateText, SearchKeyword)
        ToolStripTextBox46.TextBox.Text = UCase(templateText)
        ToolStripTextBox46.TextBox.Text = UCase(templateText)
        ToolStripTextBox46.TextBox.Select(0, 0)
        ToolStripTextBox46.TextBox.ScrollToCaret()

        '
        Me.Icon = My.Forms.MainForm.Icon
        ' IsTrialMode is switched several times in this method: it is cleared here and around the
        ' table check, held True only during the OnFilterChanged call, and left True when loading
        ' ends.
        IsTrialMode = False
        StateCounts(1) = 0
        ' Button40 is disabled before VerifyLicenseState runs. Its tooltip then follows
        ' FileTypeCode, and any value outside 1 to 4 gets the same tooltip as 1.
        If TopMargin = 10 Then Button40.Enabled = False
        VerifyLicenseState()
        Select Case FileTypeCode
            Case 1
                ToolTip08.SetToolTip(Button40, "ImpostaContesto")
            Case 2
                ToolTip08.SetToolTip(Button40, "ImpostaConversazioni")
            Case 3
                ToolTip08.SetToolTip(Button40, "Impostaunitàdilinguaggio")
            Case 4
                ToolTip08.SetToolTip(Button40, "ImpostaLabelNaturali")
            Case Else
                ToolTip08.SetToolTip(Button40, "ImpostaContesto")
        End Select

        Me.Text = Messages(1082)
        ToolTip08.SetToolTip(Button10, Messages(1112))
        ToolTip08.SetToolTip(Button11, Messages(185)) 'Aiuto sul contenuto presente...

        Label1QB.Text = Messages(210) 'Tema
        GroupBox29.Text = Messages(211) 'Intervallo

        ToolTip08.SetToolTip(ComboBox09, Messages(1404)) 'Aggiungi o salva un nuovo filtro
        Button05.Text = UCase(Messages(1479)) 'Memorizza un nuovo filtro

        ' Both branches set the same text and clear the tooltip, so the only difference is that
        ' Button04 stays enabled only while Labels(11) is empty.
        If Labels(11) <> "" Then
            Button04.Text = Messages(1360) ' Seleziona un'Unità di Analisi
            ToolTip08.SetToolTip(Button04, String.Empty)
            Button04.Enabled = False
        Else
            Button04.Text = Messages(1360) ' Seleziona un'Unità di Analisi
            ToolTip08.SetToolTip(Button04, String.Empty)
            Button04.Enabled = True
        End If
        GroupBox36.Text = Messages(31) 'Seleziona un filtro da
        GroupBox25.Text = Messages(41)
        ToolTip08.SetToolTip(ComboBox20, Messages(1404))

        GroupBox01.Text = Messages(49) 'Certezza sui dati
        ToolTip08.SetToolTip(Button35, Messages(713))
        '
        Button03.Text = ""
        Button02.Text = Messages(807)
        ToolTip08.SetToolTip(Button12, "" & Messages(1478))
        ToolTip08.SetToolTip(Button39, Messages(891))
        ToolTip08.SetToolTip(Button02, Messages(946))
        TitleLabel.Text = Messages(1443)
        ToolTip08.SetToolTip(Button03, Messages(886))

        LabelRiepilogoVDQ.Text = UCase(StatusText)

        ToolTip08.SetToolTip(ComboBox26, Messages(1404)) 'Aggiungi o salva un nuovo filtro
        ToolTip08.SetToolTip(ComboBox28, Messages(1404)) 'Aggiungi o salva un nuovo filtro
        ToolTip08.SetToolTip(ComboBox37, Messages(1404)) 'Aggiungi o salva un nuovo filtro
        '
        Dim sCountIdent As String
        sCountIdent = String.Empty

        '
        Select Case FileTypeCode
            Case 1
                ToolTip08.SetToolTip(Button39, "")
                Button35.Text = UCase("")
                sCountIdent = ""
            Case 2
                ToolTip08.SetToolTip(Button39, "")
                Button35.Text = UCase("")
                sCountIdent = ""
            Case 3
                ToolTip08.SetToolTip(Button39, "")
                Button35.Text = UCase("")
                sCountIdent = ""
            Case 4
                ToolTip08.SetToolTip(Button39, "")
                Button35.Text = UCase("")
                sCountIdent = ""
        End Select

        ' With RedValue 2, Button35 becomes an image-only, left-aligned button whose tooltip is
        ' sCountIdent; any other value keeps a text caption and no tooltip.
        If RedValue = 2 Then
            Button35.Text = ""
            Button35.Image = Resources2.ResourceBitmap47
            Button35.ImageAlign = ContentAlignment.MiddleLeft
            ToolTip08.SetToolTip(Button35, sCountIdent)
        Else
            Button35.Text = Messages(350) 'BagOfWords(Lemm)
            ToolTip08.SetToolTip(Button35, String.Empty)
        End If
        '
        'Non a schermo
        Button39.Visible = False
        Button10.Visible = False
        ComboBox20.Visible = False
        ComboBox26.Visible = False
        ComboBox28.Visible = False
        Label1QB.Visible = False
        GroupBox29.Visible = False
        GroupBox25.Visible = False
        GroupBox01.Visible = False
        Button05.Visible = False
        ComboBox09.Visible = False
        'a schermo
        ComboBox24.Items.Clear()
        ComboBox24.Items.Add(Messages(266)) 'Nuovo
        ' The open entry is offered only when PageNumber is not 1 and the form is not collapsed.
        ' The list is rebuilt after OnFilterChanged with one more optional entry.
        If Not PageNumber = 1 And Not IsCollapsed Then ComboBox24.Items.Add(Messages(1223)) 'Apri
        ComboBox24.Text = Messages(266)

        ComboBox20.Items.Clear()
        ComboBox20.Items.Add(Messages(1495)) 'Numeric Source
        If Not IsCollapsed Then ComboBox20.Items.Add(Messages(1496)) 'Enriched Document
        ComboBox20.Text = Messages(1495) ' Numeric Source

        IsLocked = False
        Button07.Text = Messages(1560) ' 1560 scegli testi da mappare
        ConnectFailureCode = 0
        StateCounts(1) = 0
        LastErrorCode = 0

        '
        Button39.Visible = True
        Button11.Visible = True
        Button10.Visible = True
        ComboBox20.Visible = True
        TitleLabel.Visible = True
        ComboBox26.Visible = True
        ComboBox28.Visible = True
        Label1QB.Visible = True
        GroupBox29.Visible = True
        GroupBox25.Visible = True
        GroupBox01.Visible = True
        Button05.Visible = True
        ComboBox09.Visible = False
        Button02.Visible = True
        Button03.Visible = True
        Button35.Visible = True
        Button12.Visible = True

        ' Count is read once when the loop starts, so removing item 0 that many times empties the
        ' list.
        For _rowIndex = 1 To ComboBox09.Items.Count
            ComboBox09.Items.RemoveAt(0)
        Next
        '
        If SortColumn = 1 Then
            _itemCount = FileIndex
        Else
            _itemCount = AppUtilities.TabIndex
        End If
        '
        ComboBox09.Items.Clear()
        For _rowIndex = 1 To _itemCount
            ComboBox09.Items.Add(Trim(Str(_rowIndex)))
        Next
        ComboBox09.Text = Str(1)
        '
        Cursor.Current = Windows.Forms.Cursors.Default
        '
        ComboBox26.Items.Clear()
        ComboBox28.Items.Clear()
        '
        Dim count_temp As Integer
        ' When expanded, PixelCount keeps PageCount before any cap. Only when collapsed, expanded
        ' and SortColumn 1 together is the count capped at 12, and PageCount itself is
        ' overwritten: 20 pages give items 1 to 12 and PageCount 12.
        If IsExpanded Then PixelCount = PageCount
        If IsCollapsed And IsExpanded And SortColumn = 1 Then
            If PageCount > 12 Then
                count_temp = 12
                PageCount = count_temp
            Else
                count_temp = PageCount
            End If
        Else
            count_temp = PageCount
        End If
        '
        For _rowIndex = 1 To count_temp
            ComboBox26.Items.Add(Str(_rowIndex))
            ComboBox28.Items.Add(Str(_rowIndex))
        Next
        ComboBox26.Text = "ALL"
        ComboBox28.Text = "ALL"

        ' SortColumn 2 disables both buttons, but the IsCollapsed block further down re-enables
        ' Button35.
        If SortColumn = 2 Then
            Button02.Enabled = False
            Button35.Enabled = False
        End If

        '
        ComboBox37.Visible = True
        For _rowIndex = 1 To ComboBox37.Items.Count
            ComboBox37.Items.RemoveAt(0)
        Next
        '
        Dim tableFound As Short
        tableFound = 0
        ' tableFound only records whether TableExists returned True; IsTrialMode is cleared right
        ' after the check.
        If TableExists("") Then tableFound = 1
        IsTrialMode = False

        ' Non-empty first-column values fill the list, then the entry built from Messages(720) is
        ' always added last. The shown text is the first row's value, or that entry when the query
        ' returns no rows.
        If tableFound = 1 Then
            ComboBox37.Items.Clear()
            CommandText = ""
            Dim table As System.Data.DataTable
            table = FillDataTable(CommandText)
            Dim lastRow As Integer
            lastRow = table.Rows.Count - 1
            Dim firstValue As Object
            ' Mid from position 4 drops the first three characters of the message, so a text
            ' "xyzABC" becomes "ABC".
            If lastRow >= 0 Then firstValue = table.Rows(0)(0) Else firstValue = Mid(Messages(720), 4, Len(Messages(720)))
            _rowIndex = 0
            For _rowIndex = 0 To lastRow
                If table.Rows(_rowIndex)(0) <> "" Then
                    ComboBox37.Items.Add(table.Rows(_rowIndex)(0))
                End If
            Next
            ComboBox37.Items.Add(Mid(Messages(720), 4, Len(Messages(720))))
            ComboBox37.Text = firstValue
        Else
            ComboBox37.Items.Clear()
            ComboBox37.Items.Add(Mid(Messages(720), 4, Len(Messages(720))))
            ComboBox37.Text = Mid(Messages(720), 4, Len(Messages(720)))
        End If

        ' OnFilterChanged is called directly as if ComboBox20 had changed; IsTrialMode is True
        ' only for the length of that call.
        IsTrialMode = True
        OnFilterChanged(ComboBox20, New EventArgs())
        IsTrialMode = False

        ComboBox24.Items.Clear()
        ComboBox24.Items.Add(Messages(266)) 'Nuovo
        If Not PageNumber = 1 And Not IsCollapsed Then ComboBox24.Items.Add(Messages(1223)) 'Apri
        ' The extra entry from Messages(672) is added unless RedValue is 1.
        If Not RedValue = 1 Then ComboBox24.Items.Add(Messages(672))
        ComboBox24.Text = Messages(266)

        LastErrorCode = 3
        ' Button07 is usable only with SortColumn 1, and the IsCollapsed block below disables it
        ' again.
        If SortColumn = 1 Then
            Button07.Enabled = True
        Else
            Button07.Enabled = False
        End If

        ' While ProjectForm is visible, the main form is minimized and taken off the taskbar, and
        ' this form is maximized and placed above ProjectForm.
        If My.Forms.ProjectForm.Visible Then
            IsTrialMode = True
            My.Forms.MainForm.WindowState = FormWindowState.Minimized
            Me.WindowState = FormWindowState.Maximized
            My.Forms.MainForm.ShowInTaskbar = False
            Me.Visible = True
            IsTrialMode = True
            My.Forms.ProjectForm.TopMost = False
            Me.TopMost = True
        End If

        Button07.Visible = True
        IsAutoSave = False
        IsTrialMode = True

        LabelRiepilogoVDQ.Text = UCase(OutputPath2)
        LabelRiepilogoVDQ.Refresh()

        Dim domain As String
        domain = DomainName
        ' With Labels(2) set, DomainName is appended as it is; otherwise the caption gets the
        ' upper-cased Messages(324) and domain.
        If Labels(2) <> String.Empty Then
            Me.Text = Me.Text & "" & DomainName
        Else
            Me.Text = Me.Text & "" & UCase(Messages(324)) & "" & UCase(domain) & ""
        End If

        Dim columnCount As Integer
        columnCount = 0
        CommandText = ""
        Dim columnsTable As System.Data.DataTable
        columnsTable = FillDataTable(CommandText)
        columnCount = columnsTable.Columns.Count
        ' This counts the columns of the query result, not its rows: NButton48 needs at least
        ' five.
        If columnCount > 4 Then
            NButton48.Enabled = True
        Else
            NButton48.Enabled = False
        End If

        If IsCollapsed Then
            Button35.Enabled = True
            Button07.Enabled = False
        End If

        If IsCollapsed Then
            CommandText = ""
            Dim exportTable As System.Data.DataTable = FillDataTable(CommandText)
            ' ConnectFailureCode holds 812 only while ExportTableToText runs and is back to 0
            ' afterwards.
            ConnectFailureCode = 812
            ExportTableToText(exportTable)
            ConnectFailureCode = 0
        End If

        ActionButton.Visible = False
        ActionButton.Enabled = False
        ' The context menu must already hold at least two items.
        ContextMenu.Items(0).Text = Messages(1735)
        ContextMenu.Items(1).Text = Messages(1734)

        Cursor.Current = Windows.Forms.Cursors.Default
        '
    End Sub

    ''' <summary>
    ''' Builds the grid through a fixed order of SQL steps: preparation, the summary bulk copy, a
    ''' command built from the column list, then the pivot bulk copy and the final read. It shares
    ''' CommandText and _rowIndex with the rest of the form.
    ''' </summary>
    Private Sub PopulateGrid()

        Dim columnsTable As System.Data.DataTable
        Dim rowPos As Integer
        Dim colIndex As Integer
        Dim summaryTable, pivotTable, namesTable As System.Data.DataTable
        Dim cellCol As Integer
        Dim sqlColumns As String
        Dim sourceTable As System.Data.DataTable
        Dim newRow As System.Data.DataRow
        Dim valuesTable As System.Data.DataTable
        Dim pivotRow As System.Data.DataRow
        Dim columnNames() As String
        Dim keys() As String
        Dim labelsMatrix(,) As String
        Dim valuesMatrix(,) As Double
        Dim maxRows As Integer

        RunConditionalUpdate("")
        RunConditionalUpdate("")
        CommandText = ""
        ExecuteNonQuery(CommandText)

        summaryTable = New System.Data.DataTable
        ' Two unnamed columns: each source row stores its first value and a trimmed copy of it.
        summaryTable.Columns.Add("")
        summaryTable.Columns.Add("")

        CommandText = ""
        sourceTable = FillDataTable(CommandText)
        Dim gridTable As System.Data.DataTable
        For _rowIndex = 0 To sourceTable.Rows.Count - 1
            newRow = summaryTable.NewRow()
            newRow("") = sourceTable.Rows(_rowIndex)(0)
            newRow("") = "" & Trim(sourceTable.Rows(_rowIndex)(0))
            summaryTable.Rows.Add(newRow)
        Next

        BulkCopyValue(summaryTable, "")

        CommandText = ""
        columnsTable = FillDataTable(CommandText)
        sqlColumns = ""
        For _rowIndex = 0 To columnsTable.Rows.Count - 2
            sqlColumns = sqlColumns & "" & Trim(columnsTable.Rows(_rowIndex)(0)) & "" & Trim(Str(_rowIndex + 1)) & ""
        Next
        sqlColumns = sqlColumns & "" & Trim(columnsTable.Rows(_rowIndex)(0)) & "" & Trim(Str(_rowIndex + 1)) & ""
        CommandText = "" & "" & sqlColumns
        ExecuteNonQuery(CommandText)

        RunConditionalUpdate("")
        CommandText = ""
        ExecuteNonQuery(CommandText)

        pivotTable = New System.Data.DataTable
        ' Each entry adds a label column named after it and a numbered value column next to it, so
        ' label columns sit at even indexes and value columns at odd ones. columnNames keeps the
        ' names for lookup by position.
        ReDim columnNames(columnsTable.Rows.Count - 1)
        For _rowIndex = 0 To columnsTable.Rows.Count - 1
            pivotTable.Columns.Add(Trim(columnsTable.Rows(_rowIndex)(0)))
            pivotTable.Columns.Add("" & Trim(Str(_rowIndex + 1)) & "")
            columnNames(_rowIndex) = Trim(columnsTable.Rows(_rowIndex)(0))
        Next

        CommandText = ""
        namesTable = FillDataTable(CommandText)
        ReDim keys(namesTable.Rows.Count - 1)
        ' Each key's query may return at most 5001 rows (indexes 0 to 5000) before the matrices
        ' overflow. Column 1 of each row must convert to Double.
        maxRows = 5000
        ReDim labelsMatrix(namesTable.Rows.Count - 1, maxRows)
        ReDim valuesMatrix(namesTable.Rows.Count - 1, maxRows)
        For _rowIndex = 0 To namesTable.Rows.Count - 1
            keys(_rowIndex) = namesTable.Rows(_rowIndex)(0)
            CommandText = "" & keys(_rowIndex) & ""
            valuesTable = FillDataTable(CommandText)
            For rowPos = 0 To valuesTable.Rows.Count - 1
                labelsMatrix(_rowIndex, rowPos) = UCase(valuesTable.Rows(rowPos)(0))
                valuesMatrix(_rowIndex, rowPos) = valuesTable.Rows(rowPos)(1)
            Next
        Next

        ' Exactly 50 pivot rows are written. Positions a key's query did not fill come out as
        ' Nothing labels and 0 values. colIndex must stay within columnNames, so there may be no
        ' more keys than column rows.
        For _rowIndex = 0 To 49
            pivotRow = pivotTable.NewRow()
            For colIndex = 0 To namesTable.Rows.Count - 1
                pivotRow(columnNames(colIndex)) = labelsMatrix(colIndex, _rowIndex)
                pivotRow("" & Trim(Str(colIndex + 1)) & "") = valuesMatrix(colIndex, _rowIndex)
            Next
            pivotTable.Rows.Add(pivotRow)
        Next

        BulkCopyValue(pivotTable, "")

        CommandText = ""
        gridTable = FillDataTable(CommandText)

        ' DataSource is cleared first because Rows.Clear throws on a data-bound DataGridView.
        PagesGrid.DataSource = Nothing
        PagesGrid.Rows.Clear()
        PagesGrid.DataSource = gridTable

        '
        'settaggio dei colori
        With PagesGrid

            ' Odd indexes are value columns: gray, right-aligned and 70 wide. Even indexes are
            ' label columns, 180 wide.
            For _rowIndex = 0 To PagesGrid.Columns.Count - 1
                If IsOdd(_rowIndex) = True Then
                    PagesGrid.Columns.Item(_rowIndex).DefaultCellStyle.BackColor = Color.LightGray
                    PagesGrid.Columns.Item(_rowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    PagesGrid.Columns.Item(_rowIndex).Width = 70
                Else
                    If IsAnimated Then
                        PagesGrid.Columns.Item(_rowIndex).DefaultCellStyle.BackColor = Color.White
                    Else
                        PagesGrid.Columns.Item(_rowIndex).DefaultCellStyle.BackColor = Color.LightYellow
                    End If
                    PagesGrid.Columns.Item(_rowIndex).Width = 180
                End If
            Next

            For _rowIndex = 0 To PagesGrid.RowCount - 1
                For cellCol = 0 To PagesGrid.Columns.Count - 1

                    If IsOdd(cellCol) = True Then 'colonne dispari

                        ' Zero values get a foreground equal to their gray background, so the
                        ' padded zeros from the 50-row pivot do not show.
                        If PagesGrid.Rows(_rowIndex).Cells(cellCol).Value = Convert.ToDouble(0) Then
                            PagesGrid.Rows(_rowIndex).Cells(cellCol).Style = New DataGridViewCellStyle With {.ForeColor = Color.LightGray, .BackColor = Color.LightGray}
                        End If
                    End If

                Next
            Next

        End With

        '
        For Each ColumnXX As System.Windows.Forms.DataGridViewColumn In PagesGrid.Columns
            ' Sorting one column would break the pairing between each label column and the value
            ' column beside it.
            ColumnXX.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        '
        PagesGrid.Refresh()

        ' All four charts are hidden once the grid is rebuilt.
        ChartPesgo15.Visible = False
        ChartPego13.Visible = False
        ChartPepco30.Visible = False
        ChartPe3do14.Visible = False

    End Sub

    ''' <summary>
    ''' VB Mod keeps the sign of the dividend, so -3 Mod 2 is -1; because the test is &lt;&gt; 0
    ''' rather than = 1, negative odd numbers also return True.
    ''' </summary>
    Public Shared Function IsOdd(value As Integer) As Boolean
        Return value Mod 2 <> 0
    End Function
End Class
