' Handles the export form's grid and tab events, driven by the selected tab and a mode string kept
' in AppUtilities.Labels(12). TabChanged picks a loader or refresh routine for each mode and tab,
' and then rebuilds the toolbar caption. The cell-click handlers on dgw, TlDataGridView1 and
' TlDataGridView2 copy values from the current row into shared AppUtilities slots such as
' Labels(4), Labels(7), DurationSlots and RetryCount. They then call report, chart or rebind
' routines, so those slots must be set first. ExportData and SaveSummary write grid contents out
' according to the tab. The loops share the _rowIndex field as their counter, and _hiddenTabPage
' keeps the third tab while LoadResultGrid has it removed.
Partial Public NotInheritable Class ExportForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These controls are declared WithEvents so that the Handles clauses below can attach the
    ''' CellClick and SelectedIndexChanged handlers to them.
    ''' </summary>
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents dgw As DataGridView
    Friend WithEvents TlDataGridView1 As DataGridView
    Friend WithEvents TlDataGridView2 As DataGridView
    Friend WithEvents TlDataGridView3 As DataGridView
    Friend WithEvents ToolStripTextBox1 As ToolStripTextBox

    ''' <summary>
    ''' Keeps the third tab page while LoadResultGrid has it out of TabControl1. It stays Nothing
    ''' until the first removal, and until then the re-add branch does nothing.
    ''' </summary>
    Private _hiddenTabPage As TabPage

    ''' <summary>
    ''' Only one of the three blocks runs, since each tests a different SelectedIndex. Tabs 0 and 2
    ''' send one grid to ExportGridToExcel with a title built in _reportTitle, while tab 1 writes
    ''' the two bound tables to separate files.
    ''' </summary>
    Private Sub ExportData()

        If TabControl1.SelectedIndex = 0 Then                   'LISTA DEI TERMINI/FREQUENZE/PERCENTUALI
            _reportTitle = AppUtilities.DomainName & EnvironmentProbe.GetText(-353518709)
            _reportTitle = _reportTitle & EnvironmentProbe.GetText(-354083876)
            AppUtilities.ExportGridToExcel(Me.dgw, _reportTitle)
        End If

        If TabControl1.SelectedIndex = 1 Then                   'PARAOLE DEL PRIMO E DELL'ULTIMO CONTESTO 
            ' TryCast returns Nothing instead of throwing when a grid's DataSource is not a
            ' DataTable, so the New instances are replaced at once.
            Dim dt_left, dt_right As New DataTable
            dt_left = TryCast(Me.TlDataGridView1.DataSource, DataTable)
            dt_right = TryCast(Me.TlDataGridView2.DataSource, DataTable)
            ' The left table's dialog comes first. The right table's dialog opens afterwards
            ' whatever the outcome here, because the two dialogs are tested independently.
            Dim sfd As New SaveFileDialog()
            sfd.Filter = EnvironmentProbe.GetText(-354069714)
            sfd.Title = EnvironmentProbe.GetText(-354069819)
            sfd.FileName = AppUtilities.DomainName & EnvironmentProbe.GetText(-353518694) & AppUtilities.Labels(4)
            sfd.InitialDirectory = AppUtilities.DataFolderPath
            ' "And" evaluates both operands. The save needs an OK result and a non-empty file
            ' name.
            If sfd.ShowDialog = DialogResult.OK And sfd.FileName <> String.Empty Then
                Cursor.Current = Cursors.WaitCursor
                Dim sF As String = EnvironmentProbe.GetText(-354069972)
                Dim sErr As String = AppUtilities.Messages(1744) & EnvironmentProbe.GetText(-354069966)
                ' WriteWorksheetFile's Boolean result alone decides between the success message
                ' and the failure message.
                Dim blOk As Boolean = AppUtilities.WriteWorksheetFile(sfd.FileName, dt_left, sF, sErr)

                If blOk = True Then
                    MsgBox(AppUtilities.Messages(1709))
                Else
                    MsgBox(AppUtilities.Messages(1744) & EnvironmentProbe.GetText(-354069966))
                End If
                Cursor.Current = Cursors.Default
            End If
            ' Repeats the steps above for dt_right, changing only the fragment between DomainName
            ' and Labels(4) in the suggested file name.
            Dim sfdDX As New SaveFileDialog()
            sfdDX.Filter = EnvironmentProbe.GetText(-354069714)
            sfdDX.Title = EnvironmentProbe.GetText(-354069819)
            sfdDX.FileName = AppUtilities.DomainName & EnvironmentProbe.GetText(-353518673) & AppUtilities.Labels(4)
            sfdDX.InitialDirectory = AppUtilities.DataFolderPath
            If sfdDX.ShowDialog = DialogResult.OK And sfdDX.FileName <> String.Empty Then
                Cursor.Current = Cursors.WaitCursor
                Dim sF As String = EnvironmentProbe.GetText(-354069972)
                Dim sErr As String = AppUtilities.Messages(1744) & EnvironmentProbe.GetText(-354069966)
                Dim blOk As Boolean = AppUtilities.WriteWorksheetFile(sfdDX.FileName, dt_right, sF, sErr)

                If blOk = True Then
                    MsgBox(AppUtilities.Messages(1709))
                Else
                    MsgBox(AppUtilities.Messages(1744) & EnvironmentProbe.GetText(-354069966))
                End If
                Cursor.Current = Cursors.Default
            End If
        End If

        If TabControl1.SelectedIndex = 2 Then                   'LISTA DEI TERMINI PER TEMPI
            ' Unlike tab 0, this title also carries Labels(4) before the shared suffix.
            _reportTitle = AppUtilities.DomainName & EnvironmentProbe.GetText(-353518660) & AppUtilities.Labels(4)
            _reportTitle = _reportTitle & EnvironmentProbe.GetText(-354083876)
            AppUtilities.ExportGridToExcel(Me.TlDataGridView3, _reportTitle)
        End If

    End Sub

    ''' <summary>
    ''' When Labels(1) matches one key, the title gains the separator text and Labels(3) with its
    ''' leading spaces removed by LTrim. Otherwise it ends at Labels(4). Either way it gets the same
    ''' suffix ExportData uses and exports dgw.
    ''' </summary>
    Private Sub SaveSummary()
        If AppUtilities.Labels(1) = EnvironmentProbe.GetText(-354062089) Then
            _reportTitle = EnvironmentProbe.GetText(-353518781) & AppUtilities.Labels(4) & EnvironmentProbe.GetText(-354029368) & LTrim(AppUtilities.Labels(3))
        Else
            _reportTitle = EnvironmentProbe.GetText(-353518781) & AppUtilities.Labels(4)
        End If
        _reportTitle = _reportTitle & EnvironmentProbe.GetText(-354083876)
        AppUtilities.ExportGridToExcel(Me.dgw, _reportTitle)
    End Sub

    Private Sub GridCellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgw.CellClick
        ' A header click reports RowIndex -1, and no row data is read for it.
        If e.RowIndex < 0 Then Exit Sub
        Select Case AppUtilities.Labels(12)

            ' In either of these two modes, on any tab except 1, column 0 of the current row
            ' becomes the code string and columns 1 to 3 fill DurationSlots(1) to
            ' DurationSlots(3). ExportLookupReport receives both.
            Case EnvironmentProbe.GetText(-354080545), EnvironmentProbe.GetText(-354082941)

                If TabControl1.SelectedIndex = 1 Then Exit Sub
                dgw.Rows.Item(e.RowIndex).Selected = True
                Dim sUCStartCodes As String = dgw.CurrentRow.Cells.Item(0).Value.ToString
                AppUtilities.DurationSlots(1) = dgw.CurrentRow.Cells.Item(1).Value
                AppUtilities.DurationSlots(2) = dgw.CurrentRow.Cells.Item(2).Value
                AppUtilities.DurationSlots(3) = dgw.CurrentRow.Cells.Item(3).Value
                ExportLookupReport(sUCStartCodes, AppUtilities.DurationSlots)


            Case EnvironmentProbe.GetText(-354346553)

                ' While StateCounts(2) is 1, this mode ignores clicks. The next assignment stores
                ' back the same mode string just matched.
                If AppUtilities.StateCounts(2) = 1 Then Exit Sub

                AppUtilities.Labels(12) = EnvironmentProbe.GetText(-354346553)

                AppUtilities.Labels(7) = dgw.CurrentRow.Cells.Item(1).Value.ToString
                ' Column 1 is kept in Labels(7) before the modal ChartForm opens. If its first
                ' character equals the text SaveSummary puts between Labels(4) and Labels(3), no
                ' chart is shown.
                If Microsoft.VisualBasic.Left(AppUtilities.Labels(7), 1) = EnvironmentProbe.GetText(-354029368) Then Exit Sub

                Dim frm As New ChartForm
                frm.ShowDialog()

            Case EnvironmentProbe.GetText(-354058697)


                ' RecalculateShares runs with column 0 in Labels(7). An error code of 623
                ' afterwards is cleared before ConfigureResultGrid, so later clicks do not see it
                ' again.
                AppUtilities.Labels(7) = dgw.CurrentRow.Cells.Item(0).Value.ToString
                RecalculateShares()

                If AppUtilities.LastErrorCode = 623 Then
                    AppUtilities.LastErrorCode = 0
                    ConfigureResultGrid()
                End If

                ' The cursor is reset here whether or not the grid was reconfigured.
                Cursor.Current = Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' The Select chooses work by mode and tab. The caption code after it runs on every tab change,
    ''' whatever the mode.
    ''' </summary>
    Private Sub TabChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        Dim lRes As Long
        Select Case AppUtilities.Labels(12)

            Case EnvironmentProbe.GetText(-354115373)

                ' Tab 0 rebuilds the distribution report. Other tabs load the summary grid unless
                ' SortColumn is 2; in that case a message is shown and the distribution report is
                ' rebuilt instead.
                If TabControl1.SelectedIndex = 0 Then
                    BuildDistributionReport()
                Else
                    If Not AppUtilities.SortColumn = 2 Then
                        LoadSummaryGrid()
                    Else
                        MsgBox(EnvironmentProbe.GetText(-353518753))
                        BuildDistributionReport()
                    End If
                End If


            Case EnvironmentProbe.GetText(-354080545)

                ' The two grids are filled only on tab 1 at level 2. They stay hidden while both
                ' queries run and are shown together at the end. Any other tab or level just shows
                ' dgw.
                If TabControl1.SelectedIndex = 1 And AppUtilities.LevelIndex = 2 Then
                    Me.TlDataGridView1.Visible = False
                    Me.TlDataGridView2.Visible = False

                    Dim sL As String = AppUtilities.StateNames(1)
                    Dim sR As String = AppUtilities.StateNames(2)
                    ' The query text is built from StateNames(1) and StateNames(2), with the left
                    ' name placed twice.
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353518732) & sL & EnvironmentProbe.GetText(-353518810) & sR & EnvironmentProbe.GetText(-353518786) & sL & EnvironmentProbe.GetText(-354105510)
                    Dim dtL As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                    ' Copies query columns 0 and 1 into a two-column table headed by Messages(365)
                    ' and a fixed label. The copy is then bound to the left grid.
                    Dim dtLeft As New DataTable
                    dtLeft.Columns.Add(AppUtilities.Messages(365))
                    dtLeft.Columns.Add(EnvironmentProbe.GetText(-353966358))
                    Dim drL As DataRow
                    For Me._rowIndex = 0 To dtL.Rows.Count - 1
                        drL = dtLeft.NewRow
                        drL(AppUtilities.Messages(365)) = dtL.Rows(_rowIndex)(0)
                        drL(EnvironmentProbe.GetText(-353966358)) = dtL.Rows(_rowIndex)(1)
                        dtLeft.Rows.Add(drL)
                    Next
                    dtLeft.Dispose()

                    Me.TlDataGridView1.DataSource = dtLeft
                    ' The widths are 70% and 18% of the grid. For example, a 333-pixel grid gets
                    ' 233.1 and 59.94, which are rounded to 233 and 60 when stored as Integer
                    ' widths.
                    Me.TlDataGridView1.Columns.Item(0).Width = Me.TlDataGridView1.Width * 70 / 100
                    Me.TlDataGridView1.Columns.Item(1).Width = Me.TlDataGridView1.Width * 18 / 100


                    ' This query places the right name twice. Unlike the left table, its value
                    ' column comes from query column 2 rather than column 1.
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353518972) & sL & EnvironmentProbe.GetText(-353518926) & sR & EnvironmentProbe.GetText(-353519020) & sR & EnvironmentProbe.GetText(-354105510)
                    Dim dtR As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                    Dim dtRight As New DataTable
                    dtRight.Columns.Add(AppUtilities.Messages(366))
                    dtRight.Columns.Add(EnvironmentProbe.GetText(-353966358))
                    Dim drR As DataRow
                    For Me._rowIndex = 0 To dtR.Rows.Count - 1
                        drR = dtRight.NewRow
                        drR(AppUtilities.Messages(366)) = dtR.Rows(_rowIndex)(0)
                        drR(EnvironmentProbe.GetText(-353966358)) = dtR.Rows(_rowIndex)(2)
                        dtRight.Rows.Add(drR)
                    Next

                    Me.TlDataGridView2.DataSource = dtRight
                    Me.TlDataGridView2.Columns.Item(0).Width = Me.TlDataGridView2.Width * 70 / 100
                    Me.TlDataGridView2.Columns.Item(1).Width = Me.TlDataGridView2.Width * 18 / 100

                    Me.TlDataGridView1.Visible = True
                    Me.TlDataGridView2.Visible = True

                Else
                    Me.dgw.Visible = True
                End If


            Case EnvironmentProbe.GetText(-354346553)

                ' In this mode each tab has its own loader: 0 LoadResultGrid, 1 LoadGridData, 2
                ' RunQuery.
                If TabControl1.SelectedIndex = 0 Then LoadResultGrid()              'LISTA DEI TERMINI/FREQUENZE/PERCENTUALI

                If TabControl1.SelectedIndex = 1 Then LoadGridData()              'PAROLE DEL PRIMO E DELL'ULTIMO CONTESTO

                If TabControl1.SelectedIndex = 2 Then RunQuery()              'LISTA DEI TERMINI PER TEMPI

            Case EnvironmentProbe.GetText(-354041685)

                ' Both branches call RefreshView. Only the StateCounts(15) flag differs: 2 when
                ' TlDataGridView1 is visible, 1 otherwise.
                If Me.TlDataGridView1.Visible = True Then
                    AppUtilities.StateCounts(15) = 2
                    RefreshView()
                Else
                    AppUtilities.StateCounts(15) = 1
                    RefreshView()
                End If

            Case EnvironmentProbe.GetText(-353957923)

                ' The same flag rule applies here, with RefreshGrids followed by ConfigureView in
                ' both branches.
                If Me.TlDataGridView1.Visible = True Then
                    AppUtilities.StateCounts(15) = 2
                    RefreshGrids()
                    ConfigureView()
                Else
                    AppUtilities.StateCounts(15) = 1
                    RefreshGrids()
                    ConfigureView()
                End If

            Case EnvironmentProbe.GetText(-354082927)

                ' This applies at level 3 only. lRes starts at 0 and becomes 1 only if the named
                ' table exists.
                If TabControl1.SelectedIndex = 0 And AppUtilities.LevelIndex = 3 Then


                    Dim res As Object

                    InitializeForm()

                    If AppUtilities.TableExists(EnvironmentProbe.GetText(-354110357)) Then
                        lRes = 1
                    End If

                    ' The question is asked only when the table exists, Labels(7) is empty and
                    ' StateCounts(50) is 0. StateCounts(50) is then set to 5 whatever the answer,
                    ' so it is not asked again while that value stays.
                    If lRes = 1 And AppUtilities.Labels(7) = String.Empty And AppUtilities.StateCounts(50) = 0 Then
                        res = MsgBox(AppUtilities.Messages(1407), MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
                        If res = MsgBoxResult.Yes Then
                            FormatAmounts()
                        End If
                        AppUtilities.StateCounts(50) = 5
                    End If

                End If

                If TabControl1.SelectedIndex = 1 And AppUtilities.LevelIndex = 3 Then BindInitialData()

                If TabControl1.SelectedIndex = 2 And AppUtilities.LevelIndex = 3 Then MergeAndHighlightRows()


        End Select

        ' Makes the caption box multiline and moves it to the top edge, keeping its X position.
        ' Whatever sOut holds after BuildCaption returns is shown in upper case.
        ToolStripTextBox1.TextBox.Multiline = True
        ToolStripTextBox1.TextBox.Location = New System.Drawing.Point(ToolStripTextBox1.TextBox.Location.X, 0)
        Dim sKey As String = EnvironmentProbe.GetText(-354052731)
        Dim sOut As String = String.Empty
        BuildCaption(sKey, sOut)
        ToolStripTextBox1.TextBox.Text = UCase(sOut)
    End Sub


    ''' <summary>
    ''' Sets Labels(7) to a fixed text and runs a fixed query. Column 2 of every row is replaced by
    ''' its Format result, using the same format string LoadResultGrid applies to columns 4 and 5,
    ''' and the table is bound to dgw.
    ''' </summary>
    Private Sub FormatAmounts()

        AppUtilities.Labels(7) = EnvironmentProbe.GetText(-353519080)
        AppUtilities.CommandText = EnvironmentProbe.GetText(-353519071)
        Dim dt_section As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        For Me._rowIndex = 0 To dt_section.Rows.Count - 1
            dt_section.Rows.Item(_rowIndex).Item(2) = Format(dt_section.Rows.Item(_rowIndex).Item(2), EnvironmentProbe.GetText(-354025613))
        Next
        Me.dgw.DataSource = dt_section

    End Sub

    Private Sub DetailCellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles TlDataGridView1.CellClick

        ' At any level but 2, StateNames(3) is set before the header-row test, so a header click
        ' still records it.
        If AppUtilities.LevelIndex = 2 Then Exit Sub
        AppUtilities.StateNames(3) = EnvironmentProbe.GetText(-354084212)
        If e.RowIndex < 0 Then Exit Sub
        ' On tab 0, only the mode matched later for ChartForm gets past this test.
        If TabControl1.SelectedIndex = 0 And AppUtilities.Labels(12) <> EnvironmentProbe.GetText(-353957923) Then Exit Sub

        TlDataGridView1.Rows.Item(e.RowIndex).Selected = True
        Dim sL As String = TlDataGridView1.CurrentRow.Cells.Item(0).Value.ToString
        Dim sR As String = AppUtilities.Labels(12)

        Select Case sR


            Case EnvironmentProbe.GetText(-354080545)

                ' Labels(4) is given the clicked value before ExportReport runs with it.
                AppUtilities.Labels(4) = sL
                ExportReport(sL)
                Exit Sub

            Case EnvironmentProbe.GetText(-354346553)

                ' Val reads only the first two characters. For example, "05x" gives 5, and a text
                ' starting with letters gives 0.
                AppUtilities.RetryCount = Val(Microsoft.VisualBasic.Left(sL, 2))
                ConfirmLimit(AppUtilities.RetryCount)
                Exit Sub

            Case EnvironmentProbe.GetText(-353957923)

                AppUtilities.Labels(7) = sL
                Dim frm As New ChartForm
                frm.ShowDialog()
                Exit Sub

            Case EnvironmentProbe.GetText(-354082927)

                If TabControl1.SelectedIndex = 1 Then
                    ' On tab 1 this mode uses column 1 instead of column 0, stores it in Labels(4)
                    ' and rebinds.
                    sL = TlDataGridView1.CurrentRow.Cells.Item(1).Value.ToString
                    AppUtilities.Labels(4) = sL
                    BindInitialData()
                    Exit Sub
                End If
                Exit Sub

        End Select
    End Sub


    ''' <summary>
    ''' Does anything only in one mode, and returns when aData equals FileIndex or 2. Otherwise it
    ''' asks the user, showing both numbers through Str, which pads positives with a space
    ''' (FileIndex 3 and aData 5 show as " 3" and " 5"). On Yes it runs the update, adopts aData as
    ''' FileIndex, switches the mode and closes the form.
    ''' </summary>
    Private Sub ConfirmLimit(ByRef aData As Integer)

        If AppUtilities.Labels(12) = EnvironmentProbe.GetText(-354346553) Then
            If aData = AppUtilities.FileIndex Or aData = 2 Then Exit Sub
            Dim res As Object = MsgBox(AppUtilities.Messages(805) & Str(AppUtilities.FileIndex) & EnvironmentProbe.GetText(-353518299) & AppUtilities.Messages(1399) & Str(aData) & EnvironmentProbe.GetText(-353518286), MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
            If res = MsgBoxResult.No Then Exit Sub
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetText(-354341882))
            AppUtilities.FileIndex = aData
            AppUtilities.Labels(12) = EnvironmentProbe.GetText(-353940119)
            CloseClick(Me, New System.EventArgs())
        End If

    End Sub

    ''' <summary>
    ''' Has an event-handler signature but no Handles clause here. ConfirmLimit calls it directly.
    ''' </summary>
    Private Sub CloseClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Close()
    End Sub


    Private Sub SummaryCellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles TlDataGridView2.CellClick

        If AppUtilities.LevelIndex = 2 Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        ' Same guards as DetailCellClick, but here StateNames(3) is set only in the export branch.
        If TabControl1.SelectedIndex = 0 And AppUtilities.Labels(12) <> EnvironmentProbe.GetText(-353957923) Then Exit Sub

        TlDataGridView2.Rows.Item(e.RowIndex).Selected = True
        Dim sR As String = TlDataGridView2.CurrentRow.Cells.Item(0).Value.ToString


        ' Three outcomes: one mode on tab 1 rebinds with Labels(4), the chart mode opens ChartForm
        ' with Labels(7), and every other mode exports. On other tabs the rebind mode does
        ' nothing.
        If AppUtilities.Labels(12) = EnvironmentProbe.GetText(-354082927) Then

            If TabControl1.SelectedIndex = 1 Then
                sR = TlDataGridView2.CurrentRow.Cells.Item(0).Value.ToString
                AppUtilities.Labels(4) = sR
                BindInitialData()
            End If

        ElseIf AppUtilities.Labels(12) <> EnvironmentProbe.GetText(-353957923) Then

            ' Stores a different key from the one DetailCellClick puts in StateNames(3) before
            ' ExportReport.
            AppUtilities.StateNames(3) = EnvironmentProbe.GetText(-354084208)
            AppUtilities.Labels(4) = sR
            ExportReport(sR)
            Exit Sub

        Else
            AppUtilities.Labels(7) = sR

            Dim frm As New ChartForm
            frm.ShowDialog()

        End If

    End Sub

    ''' <summary>
    ''' Returns at once at level 3. Otherwise it rebuilds a working table for the level in
    ''' StateCounts(16), counts the rows, and either reports that nothing was found or runs the
    ''' statements for that level and binds the summary result to dgw.
    ''' </summary>
    Private Sub LoadResultGrid()
        Dim sLevel As String
        Dim dtTemp As DataTable
        Dim dtSource As DataTable
        Dim dr As DataRow
        Dim dtResult As DataTable
        Dim col As DataColumn
        Dim dValue, dFreq As Double
        Dim iCount As Integer
        Dim lRows As Long

        If AppUtilities.LevelIndex = 3 Then Exit Sub

        sLevel = CStr(AppUtilities.StateCounts(16))
        ' Passes the same table key later used as the BulkCopyValue destination.
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetText(-354417655))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetText(-354040336))
        AppUtilities.CommandText = EnvironmentProbe.GetText(-353518388)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        dtTemp = New DataTable
        dtTemp.Columns.Add(EnvironmentProbe.GetText(-354341065))
        dtTemp.Columns.Add(EnvironmentProbe.GetText(-354079288))
        dtTemp.Columns.Add(EnvironmentProbe.GetText(-353977470))
        dtTemp.Columns.Add(EnvironmentProbe.GetText(-353977462))
        dtTemp.Columns.Add(EnvironmentProbe.GetText(-353931662))
        dtTemp.Columns.Add(EnvironmentProbe.GetText(-353904405))

        AppUtilities.CommandText = EnvironmentProbe.GetText(-353518521) & sLevel & EnvironmentProbe.GetText(-354341134) & sLevel & EnvironmentProbe.GetText(-353518479) & sLevel & EnvironmentProbe.GetText(-353517655)
        dtSource = AppUtilities.FillDataTable(AppUtilities.CommandText)
        For Me._rowIndex = 0 To dtSource.Rows.Count - 1
            dr = dtTemp.NewRow
            ' Column 0 of every row gets the same constant text. Columns 1 to 4 copy query columns
            ' 0 to 3.
            dr(EnvironmentProbe.GetText(-354341065)) = EnvironmentProbe.GetText(-353943629)
            dr(EnvironmentProbe.GetText(-354079288)) = dtSource.Rows(_rowIndex)(0)
            dr(EnvironmentProbe.GetText(-353977470)) = dtSource.Rows(_rowIndex)(1)
            dr(EnvironmentProbe.GetText(-353977462)) = dtSource.Rows(_rowIndex)(2)
            dr(EnvironmentProbe.GetText(-353931662)) = dtSource.Rows(_rowIndex)(3)
            ' The sixth column is query column 2 divided by column 3; for example, 6 and 8 give
            ' 0.75.
            dr(EnvironmentProbe.GetText(-353904405)) = dtSource.Rows(_rowIndex)(2) / dtSource.Rows(_rowIndex)(3)
            dtTemp.Rows.Add(dr)
        Next

        AppUtilities.BulkCopyValue(dtTemp, EnvironmentProbe.GetText(-354417655))
        AppUtilities.CommandText = EnvironmentProbe.GetText(-353517724)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.GetText(-353517833)
        ' The count is read back from FileSizeBytes after the call, so it is cleared first to
        ' avoid picking up an earlier value.
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        iCount = CInt(AppUtilities.FileSizeBytes)

        If iCount < 1 Then
            MsgBox(AppUtilities.Messages(737) & EnvironmentProbe.GetText(-354033414) & AppUtilities.Messages(723) & sLevel, MsgBoxStyle.Information, EnvironmentProbe.GetText(-354033533))
        Else
            If AppUtilities.StateNames(5) <> EnvironmentProbe.GetText(-354347460) Then
                ' Levels below 10 and levels of 10 or more use different fragments before sLevel.
                ' For example, 9 takes the first statement and 12 takes the second.
                If Val(sLevel) < 10 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353517927) & AppUtilities.HeaderText & EnvironmentProbe.GetText(-353517955) & AppUtilities.HeaderText & EnvironmentProbe.GetText(-353525320) & AppUtilities.HeaderText & EnvironmentProbe.GetText(-353525396) & sLevel & EnvironmentProbe.GetText(-353525392)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353517927) & AppUtilities.HeaderText & EnvironmentProbe.GetText(-353517955) & AppUtilities.HeaderText & EnvironmentProbe.GetText(-353525320) & AppUtilities.HeaderText & EnvironmentProbe.GetText(-353525467) & sLevel & EnvironmentProbe.GetText(-353525392)
                End If
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                ' Removes the third tab only when three are present, because index 2 no longer
                ' exists once it has been taken out. The page is kept so the other branch can add
                ' it back.
                If TabControl1.TabPages.Count = 3 Then
                    _hiddenTabPage = TabControl1.TabPages(2)
                    TabControl1.TabPages.Remove(TabControl1.TabPages(2))
                End If
            Else
                ' Restores the kept page at the end of the collection, but only when exactly two
                ' pages remain and one was saved.
                If TabControl1.TabPages.Count = 2 AndAlso _hiddenTabPage IsNot Nothing Then
                    TabControl1.TabPages.Add(_hiddenTabPage)
                End If
                If Val(sLevel) < 10 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353525463) & AppUtilities.HeaderText & EnvironmentProbe.GetText(-353525612) & AppUtilities.HeaderText & EnvironmentProbe.GetText(-353524792) & AppUtilities.HeaderText & EnvironmentProbe.GetText(-353524848) & sLevel & EnvironmentProbe.GetText(-353525392)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353525463) & AppUtilities.HeaderText & EnvironmentProbe.GetText(-353525612) & AppUtilities.HeaderText & EnvironmentProbe.GetText(-353524792) & AppUtilities.HeaderText & EnvironmentProbe.GetText(-353524827) & sLevel & EnvironmentProbe.GetText(-353525392)
                End If
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If

            BuildSummary()
            AppUtilities.CommandText = EnvironmentProbe.GetText(-353524822)
            dtResult = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' The new column is placed at ordinal 5, so the query's own columns from 5 onward move
            ' right before column 5 is filled.
            col = New DataColumn
            col.ColumnName = EnvironmentProbe.GetText(-354152279)
            dtResult.Columns.Add(col)
            col.SetOrdinal(5)

            dFreq = 0
            lRows = dtResult.Rows.Count
            For Me._rowIndex = 0 To lRows - 1
                dFreq = dtResult.Rows(_rowIndex)(4)
                ' Column 5 gets 1 minus CumulativeProbability(1, column 4), formatted. If the call
                ' returns 0.8, the cell holds 0.2 in that format.
                dValue = Finance.CumulativeProbability(1, dFreq)
                dValue = 1 - dValue
                dtResult.Rows(_rowIndex)(5) = Format(dValue, EnvironmentProbe.GetText(-354025613))
            Next

            dgw.DataSource = dtResult
            With dgw
                ' Row headers are hidden while the six header captions are set and shown again
                ' afterwards.
                .RowHeadersVisible = False
                .Columns(0).HeaderCell.Value = EnvironmentProbe.GetText(-354341065)
                .Columns(1).HeaderCell.Value = AppUtilities.Messages(664)
                .Columns(2).HeaderCell.Value = EnvironmentProbe.GetText(-353520305)
                .Columns(3).HeaderCell.Value = EnvironmentProbe.GetText(-353520292)
                .Columns(4).HeaderCell.Value = EnvironmentProbe.GetText(-353520287)
                .Columns(5).HeaderCell.Value = EnvironmentProbe.GetText(-354152279)
                .RowHeadersVisible = True
            End With

            ' The six widths total 100% of the grid. For a 1000-pixel grid they are 70, 400, 140,
            ' 140, 140 and 110.
            dgw.Columns(0).Width = dgw.Width * 7 / 100
            dgw.Columns(1).Width = dgw.Width * 40 / 100
            dgw.Columns(2).Width = dgw.Width * 14 / 100
            dgw.Columns(3).Width = dgw.Width * 14 / 100
            dgw.Columns(4).Width = dgw.Width * 14 / 100
            dgw.Columns(5).Width = dgw.Width * 11 / 100

            dgw.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgw.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgw.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgw.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgw.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgw.Columns(4).DefaultCellStyle.Format = EnvironmentProbe.GetText(-354025613)
            dgw.Columns(5).DefaultCellStyle.Format = EnvironmentProbe.GetText(-354025613)

            ' The grid and caption box become visible only on this non-empty path, before
            ' ConfigureView runs.
            dgw.Visible = True
            ToolStripTextBox1.Visible = True
            ConfigureView()
        End If
    End Sub
End Class
