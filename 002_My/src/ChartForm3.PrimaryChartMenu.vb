' Handles the primary chart's custom-menu and data hot-spot clicks for ChartForm3, and fills the
' data grid from stored tables. On first use it builds one of those tables from a sparse matrix of
' stored values. Most actions are chosen by AppUtilities.LevelIndex, the text of FormatBox or
' LanguageBox, and the menu and submenu indices. Those actions are passed on to other form methods
' through shared AppUtilities fields, chiefly Labels, LastErrorCode and ConnectFailureCode.
' Several calls are bracketed by setting a shared field (ConnectFailureCode = 88, Labels(62),
' TopMargin) before the call and clearing it after, so the value holds only for that call. Modal
' dialogs such as SimilarityForm and SettingsForm report back through LastErrorCode, which the
' caller checks and resets.
Imports System.Data.OleDb
Imports Gigasoft.ProEssentials.Enums
Imports Gigasoft.ProEssentials
Imports Gigasoft.ProEssentials.EventArg

Partial Friend NotInheritable Class ChartForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills DataGrid from a stored table, building that table first when TableExists reports it
    ''' missing. The build turns pairwise values into a sparse matrix, passes it to
    ''' DistanceCalculator.ComputeEigenvectors and writes four rounded values per item next to its
    ''' name. The result is saved under the same table name that is checked here, so later calls
    ''' skip the build and only display.
    ''' </summary>
    Private Sub LoadMatrix()
        Cursor.Current = Cursors.WaitCursor
        Dim en As DataTable
        Dim tableName As String = EnvironmentProbe.GetString(-354066969)
        If Not AppUtilities.TableExists(tableName) Then
            Dim il As Integer
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354079787)
            AppUtilities.FileSizeBytes = 0
            ' CountRows reports its count back through FileSizeBytes, which is why the field is
            ' zeroed first and read right after; il becomes the matrix size.
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            il = AppUtilities.FileSizeBytes 'Restituisce il numero di righe del record

            ' Indices run 1 to il, so row and column 0 stay unused. The diagonal gets 1000, the
            ' same figure the (1 - value) * 1000 rule below gives for a value of 0.
            Dim Mina(il, il) As Double
            For _rowIndex = 1 To il
                For _columnIndex = 1 To il
                    If _rowIndex = _columnIndex Then
                        Mina(_rowIndex, _columnIndex) = 1000
                    End If
                Next
            Next

            'Costruisci la Min con le distanze conosciute  

            AppUtilities.FileSizeBytes = 0

            AppUtilities.CommandText = EnvironmentProbe.GetString(-354079846)

            Dim f As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            For _rowIndex = 0 To f.Rows.Count - 1
                ' Each result row gives a row index, a column index and a value; the cell becomes
                ' (1 - value) * 1000, so 0.25 stores 750 and 1 stores 0. A later row for the same
                ' pair overwrites an earlier one.
                Mina(f.Rows(_rowIndex).Item(0), f.Rows(_rowIndex).Item(1)) = (1 - f.Rows(_rowIndex).Item(2)) * 1000
            Next

            AppUtilities.CommandText = EnvironmentProbe.GetString(-354079888)
            Dim f1 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            For _rowIndex = 0 To f1.Rows.Count - 1
                ' The second result set is applied after the first, so where both name the same
                ' cell this one wins.
                Mina(f1.Rows(_rowIndex).Item(0), f1.Rows(_rowIndex).Item(1)) = (1 - f1.Rows(_rowIndex).Item(2)) * 1000
            Next

            ' eq is the number of values produced per item; it sizes mu and qz below and matches
            ' the four numeric columns of f5.
            Dim eq As Integer = 4
            Dim er As Integer = 4
            'mi devo calcolare il numero di dati non nulli
            Dim es As Long = 0
            ' es counts the nonzero cells and sizes the compressed arrays built next.
            For qw As Integer = 1 To il
                For ty As Integer = 1 To il
                    If Mina(qw, ty) <> 0 Then
                        es = es + 1
                    End If
                Next
            Next
            Dim euu(es) As Single
            Dim ev(es) As Single
            Dim eu(il + 1) As Single

            FileClose(2)
            Dim i, q, rr As Long
            i = 0
            q = 0
            rr = 0
            ' Packs Mina row by row into compressed sparse row form with 1-based positions: euu
            ' holds each entry's column, ev its value, and eu(i) the position of row i's first
            ' entry. For il = 2 and Mina = {1000, 600; 600, 1000} this gives euu = 1,2,1,2, ev =
            ' 1000,600,600,1000, eu(1) = 1 and eu(2) = 3.
            For i = 1 To il
                For q = 1 To il
                    If Mina(i, q) > 0 Then
                        rr = rr + 1
                        If eu(i) = 0 Then eu(i) = rr
                        If eu(i) = 0 Then eu(i) = eu(i)
                        euu(rr) = q
                        ev(rr) = Mina(i, q)
                    End If
                Next
            Next
            ' The closing marker one past the last entry lets row i be read as positions eu(i) to
            ' eu(i + 1) - 1; in the example eu(3) = 5.
            eu(il + 1) = rr + 1

            ' ErrorCount carries eq into the sizes of mu and qz below.
            AppUtilities.ErrorCount = eq

            Dim xx(il) As Integer
            Dim nz(es - 1) As Integer
            Dim lp(es - 1) As Double
            Dim v As Integer = 0
            'tengo l'informazione memorizzata in nz e in lp (contengono i dati non nulli)
            For _rowIndex = 0 To es - 1
                ' Shifts to 0-based arrays: nz gets the 0-based column and lp the value, so the
                ' example gives nz = 0,1,0,1.
                nz(_rowIndex) = euu(_rowIndex + 1) - 1
                lp(_rowIndex) = ev(_rowIndex + 1)
            Next

            ' xx is the 0-based row pointer with il + 1 entries, xx(r) = eu(r + 1) - 1; the
            ' example gives xx = 0,2,4.
            For _rowIndex = 0 To il
                xx(_rowIndex) = eu(_rowIndex + 1) - 1
            Next

            Dim m As Integer = il     ' numero di colonne 
            Dim mu(AppUtilities.ErrorCount) As Double
            Dim qz(AppUtilities.ErrorCount - 1, m) As Double
            ' The matrix is passed as m by m with es entries in nz, xx and lp. The results are
            ' read back from qz as eq rows of m values, one row per output column.
            DistanceCalculator.ComputeEigenvectors(m, m, es, nz, xx, lp, mu, qz)

            AppUtilities.CommandText = EnvironmentProbe.GetString(-354080052)
            Dim g1 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' names is filled in the order g1 returns its rows, and name k is written next to qz
            ' column k below.
            Dim names(il) As String
            For _rowIndex = 0 To g1.Rows.Count - 1
                names(_rowIndex) = g1.Rows(_rowIndex).Item(0)
            Next

            tableName = EnvironmentProbe.GetString(-354066969)
            ' RunConditionalUpdate is called with the target table name before the new contents
            ' are written.
            AppUtilities.RunConditionalUpdate(tableName)

            AppUtilities.CommandText = EnvironmentProbe.GetString(-354080126)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354080154)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' f5 is built in memory with a name column and four numeric columns, then copied in
            ' one step by BulkCopyValue.
            Dim f5 As New DataTable
            f5.Columns.Add(EnvironmentProbe.GetString(-354079288), System.Type.GetType(EnvironmentProbe.GetString(-354075063)))
            f5.Columns.Add(EnvironmentProbe.GetString(-354079268), System.Type.GetType(EnvironmentProbe.GetString(-354075104)))
            f5.Columns.Add(EnvironmentProbe.GetString(-354051408), System.Type.GetType(EnvironmentProbe.GetString(-354075104)))
            f5.Columns.Add(EnvironmentProbe.GetString(-354051515), System.Type.GetType(EnvironmentProbe.GetString(-354075104)))
            f5.Columns.Add(EnvironmentProbe.GetString(-354079264), System.Type.GetType(EnvironmentProbe.GetString(-354075104)))

            ' q5 transposes qz so each item gets one row, rounded to 5 decimals. qz(2, 7) =
            ' 0.1234567 ends up as 0.12346 in the third numeric column of the row for names(7).
            Dim q5(m, eq - 1) As Double
            For _columnIndex = 0 To m - 1
                For _rowIndex = 0 To eq - 1
                    q5(_columnIndex, _rowIndex) = Math.Round(qz(_rowIndex, _columnIndex), 5)
                Next
                Dim row As DataRow = f5.NewRow()
                row.Item(EnvironmentProbe.GetString(-354079288)) = names(_columnIndex)
                row.Item(EnvironmentProbe.GetString(-354079268)) = q5(_columnIndex, 0)
                row.Item(EnvironmentProbe.GetString(-354051408)) = q5(_columnIndex, 1)
                row.Item(EnvironmentProbe.GetString(-354051515)) = q5(_columnIndex, 2)
                row.Item(EnvironmentProbe.GetString(-354079264)) = q5(_columnIndex, 3)
                f5.Rows.Add(row)
            Next

            Dim targetTable As String = EnvironmentProbe.GetString(-354066969)
            ' Writing under the same name tested at the top is what lets later calls skip the
            ' build.
            AppUtilities.BulkCopyValue(f5, targetTable)

        End If

        ' Runs whether or not the build happened. The fixed widths and alignments below assume at
        ' least five result columns, with the numeric ones right-aligned.
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354079243)
        en = AppUtilities.FillDataTable(AppUtilities.CommandText)

        ' Unbinding and clearing before rebinding drops the previous grid's columns; the chart is
        ' hidden and MarginPanel shown for the table view.
        Me.DataGrid.DataSource = Nothing
        Me.DataGrid.Rows.Clear()
        Me.DataGrid.Refresh()
        PrimaryChart.Visible = False
        MarginPanel.Visible = True
        Me.DataGrid.DataSource = en
        Me.DataGrid.Columns(0).Width = 150
        Me.DataGrid.Columns(1).Width = 100
        Me.DataGrid.Columns(2).Width = 100
        Me.DataGrid.Columns(3).Width = 100
        Me.DataGrid.Columns(4).Width = 100
        Me.DataGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.DataGrid.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.DataGrid.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.DataGrid.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows a stored table in DataGrid only when it exists and otherwise shows a message; unlike
    ''' LoadMatrix it never builds the table.
    ''' </summary>
    Private Sub LoadFormattedTable()
        Dim tableName As String = EnvironmentProbe.GetString(-354060942)
        If AppUtilities.TableExists(tableName) Then
            Cursor.Current = Cursors.WaitCursor

            ' Correzione per le label troppo lunga
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354079545)
            Dim f As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            For _rowIndex = 0 To f.Rows.Count - 1
                ' Column 2 is rewritten through Format with a fixed format string before binding,
                ' so the grid shows the formatted value.
                f.Rows(_rowIndex).Item(2) = Format(f.Rows(_rowIndex).Item(2), EnvironmentProbe.GetString(-354025613))
            Next
            Me.DataGrid.DataSource = Nothing
            Me.DataGrid.Rows.Clear()
            Me.DataGrid.Refresh()
            PrimaryChart.Visible = False
            MarginPanel.Visible = True
            Me.DataGrid.DataSource = f
            Me.DataGrid.Columns(0).Width = 150
            Me.DataGrid.Columns(1).Width = 50
            Me.DataGrid.Columns(2).Width = 100

            Me.DataGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Me.DataGrid.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Cursor.Current = Cursors.Default
        Else
            MsgBox(EnvironmentProbe.GetString(-354079374))
        End If
    End Sub

    ''' <summary>
    ''' Outside levels 2 and 3, FormatBox text matching uppercase Messages(796) or Messages(890)
    ''' reruns ConfigureAxisScaling, and 796 also sets ActionMode to 1. The label handling after
    ''' that runs only while ConnectFailureCode is 88, as OnDataHotSpotClick sets around its call.
    ''' </summary>
    Private Sub ApplyTitleChange(ByVal sender As Object, ByVal e As System.EventArgs)
        If AppUtilities.LevelIndex = 3 Then
            Exit Sub
        End If
        If AppUtilities.LevelIndex = 2 Then
            Exit Sub
        End If

        Dim io As String
        io = FormatBox.Text

        If io = UCase(AppUtilities.Messages(796)) Then
            ActionMode = 1
            ConfigureAxisScaling()
        ElseIf io = UCase(AppUtilities.Messages(890)) Then
            ConfigureAxisScaling()
        End If

        If Not AppUtilities.ConnectFailureCode = 88 Then
            Exit Sub
        End If

        ' The comparison ignores case. An empty Labels(4) is seeded from the uppercase main title
        ' without running an analysis; otherwise RunAnalysis uses the label and SelectMatchingRow
        ' follows.
        If UCase(AppUtilities.Labels(4)) = UCase(PrimaryChart.PeString.MainTitle) Then Exit Sub
        If AppUtilities.Labels(4) = String.Empty Then
            AppUtilities.Labels(4) = UCase(PrimaryChart.PeString.MainTitle)
        Else
            RunAnalysis(AppUtilities.Labels(4))
            SelectMatchingRow()
        End If
    End Sub

    ''' <summary>
    ''' Dispatches a chart custom-menu click, and the first matching branch wins, so the order of
    ''' checks matters. Level 4 reload requests come first, then the level 3 and level 2 cases keyed
    ''' on FormatBox. Guards then drop menu indices that are too high, and the remaining handling is
    ''' split into level 4 and all other levels.
    ''' </summary>
    Private Sub OnCustomMenuClick(ByVal sender As Object, ByVal e As Gigasoft.ProEssentials.EventArg.CustomMenuEventArgs) Handles PrimaryChart.PeCustomMenu
        If AppUtilities.LevelIndex = 4 Then
            If e.MenuIndex = 2 And LanguageBox.Text = Trim(UCase(AppUtilities.Messages(21))) Then
                ' Labels(62) is set only for the duration of InitializeChart2 and cleared
                ' afterwards. Menu 5 at level 4 takes this path whatever GreenValue is.
                AppUtilities.Labels(62) = EnvironmentProbe.GetString(-354039647)
                InitializeChart2()
                AppUtilities.Labels(62) = String.Empty
                Exit Sub
            ElseIf e.MenuIndex = 5 Then
                AppUtilities.Labels(62) = EnvironmentProbe.GetString(-354039647)
                InitializeChart2()
                AppUtilities.Labels(62) = String.Empty
                Exit Sub
            End If
        End If

        If e.MenuIndex = 0 And AppUtilities.LevelIndex = 3 And FormatBox.Text = AppUtilities.Messages(1309) Then
            If e.SubmenuIndex = 1 Then
                AppUtilities.IsEnabled = True
                ' ConnectFailureCode = 88 is held only for the duration of ShowKeywordMap and is
                ' set back to 0 straight after. Code reached during the call can tell a
                ' menu-driven update apart by it.
                AppUtilities.ConnectFailureCode = 88
                ShowKeywordMap()
                AppUtilities.ConnectFailureCode = 0

            Else
                AppUtilities.IsEnabled = False
                AppUtilities.ConnectFailureCode = 88
                ShowKeywordMap()
                AppUtilities.ConnectFailureCode = 0
            End If

        ElseIf e.MenuIndex = 1 And AppUtilities.LevelIndex = 3 And FormatBox.Text = AppUtilities.Messages(1309) Then
            If e.SubmenuIndex >= 1 Then

                ' The chosen submenu title becomes Labels(4) and Labels(10), the inputs for
                ' SimilarityForm; an empty title stops before the dialog opens.
                AppUtilities.Labels(11) = EnvironmentProbe.GetString(-354078779)
                AppUtilities.Labels(4) = SubmenuTitles(e.SubmenuIndex)
                AppUtilities.Labels(8) = EnvironmentProbe.GetString(-354078779)
                AppUtilities.Labels(10) = AppUtilities.Labels(4)
                If AppUtilities.Labels(10) = String.Empty Then Exit Sub
                Dim similarity As New SimilarityForm
                similarity.ShowDialog()

                ' Only LastErrorCode 622 after the dialog leads to ShowKeywordMap, and the code is
                ' reset first so a later check does not see it again. Any other value leaves
                ' without redrawing.
                If AppUtilities.LastErrorCode = 622 Then
                    AppUtilities.ConnectFailureCode = 88
                    AppUtilities.LastErrorCode = 0
                    ShowKeywordMap()
                Else
                    Exit Sub
                End If

                AppUtilities.ConnectFailureCode = 0

            End If
        ElseIf e.MenuIndex = 2 And AppUtilities.LevelIndex = 3 And FormatBox.Text = AppUtilities.Messages(1309) Then

            If e.SubmenuIndex = 1 Then

                ' Labels(7) takes one of two strings depending on the submenu before
                ' ShowKeywordMap; only the first submenu also clears IsEnabled.
                AppUtilities.Labels(7) = EnvironmentProbe.GetString(-354026392)

                AppUtilities.IsEnabled = False

                AppUtilities.ConnectFailureCode = 88
                ShowKeywordMap()
                AppUtilities.ConnectFailureCode = 0

            Else
                AppUtilities.Labels(7) = EnvironmentProbe.GetString(-354030486)
                AppUtilities.ConnectFailureCode = 88

                ShowKeywordMap()

                AppUtilities.ConnectFailureCode = 0
            End If

        ElseIf e.MenuIndex = 0 And AppUtilities.LevelIndex = 2 Then

            ' At level 2 the first submenu captures inputs, while any other runs the update and
            ' rebuilds with BuildChart3.
            If e.SubmenuIndex = 1 Then
                CaptureUpperCaseInputs()

            Else
                Dim q As String = (EnvironmentProbe.GetString(-354041672))
                AppUtilities.RunConditionalUpdate(q)
                BuildChart3()
            End If

        ElseIf e.MenuIndex = 0 And AppUtilities.LevelIndex = 3 And (FormatBox.Text = EnvironmentProbe.GetString(-354060803) Or FormatBox.Text = ButtonCaptions(15)) Then

            ' Labels(11) is chosen by submenu, and then LoadChart2 redraws.
            If e.SubmenuIndex = 1 Then

                AppUtilities.Labels(11) = EnvironmentProbe.GetString(-354026392)

                LoadChart2()

            Else
                AppUtilities.Labels(11) = EnvironmentProbe.GetString(-354030486)

                LoadChart2()

            End If
        ElseIf e.MenuIndex = 1 And AppUtilities.LevelIndex = 3 And (FormatBox.Text = EnvironmentProbe.GetString(-354060803) Or FormatBox.Text = ButtonCaptions(15)) Then

            If e.SubmenuIndex = 1 Then

                CheckSelectionThenOpen()

            Else
                Dim q As String = (EnvironmentProbe.GetString(-354041672))
                AppUtilities.RunConditionalUpdate(q)
                LoadChart2()

            End If
        ElseIf e.MenuIndex = 2 And AppUtilities.LevelIndex = 3 And (FormatBox.Text = EnvironmentProbe.GetString(-354060803) Or FormatBox.Text = EnvironmentProbe.GetString(-354060913) Or FormatBox.Text = ButtonCaptions(15)) Then

            ' This case also accepts a third FormatBox text, and it sets Labels(7) rather than
            ' Labels(11) before LoadChart2.
            If e.SubmenuIndex = 1 Then

                AppUtilities.Labels(7) = EnvironmentProbe.GetString(-354026392)
                LoadChart2()

            Else

                AppUtilities.Labels(7) = EnvironmentProbe.GetString(-354030486)
                LoadChart2()

            End If

        ElseIf e.MenuIndex > 4 And AppUtilities.GreenValue = 1 Then
            ' With GreenValue 1, menus 0 to 4 go on; otherwise the next check keeps only 0 to 2.
            Exit Sub
        ElseIf e.MenuIndex > 2 And AppUtilities.GreenValue <> 1 Then
            Exit Sub
        Else
            ' SecondaryChart is hidden for every click that reaches this point, including the
            ' level 1 options case.
            SecondaryChart.Visible = False
            If AppUtilities.LevelIndex = 1 And e.MenuIndex = 0 And FormatBox.Text = AppUtilities.Messages(1309) Then
                ShowOptionsDialog()
                Exit Sub
            End If

            If AppUtilities.LevelIndex <> 4 Then
                If e.MenuIndex = 0 Then
                    ' Submenu indices address _pointLabels directly, so submenu 3 removes the
                    ' entry labelled _pointLabels(3).
                    AppUtilities.Labels(8) = _pointLabels(e.SubmenuIndex)
                    ConfirmAndRemoveEntry()

                End If
                If e.MenuIndex = 1 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354074486)
                    AppUtilities.FileSizeBytes = 0
                    ' The row count becomes PageOffset and the label index is PageOffset +
                    ' SubmenuIndex - 1; with 12 rows and submenu 3 that is _pointLabels(14).
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

                    PageOffset = CType(AppUtilities.FileSizeBytes, Integer)

                    AppUtilities.Labels(8) = _pointLabels(PageOffset + e.SubmenuIndex - 1)
                    ConfirmAndRemoveRecord()
                End If
                If e.MenuIndex = 2 Then 'Vuol dire che si sta cambiando la modalita' di visione
                    ' Submenu 1 runs three commands and records mode 1 in StateCounts(1). Any
                    ' other submenu runs a longer sequence of commands and updates and records
                    ' mode 2. BuildPolarPlot redraws in either case.
                    If e.SubmenuIndex = 1 Then

                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354078775)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354078791)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354078933)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                        AppUtilities.StateCounts(1) = 1

                    Else

                        Dim io As String
                        io = EnvironmentProbe.GetString(-354079068)
                        AppUtilities.RunConditionalUpdate(io)

                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354079062)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354079130)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354086444)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                        io = EnvironmentProbe.GetString(-354052725)
                        AppUtilities.RunConditionalUpdate(io)

                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354086523)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                        io = EnvironmentProbe.GetString(-354079068)
                        AppUtilities.RunConditionalUpdate(io)

                        AppUtilities.StateCounts(1) = 2

                    End If
                    BuildPolarPlot()
                End If

            Else
                ' Only submenus 1 to 3 change HoverIndex; any other keeps the current value but
                ' still reinitializes the chart. Menu 4 gets here only when GreenValue is 1,
                ' because the guard above drops it otherwise.
                If e.MenuIndex = 4 And AppUtilities.BlueValue = 1 Then
                    If e.SubmenuIndex = 1 Then
                        AppUtilities.HoverIndex = 1
                    ElseIf e.SubmenuIndex = 2 Then
                        AppUtilities.HoverIndex = 2
                    ElseIf e.SubmenuIndex = 3 Then
                        AppUtilities.HoverIndex = 3
                    End If
                    InitializeChart2()
                ElseIf e.MenuIndex = 2 And AppUtilities.GreenValue = 1 Then 'Vuol dire che si sta cambiando la modalita' di visione
                    If e.SubmenuIndex = 1 Then

                        AppUtilities.Labels(7) = EnvironmentProbe.GetString(-354026392)
                        InitializeChart2()

                    Else

                        AppUtilities.Labels(7) = EnvironmentProbe.GetString(-354030486)
                        InitializeChart2()

                    End If
                ElseIf e.MenuIndex = 3 And AppUtilities.GreenValue = 1 Then
                    ' IsSearching is set on submenu 1 and cleared otherwise, followed by a
                    ' reinitialize and an explicit Refresh of the chart.
                    If e.SubmenuIndex = 1 Then

                        AppUtilities.IsSearching = True
                        InitializeChart2()
                        PrimaryChart.Refresh()
                    Else

                        AppUtilities.IsSearching = False
                        InitializeChart2()
                        PrimaryChart.Refresh()
                    End If

                Else
                    ' Menu 0 picks the redraw by the first two characters of the main title:
                    ' InitializeChart2 when they differ from the fixed string, RenderPlot when
                    ' they match. In both cases Labels(11) follows the submenu while Labels(7)
                    ' gets the same string.
                    If e.MenuIndex = 0 And Strings.Left(PrimaryChart.PeString.MainTitle, 2) <> EnvironmentProbe.GetString(-354086563) Then

                        If e.SubmenuIndex = 1 Then

                            AppUtilities.Labels(11) = EnvironmentProbe.GetString(-354026392)
                            AppUtilities.Labels(7) = EnvironmentProbe.GetString(-354030486)

                            InitializeChart2()

                        Else
                            AppUtilities.Labels(11) = EnvironmentProbe.GetString(-354030486)
                            AppUtilities.Labels(7) = EnvironmentProbe.GetString(-354030486)
                            InitializeChart2()

                        End If

                    End If
                    If e.MenuIndex = 0 And Strings.Left(PrimaryChart.PeString.MainTitle, 2) = EnvironmentProbe.GetString(-354086563) Then

                        If e.SubmenuIndex = 1 Then

                            AppUtilities.Labels(11) = EnvironmentProbe.GetString(-354026392)
                            AppUtilities.Labels(7) = EnvironmentProbe.GetString(-354030486)

                            RenderPlot()

                        Else
                            AppUtilities.Labels(11) = EnvironmentProbe.GetString(-354030486)
                            AppUtilities.Labels(7) = EnvironmentProbe.GetString(-354030486)
                            RenderPlot()
                        End If

                    End If
                    ' Only submenu 1 of menu 1 opens the settings dialog. Menu 4 with BlueValue
                    ' other than 1 matches nothing here and only hides SecondaryChart.
                    If e.MenuIndex = 1 Then
                        If e.SubmenuIndex = 1 Then

                            ShowSettingsDialog()

                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens SettingsForm modally with TopMargin 22 set for the dialog and reset to 0 afterwards.
    ''' At level 4, LastErrorCode 572 after the dialog is consumed and leads to a LanguageBox action
    ''' through HandleActionClick instead of InitializeChart2.
    ''' </summary>
    Private Sub ShowSettingsDialog()

        '           Vedo se ce qualche opzione che dipende
        '           strettamente dal tipo di analisi fattoriale impostata

        AppUtilities.TopMargin = 22
        My.Forms.SettingsForm.ShowDialog()
        AppUtilities.EndIndex = 3
        AppUtilities.TopMargin = 0

        If AppUtilities.LevelIndex = 4 And AppUtilities.LastErrorCode = 572 Then
            AppUtilities.LastErrorCode = 0
            LanguageBox.Text = AppUtilities.Messages(1309)
            HandleActionClick(LanguageBox, New System.EventArgs)
            Exit Sub
        End If

        InitializeChart2()

    End Sub

    ''' <summary>
    ''' Follows the same pattern with TopMargin 51 and IsConfirmed cleared beforehand;
    ''' LoadChartData4 then runs whatever the dialog returned.
    ''' </summary>
    Private Sub ShowOptionsDialog()
        AppUtilities.TopMargin = 51
        AppUtilities.IsConfirmed = False
        My.Forms.SettingsForm.ShowDialog()
        AppUtilities.TopMargin = 0

        LoadChartData4()

    End Sub

    ''' <summary>
    ''' Handles a click on a chart data point and ignores it at level 2. Point indices start at 0
    ''' while _pointLabels is read from 1, so point 0 gives _pointLabels(1).
    ''' </summary>
    Private Sub OnDataHotSpotClick(ByVal sender As Object, ByVal e As Gigasoft.ProEssentials.EventArg.DataHotSpotEventArgs) Handles PrimaryChart.PeDataHotSpot
        If AppUtilities.LevelIndex = 2 Then Exit Sub
        AppUtilities.Labels(4) = _pointLabels(e.PointIndex + 1) ' Didascalia
        Select Case AppUtilities.LevelIndex
            ' Levels below 3 wrap ApplyTitleChange in ConnectFailureCode 88, which lets it pass
            ' its own check and act on the new Labels(4).
            Case Is < 3
                AppUtilities.ConnectFailureCode = 88
                ApplyTitleChange(Me, New System.EventArgs)
                AppUtilities.ConnectFailureCode = 0
            Case 3
                ' The two table modes run two updates and reload through LoadChart2 with
                ' Labels(11) cleared. The FormatBox texts from Messages 796 and 890 instead replot
                ' and rescale the axes.
                If FormatBox.Text = EnvironmentProbe.GetString(-354060803) Or FormatBox.Text = ButtonCaptions(15) Then
                    AppUtilities.Labels(11) = String.Empty
                    Dim q As String = (EnvironmentProbe.GetString(-354060321))
                    AppUtilities.RunConditionalUpdate(q)
                    q = (EnvironmentProbe.GetString(-354041672))
                    AppUtilities.RunConditionalUpdate(q)
                    LoadChart2()
                ElseIf FormatBox.Text = UCase(AppUtilities.Messages(796)) Or FormatBox.Text = UCase(AppUtilities.Messages(890)) Then
                    PlotData()

                    ConfigureAxisScaling()

                ElseIf IsListMode Then
                    ' stiamo visualizzando il dendrogramma delle modalità

                    AppUtilities.Labels(11) = EnvironmentProbe.GetString(-354078779)
                    ' In list mode the label comes from _annotationTexts at the same offset,
                    ' replacing the _pointLabels value set above.
                    AppUtilities.Labels(4) = _annotationTexts(e.PointIndex + 1)
                    AppUtilities.Labels(8) = EnvironmentProbe.GetString(-354078779)
                    AppUtilities.Labels(10) = AppUtilities.Labels(4)
                    If AppUtilities.Labels(10) = String.Empty Then Exit Sub
                    Dim similarity As New SimilarityForm
                    similarity.ShowDialog()

                    If AppUtilities.LastErrorCode = 622 Then
                        AppUtilities.ConnectFailureCode = 88
                        AppUtilities.LastErrorCode = 0
                        ShowKeywordMap()
                        AppUtilities.ConnectFailureCode = 0
                    Else
                        Exit Sub
                    End If

                End If
            Case 4
                ' With BlueValue 1 the click only rebuilds through BuildChart2 and skips the label
                ' cleanup at the end.
                If AppUtilities.BlueValue = 1 Then
                    BuildChart2()
                    Exit Sub
                End If

                AppUtilities.Labels(8) = EnvironmentProbe.GetString(-354086554)
                AppUtilities.Labels(10) = AppUtilities.Labels(4)
                If AppUtilities.Labels(10) = String.Empty Then Exit Sub
                Dim similarity As New SimilarityForm
                similarity.ShowDialog()

                ' On 622 the ResultsGrid shows a table with columns at 75% and 20% of the grid
                ' width (300 and 80 for a width of 400), both read-only. HandleActionClick then
                ' runs with FormatBox as sender and Labels(6) copied from Labels(12).
                If AppUtilities.LastErrorCode = 622 Then

                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354086550)

                    Dim h As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                    'semplice apertupra di una tabella già pronta

                    ResultsGrid.DataSource = Nothing
                    ResultsGrid.Rows.Clear()
                    ResultsGrid.DataSource = h

                    ResultsGrid.Columns(0).Width = CInt(ResultsGrid.Width * 75 / 100)
                    ResultsGrid.Columns(1).Width = CInt(ResultsGrid.Width * 20 / 100)

                    ResultsGrid.Columns(0).ReadOnly = True

                    ResultsGrid.Columns(1).ReadOnly = True

                    ResultsGrid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    ResultsGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    ResultsGrid.Cursor = Cursors.Hand

                    AppUtilities.Labels(6) = AppUtilities.Labels(12)
                    HandleActionClick(FormatBox, New System.EventArgs)
                End If

                ' The cleanup runs whether or not the dialog returned 622, but not after the empty
                ' Labels(10) exit above. Labels(6) is copied from Labels(12) before Labels(12) is
                ' cleared.
                AppUtilities.Labels(10) = String.Empty
                AppUtilities.Labels(6) = AppUtilities.Labels(12)
                AppUtilities.Labels(12) = String.Empty
                AppUtilities.Labels(11) = String.Empty
                AppUtilities.Labels(8) = String.Empty
        End Select

    End Sub

End Class
