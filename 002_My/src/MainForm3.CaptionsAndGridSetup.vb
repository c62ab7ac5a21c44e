' The form sets localized captions and tooltips on its controls, lists the tables or worksheets of
' a chosen data file, and builds three linked grids from RecordsTable. BuildDataGrid binds
' MainGrid to RecordsTable and adds one column per data column to GetDetailGrid and
' GetResultsGrid. It then colors each MainGrid column by name and calls TruncateColumnText for a
' matching column, which saves full values in PendingItems for RestoreColumnValues to write back.
' The _isBusy flag stays raised while cells are filled in code. Caption lookups go through
' ReadSettingText, which falls back to a default when the lookup throws.
Imports System.Data.OleDb
Imports System.Text
Imports System.Web.Script.Serialization
Imports Syncfusion.XlsIO
Imports System.IO


Partial Public NotInheritable Class MainForm3
    Inherits System.Windows.Forms.Form
    Friend WithEvents OpenFileButton, ImportButton, ExportButton, CloseButton As Button
    Private WithEvents TopPanel As Panel
    Private WithEvents LogoPictureBox As PictureBox
    Private WithEvents HelpToolTip As ToolTip
    Private WithEvents StatusPanel As Panel
    Public WithEvents NotesBox As RichTextBox
    Private WithEvents IconList As ImageList
    Public WithEvents ConnectButton As Button
    Public WithEvents RefreshButton As Button
    Private WithEvents LanguageButton, SaveButton, ResetButton As Button
    Private WithEvents ZoomOutButton As Button
    Friend WithEvents MainPanel As Panel
    Friend WithEvents SplitPanel As Panel
    Public WithEvents PreviewPictureBox As PictureBox
    Friend WithEvents GridContextMenu As ContextMenuStrip
    Friend WithEvents FileMenuItem As ToolStripMenuItem
    Friend WithEvents ExitMenuItem As ToolStripMenuItem
    Friend WithEvents OptionsMenuItem As ToolStripMenuItem
    Friend WithEvents AboutMenuItem As ToolStripMenuItem
    Friend WithEvents CopyMenuItem As ToolStripMenuItem
    Friend WithEvents PasteMenuItem As ToolStripMenuItem

    ''' <summary>
    ''' Keeps every style bit the base form requests and ORs one extra extended-style bit onto them,
    ''' rather than replacing the value.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim acp As CreateParams = MyBase.CreateParams
            acp.ExStyle = acp.ExStyle Or &H2000000
            Return acp
        End Get
    End Property

#Region "FUNCTIONS-SUBS"
    ''' <summary>
    ''' Each caption and tooltip is read through ReadSettingText. An exception anywhere in the Try
    ''' skips the remaining assignments, but the window-state steps after the block still run.
    ''' </summary>
    Private Sub ApplyLocalizedText()

        Try

            GetCancelButton.Text = ReadSettingText("", "")
            HelpToolTip.SetToolTip(GetCancelButton, ReadSettingText("", ""))

            GetHelpButton.Text = ReadSettingText("", "")
            HelpToolTip.SetToolTip(GetHelpButton, ReadSettingText("", ""))

            InfoButton.Text = ReadSettingText("", "")
            HelpToolTip.SetToolTip(InfoButton, ReadSettingText("", ""))

            ExportButton.Text = ReadSettingText("", "")
            HelpToolTip.SetToolTip(ExportButton, ReadSettingText("", ""))

            ImportButton.Text = ReadSettingText("", "")
            GetCloseButton.Text = ReadSettingText("", "")

            SaveButton.Text = ReadSettingText("", "")
            HelpToolTip.SetToolTip(SaveButton, ReadSettingText("", ""))

            ResetButton.Text = ReadSettingText("", "")
            HelpToolTip.SetToolTip(ResetButton, ReadSettingText("", ""))

            ConnectButton.Text = ReadSettingText("", "")
            HelpToolTip.SetToolTip(ConnectButton, ReadSettingText("", ""))

            LanguageButton.Text = ReadSettingText("", "")
            ' The first matching branch sets both caption and image, so branch order matters. With
            ' no match, the caption read just above stays and ImageIndex keeps its previous value.
            If AppUtilities.FallbackDelimiter = "" Then
                LanguageButton.Text = ""
                LanguageButton.ImageIndex = 0
            ElseIf AppUtilities.FallbackDelimiter = "" Then
                LanguageButton.Text = ""
                LanguageButton.ImageIndex = 1
            ElseIf AppUtilities.FallbackDelimiter = "" Then
                LanguageButton.Text = ""
                LanguageButton.ImageIndex = 2
            ElseIf AppUtilities.FallbackDelimiter = "" Then
                LanguageButton.Text = ""
                LanguageButton.ImageIndex = 3
            End If

            GetErrorLabel.Text = ReadSettingText("", "")

            GetRefreshButton.Text = ReadSettingText("", "")
            HelpToolTip.SetToolTip(GetRefreshButton, ReadSettingText("", ""))

            GetEnableCheck.Text = ReadSettingText("", "")
            GetHintLabel.Text = ReadSettingText("", "")
            GetCountLabel.Text = ReadSettingText("", "")
            GetTipLabel.Text = ReadSettingText("", "")
            GetVersionLabel.Text = ReadSettingText("", "")
            GetVisibleCheck.Text = ReadSettingText("", "")
            SummaryLabel.Text = ReadSettingText("", "")
            GetExportButton.Text = ReadSettingText("", "")
            GetStatusLabel.Text = ReadSettingText("", "")
            GetSaveButton.Text = ReadSettingText("", "")
            GetFileListLabel.Text = ReadSettingText("", "")
            GetFilterLabel.Text = ReadSettingText("", "")
            GetSearchLabel.Text = ReadSettingText("", "")
            GetPathLabel.Text = ReadSettingText("", "")
            GetApplyButton.Text = ReadSettingText("", "")
            GetNameLabel.Text = ReadSettingText("", "")


        Catch ex As Exception
            MessageBox.Show("Errore nel caricamento della lingua" & vbNewLine & ex.Message)
        End Try


        ' This form is maximized again after MainForm is minimized, so it ends maximized whatever
        ' the change to the other form's state caused.
        Me.WindowState = FormWindowState.Maximized

        MainForm.WindowState = FormWindowState.Minimized
        Me.WindowState = FormWindowState.Maximized
    End Sub


    'get language string
    ' se eccezione usa default
    Private Function ReadSettingText(ByVal key As String, ByVal defaultText As String) As String
        Dim result As String
        Try
            ' The default is returned only when this lookup throws. Any value the lookup returns,
            ' including Nothing, is passed through unchanged.
            result = AppUtilities.Resources.GetString(key, AppUtilities.CurrentCulture)
            Return result
        Catch ex As Exception
            result = defaultText
            Return result
        End Try
    End Function

    Private Function ReadTableNames(ByVal fileName As String) As String()
        Dim names As String() = Nothing
        Dim i As Integer
        Dim connection As OleDbConnection
        Dim schema As DataTable
        Dim extension As String = Path.GetExtension(fileName)
        ' The extension is upper-cased, so the match ignores case. Files that fail this test go to
        ' the worksheet path below.
        If extension.ToUpper() = "" Or extension.ToUpper() = "" Then
            Try
                connection = New OleDbConnection("" & fileName & "")
                connection.Open()
                ' The fourth restriction entry filters the schema rows by table type. Column 2 of
                ' each schema row is the table name read below.
                schema = connection.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, ""})
                ' Sized from the row count, so zero matching tables gives an empty array rather
                ' than Nothing.
                names = New String(schema.Rows.Count - 1) {}
                For i = 0 To schema.Rows.Count - 1
                    names(i) = schema.Rows(i)(2).ToString()
                Next
                connection.Close()
            Catch ex As Exception
                ' On any OleDb failure the form is reset and Nothing is returned, so callers must
                ' handle a Nothing result.
                MsgBox("", MsgBoxStyle.OkOnly)
                ResetForm()
                Return Nothing
            End Try
        Else
            Dim message As String = AppUtilities.Messages(1744) & ""
            ' Nothing is returned when ReadWorksheetNames reports False. Otherwise names holds
            ' whatever that call produced.
            If Not AppUtilities.ReadWorksheetNames(fileName, names, message) Then
                MsgBox(AppUtilities.Messages(1744) & "", MsgBoxStyle.OkOnly)
                Return Nothing
            End If
        End If
        Return names
    End Function

    ''' <summary>
    ''' columnIndex is a RecordsTable index; the MainGrid column is columnIndex + 1 because
    ''' BuildDataGrid inserts a checkbox column at 0. Full texts are appended to PendingItems in row
    ''' order, so a PendingItems position matches its row only if the list was empty before the
    ''' call.
    ''' </summary>
    Public Sub TruncateColumnText(ByVal columnIndex As Integer)
        _pendingRowIndex = columnIndex
        For row As Integer = 0 To RecordsTable.Rows.Count - 1
            PendingItems.Add(RecordsTable.Rows(row)(columnIndex).ToString())
            ' Values over 200 characters are cut to 197 plus a suffix: a 250-character value keeps
            ' characters 0–196. A value of exactly 200 is not cut. In both cases each LF and CR
            ' becomes a space, so a CRLF turns into two spaces.
            If MainGrid(columnIndex + 1, row).Value.ToString().Length > 200 Then
                MainGrid(columnIndex + 1, row).Value = MainGrid(columnIndex + 1, row).Value.ToString().Substring(0, 197).Replace(ControlChars.Lf, " "c).Replace(ControlChars.Cr, " "c) & ""
            Else
                MainGrid(columnIndex + 1, row).Value = MainGrid(columnIndex + 1, row).Value.ToString().Replace(ControlChars.Lf, " "c).Replace(ControlChars.Cr, " "c)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes saved texts back by position. The loop length comes from PendingItems, so MainGrid
    ''' needs at least that many rows.
    ''' </summary>
    Private Sub RestoreColumnValues(ByVal columnIndex As Integer)
        For row As Integer = 0 To PendingItems.Count - 1
            MainGrid(columnIndex + 1, row).Value = PendingItems(row)
        Next
    End Sub

    Private Sub BuildDataGrid()
        Try
            Dim i, row As Integer
            Dim column As DataGridViewColumn
            Dim headerFound As Boolean = False
            MainGrid.DataSource = RecordsTable
            Dim checkColumn As DataGridViewCheckBoxColumn
            Dim comboColumn As DataGridViewComboBoxColumn
            Dim cell As DataGridViewCell
            ' Each data column gets one combo column in GetDetailGrid and one text column in
            ' GetResultsGrid, so both grids match RecordsTable's column count before the inserts
            ' below.
            For Each tableColumn As DataColumn In RecordsTable.Columns
                comboColumn = New DataGridViewComboBoxColumn()
                Dim items As Object() = New Object() {"", "", "", ""}
                comboColumn.Items.AddRange(items)
                GetDetailGrid.Columns.Add(comboColumn)
                Dim textColumn As New DataGridViewTextBoxColumn()
                GetResultsGrid.Columns.Add(textColumn)
            Next
            MainGrid.TopLeftHeaderCell.Value = ""
            ' Inserting at position 0 shifts every bound column right by one, which is why the
            ' code below uses i + 1 for grid columns.
            MainGrid.Columns.Insert(0, New DataGridViewCheckBoxColumn(True))
            MainGrid.Columns(0).HeaderText = ""
            checkColumn = New DataGridViewCheckBoxColumn()
            checkColumn.Name = ""
            GetDetailGrid.Columns.Insert(0, checkColumn)
            column = New DataGridViewColumn()
            cell = New DataGridViewTextBoxCell()
            column.Name = ""
            column.CellTemplate = cell
            GetResultsGrid.Columns.Insert(0, column)
            MainGrid.Columns(0).Width = 25
            ' One row is added to each helper grid; row 0 holds the per-column type choice and
            ' header text set in the loop.
            GetResultsGrid.Rows.Add()
            GetDetailGrid.Rows.Add()
            ' _isBusy is raised while cells are changed in code and cleared at the end and in the
            ' Catch.
            _isBusy = True
            ' GetDetailGrid has one column per data column plus the checkbox, so ColumnCount - 2
            ' is the last data index. For example, 5 data columns give 6 detail columns and i runs
            ' 0 to 4.
            For i = 0 To GetDetailGrid.ColumnCount - 2
                BuildColumnTable(RecordsTable.Columns(i).ColumnName, i, RecordsTable)
                ' A column matching the first name test is marked LightGreen, becomes
                ' NavigationMode (its MainGrid index) and has its text truncated. The first column
                ' matching the upper-cased test is marked Aqua and later ones LightYellow; all
                ' others are LightBlue.
                If RecordsTable.Columns(i).ColumnName = "" Then
                    GetDetailGrid.Rows(0).Cells(i + 1).Value = ""
                    MainGrid.Columns(i + 1).DefaultCellStyle.BackColor = Color.LightGreen
                    NavigationMode = i + 1
                    TruncateColumnText(i)
                ElseIf RecordsTable.Columns(i).ColumnName.ToUpper() = "" Then
                    If Not headerFound Then
                        headerFound = True
                        GetDetailGrid.Rows(0).Cells(i + 1).Value = ""
                        MainGrid.Columns(i + 1).DefaultCellStyle.BackColor = Color.Aqua
                    Else
                        GetDetailGrid.Rows(0).Cells(i + 1).Value = ""
                        MainGrid.Columns(i + 1).DefaultCellStyle.BackColor = Color.LightYellow
                    End If
                Else
                    GetDetailGrid.Rows(0).Cells(i + 1).Value = ""
                    MainGrid.Columns(i + 1).DefaultCellStyle.BackColor = Color.LightBlue
                End If
                ' Results row 0 shows each MainGrid header as an editable green cell.
                GetResultsGrid.Rows(0).Cells(i + 1).Style.BackColor = Color.LightGreen
                GetResultsGrid.Rows(0).Cells(i + 1).Style.SelectionBackColor = Color.Green
                GetResultsGrid.Rows(0).Cells(i + 1).Value = MainGrid.Columns(i + 1).HeaderText
                GetResultsGrid.Rows(0).Cells(i + 1).ReadOnly = False
            Next
            ' Every MainGrid row starts with its checkbox ticked.
            For row = 0 To MainGrid.Rows.Count - 1
                MainGrid(0, row).Value = True
            Next
            _isBusy = False
            ' Turned off only after the single detail row exists, so users cannot add more rows.
            GetDetailGrid.AllowUserToAddRows = False
        Catch ex As Exception
            ' On failure the error text is shown in red in NotesBox and Panel2 is expanded so it
            ' is visible.
            MessageBox.Show(ReadSettingText("", "") & "", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            NotesBox.ForeColor = Color.Red
            NotesBox.Text = ex.Message
            GetMainSplit.Panel2Collapsed = False
            _isBusy = False
        End Try
    End Sub

    ''' <summary>
    ''' The row filter is built from the column name, and the text length of the first matching row
    ''' is returned. With no matching row, Rows(0) throws.
    ''' </summary>
    Private Function GetCellTextLength(ByVal table As DataTable, ByVal columnName As String) As Integer
        Dim view As New DataView(table)
        view.RowFilter = "" & columnName & "" & columnName & ""
        Dim filtered As DataTable = view.ToTable()
        Dim cellText As String = filtered.Rows(0)(columnName).ToString()
        Dim length As Integer = cellText.Length
        Return length
    End Function

#End Region

End Class
