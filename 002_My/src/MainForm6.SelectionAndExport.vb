' Handles this form's closing, resizing, gallery rebuild, a selection-dialog round trip, and
' loading numeric data for a report. Nearly all state is shared through AppUtilities fields such
' as IsEnabled, RedValue, SortColumn, PageCount and FileIndex, and through database commands whose
' text comes from EnvironmentProbe.GetText by numeric key. ConfirmSaveOnClose zeroes several of
' those fields, and LoadAndExportData branches on the same ones. LoadAndExportData can close the
' form itself, which runs ConfirmSaveOnClose. PromptAndApplySelection and LoadAndExportData both
' loop with _rowIndex, which neither method declares.
Imports Nevron.UI.WinForm.Controls

Partial Friend NotInheritable Class MainForm6
    Inherits Form

#Region "Form closing"

    ''' <summary>
    ''' Runs on FormClosing in three stages: a fixed series of conditional updates, a reset of
    ''' shared counters, then an optional yes/no prompt. e.Cancel is never set, so the form closes
    ''' whichever answer is given; the answer only decides which extra commands run.
    ''' </summary>
    Private Sub ConfirmSaveOnClose(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Each table name is looked up by a fixed key and passed straight to RunConditionalUpdate,
        ' 21 times in this order. Several of the same keys are reused by PromptAndApplySelection
        ' and LoadAndExportData.
        Dim tableName As String = EnvironmentProbe.GetText(-353934970)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-353934953)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-353934941)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-353934913)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-353935017)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-353935004)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-354153385)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-354033216)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-354041154)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-354041272)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-354041244)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-353934980)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-353935087)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-353935060)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-353935053)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-354047420)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-354068812)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-353935158)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-353935132)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-354068073)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.GetText(-353935113)
        AppUtilities.RunConditionalUpdate(tableName)

        ' Zeroing these shared fields means the next load starts from zero. For example,
        ' LoadAndExportData builds its id from FileIndex and takes its file-versus-query branch
        ' from RedValue. Only element 15 of TimestampBuffer is cleared.
        AppUtilities.SortColumn = 0 : AppUtilities.RedValue = 0 : AppUtilities.PageCount = 0 : AppUtilities.TabIndex = 0
        AppUtilities.LastErrorCode = 0 : AppUtilities.ConnectFailureCode = 0 : AppUtilities.FileIndex = 0 : AppUtilities.TimestampBuffer(15) = 0

        ' The prompt is asked only in diagnostic mode. One of three texts is shown: collapsed and
        ' not recording, collapsed and recording, or not collapsed.
        If AppUtilities.IsDiagnosticMode = True Then
            Dim answer As Integer = 0
            If AppUtilities.IsCollapsed = True Then
                If Not AppUtilities.IsRecording Then
                    answer = MsgBox(EnvironmentProbe.GetText(-353935218), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                Else
                    answer = MsgBox(EnvironmentProbe.GetText(-353935190), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                End If
            Else
                answer = MsgBox(EnvironmentProbe.GetText(-353935271), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
            End If

            ' MsgBox returns a MsgBoxResult, which is compared with vbYes, so any answer other
            ' than Yes takes the Else branch.
            If answer = vbYes Then
                tableName = EnvironmentProbe.GetText(-354152479)
                If AppUtilities.TableExists(tableName) Then
                    ' When the first table exists, a command runs only if the second table is
                    ' missing, and that check must come before the command. The first table's
                    ' conditional update runs last in this block.
                    tableName = EnvironmentProbe.GetText(-354068779)
                    If Not AppUtilities.TableExists(tableName) Then
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-353935343)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    End If
                    tableName = EnvironmentProbe.GetText(-354152479)
                    AppUtilities.RunConditionalUpdate(tableName)
                End If
                tableName = EnvironmentProbe.GetText(-353934363)
                If AppUtilities.TableExists(tableName) Then
                    ' For the third table, the command runs before that table's conditional
                    ' update, and only when the table exists.
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353934350)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    tableName = EnvironmentProbe.GetText(-353934363)
                    AppUtilities.RunConditionalUpdate(tableName)
                End If
                ' These two commands run on every Yes, whichever tables exist.
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353934403)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353934469)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Else
                ' On No, diagnostic mode is switched off so it does not carry over in the shared
                ' flag.
                AppUtilities.IsDiagnosticMode = False
            End If
        End If

    End Sub

#End Region

#Region "Form_Resize"

    ''' <summary>
    ''' Recomputes the layout on every Resize. Positions depend on the form's current size, the tool
    ''' strip's height and ImageToggled.
    ''' </summary>
    Private Sub LayoutControls(sender As Object, e As EventArgs) Handles Me.Resize
        If AppUtilities.IsTrialMode = True Then
            ' Both bounds are exclusive, so a width of exactly 500 or 1300 leaves the button and
            ' text box as they are. VB's And evaluates both sides, which is harmless here.
            If Me.Width > 500 And Me.Width < 1300 Then
                GetToolStripButton42().Height = 20 : GetToolStripTextBox46().TextBox.Text = String.Empty : GetToolStripButton42().Visible = False
            End If
        End If
        ' Both panels sit 10 pixels below the tool strip, so a taller tool strip pushes them down.
        GetPanel32().Top = GetToolStrip41().Height + 10 : GetPanel31().Top = GetToolStrip41().Height + 10
        If Me.Width > 350 Then
            Dim i As Integer = Me.Width
            ' With the gallery shown, the panel takes 80% of the form width to leave room on its
            ' right; otherwise it takes 85%. A 1000-pixel form gives 800 or 850. The four charts
            ' are then sized to match the panel.
            If ImageToggled = True Then GetPanel31().Width = CInt(i * 80 / 100) Else GetPanel31().Width = CInt(i * 85 / 100)
            GetChartPesgo15().Width = GetPanel31().Width : GetChartPego13().Width = GetPanel31().Width : GetChartPe3do14().Width = GetPanel31().Width : GetChartPepco30().Width = GetPanel31().Width : GetHeaderLabel().Width = Me.Width
        End If

        If Me.Height > 120 Then
            ' Panel height is the form height minus 91.5 minus the tool strip height. For a
            ' 700-pixel form with a 25-pixel strip that is 583.5, which CInt rounds to 584
            ' (banker's rounding to the even value).
            GetPanel31().Height = CInt(Me.Height - 91.5 - GetToolStrip41().Height)
            ' The header Top assigned here is replaced on the next line, which places the header
            ' relative to the panel instead.
            GetChartPesgo15().Height = GetPanel31().Height : GetChartPego13().Height = GetPanel31().Height : GetChartPe3do14().Height = GetPanel31().Height : GetChartPepco30().Height = GetPanel31().Height : GetHeaderLabel().Top = CInt(Me.Height - 24)
        End If

        ' The header sits 12 pixels below the panel's bottom edge, and the save button sits 40
        ' pixels above the header. The header shows OutputPath2 in upper case.
        GetHeaderLabel().Top = GetPanel31().Top + GetPanel31().Height + 12
        GetHeaderLabel().Left = 0 : GetHeaderLabel().Width = Me.Width : GetSaveTableButton().Top = GetHeaderLabel().Top - 40 : GetHeaderLabel().Text = UCase(AppUtilities.OutputPath2) : GetHeaderLabel().Refresh() : GetHeaderLabel().Visible = True

        If ImageToggled = True Then
            ' The gallery host sits 10 pixels right of the panel, starts 15 below the panel top
            ' and is 10 shorter than the panel. The status label goes 15 above the host, and the
            ' preview picture goes 10 pixels right of the label.
            GetGalleryHost().Top = GetPanel31().Top + 15 : GetGalleryHost().Height = GetPanel31().Height - 10 : GetGalleryHost().Left = GetPanel31().Left + GetPanel31().Width + 10
            GetGalleryHost().BackColor = Me.BackColor : GetGallery().BackColor = Me.BackColor : GetStatusLabel().Top = GetGalleryHost().Top - 15 : GetStatusLabel().Left = GetGalleryHost().Left
            GetPreviewPicture().Top = GetStatusLabel().Top - 3 : GetPreviewPicture().Left = GetStatusLabel().Left + GetStatusLabel().Width + 10 : GetStatusLabel().Visible = True
            GetGalleryHost().Visible = True : GetPreviewPicture().Image = Resources2.ResourceBitmap24()
        Else
            ' When the gallery is hidden, the preview picture is still placed relative to the
            ' status label, whose position stays as last set, and it shows a different bitmap.
            GetGalleryHost().Visible = False : GetStatusLabel().Visible = False : GetPreviewPicture().Top = GetStatusLabel().Top - 3
            GetPreviewPicture().Left = GetStatusLabel().Left + GetStatusLabel().Width + 10 : GetPreviewPicture().Image = Resources2.ResourceBitmap14()
        End If

    End Sub

#End Region

#Region "Gallery items"

    ''' <summary>
    ''' Removes 45 gallery items, then adds back a fixed nine in a fixed order. Each of the nine is
    ''' in the removal list, so calling this again does not accumulate copies, as long as Remove
    ''' takes out an existing entry.
    ''' </summary>
    Private Sub RebuildGalleryItems()

        GetGallery().Items.Remove(GetGalleryItem50()) : GetGallery().Items.Remove(GetGalleryItem51())
        GetGallery().Items.Remove(GetGalleryItem52()) : GetGallery().Items.Remove(GetGalleryItem53())
        GetGallery().Items.Remove(GetGalleryItem54()) : GetGallery().Items.Remove(GetGalleryItem55())
        GetGallery().Items.Remove(GetGalleryItem56()) : GetGallery().Items.Remove(GetGalleryItem57())
        GetGallery().Items.Remove(GetGalleryItem58()) : GetGallery().Items.Remove(GetGalleryItem59())
        GetGallery().Items.Remove(GetGalleryItem60()) : GetGallery().Items.Remove(GetGalleryItem61())
        GetGallery().Items.Remove(GetGalleryItem62()) : GetGallery().Items.Remove(GetGalleryItem63())
        GetGallery().Items.Remove(GetGalleryItem64()) : GetGallery().Items.Remove(GetGalleryItem65())
        GetGallery().Items.Remove(GetGalleryItem02()) : GetGallery().Items.Remove(GetGalleryItem03())
        GetGallery().Items.Remove(GetGalleryItem04()) : GetGallery().Items.Remove(GetGalleryItem05())
        GetGallery().Items.Remove(GetGalleryItem06()) : GetGallery().Items.Remove(GetGalleryItem07())
        GetGallery().Items.Remove(GetGalleryItem08()) : GetGallery().Items.Remove(GetGalleryItem09())
        GetGallery().Items.Remove(GetGalleryItem10()) : GetGallery().Items.Remove(GetGalleryItem11())
        GetGallery().Items.Remove(GetGalleryItem12()) : GetGallery().Items.Remove(GetGalleryItem13())
        GetGallery().Items.Remove(GetGalleryItem14()) : GetGallery().Items.Remove(GetGalleryItem15())
        GetGallery().Items.Remove(GetGalleryItem16()) : GetGallery().Items.Remove(GetGalleryItem17())
        GetGallery().Items.Remove(GetGalleryItem18()) : GetGallery().Items.Remove(GetGalleryItem19())
        GetGallery().Items.Remove(GetGalleryItem20()) : GetGallery().Items.Remove(GetGalleryItem21())
        GetGallery().Items.Remove(GetGalleryItem22()) : GetGallery().Items.Remove(GetGalleryItem23())
        GetGallery().Items.Remove(GetGalleryItem24()) : GetGallery().Items.Remove(GetGalleryItem25())
        GetGallery().Items.Remove(GetGalleryItem26()) : GetGallery().Items.Remove(GetGalleryItem27())
        GetGallery().Items.Remove(GetGalleryItem28()) : GetGallery().Items.Remove(GetGalleryItem29())
        GetGallery().Items.Remove(GetGalleryItem30())

        ' The order of this array is the order in which the nine items appear in the gallery.
        GetGallery().Items.AddRange(New NGalleryItem() {GetGalleryItem64(), GetGalleryItem59(), GetGalleryItem14(), GetGalleryItem09(), GetGalleryItem07(), GetGalleryItem51(), GetGalleryItem57(), GetGalleryItem29(), GetGalleryItem52()})

        ' Tooltips are set after the items are added back. Each item gets its own looked-up text.
        GetGalleryItem64().Label.TooltipText = EnvironmentProbe.GetText(-353934533) : GetGalleryItem59().Label.TooltipText = EnvironmentProbe.GetText(-353934628) : GetGalleryItem14().Label.TooltipText = EnvironmentProbe.GetText(-353934698)
        GetGalleryItem09().Label.TooltipText = EnvironmentProbe.GetText(-353934678) : GetGalleryItem07().Label.TooltipText = EnvironmentProbe.GetText(-353896232) : GetGalleryItem51().Label.TooltipText = EnvironmentProbe.GetText(-353934761)
        GetGalleryItem57().Label.TooltipText = EnvironmentProbe.GetText(-353934848) : GetGalleryItem29().Label.TooltipText = EnvironmentProbe.GetText(-353934799) : GetGalleryItem52().Label.TooltipText = EnvironmentProbe.GetText(-353933880)

    End Sub

#End Region

#Region "Selection"

    ''' <summary>
    ''' Prepares a command based on IsLocked and Labels(7), shows SelectionDialog modally, then
    ''' checks the result and applies one of two follow-up updates. found is reused throughout as a
    ''' 0/1 flag for the latest existence or match check.
    ''' </summary>
    Private Sub PromptAndApplySelection()
        Dim found As Short
        Dim tableName As String = EnvironmentProbe.GetText(-354041154)
        AppUtilities.RunConditionalUpdate(tableName)
        Dim table As DataTable
        Dim answer As Short

        ' These branches choose one of eight command texts: IsLocked picks the family, the
        ' Labels(7) comparison picks the table to check, and that table's existence picks the
        ' text. IsEnabled becomes True when Labels(7) differs from the looked-up text and False
        ' when it matches. IsLocked does not affect IsEnabled.
        If AppUtilities.IsLocked = True Then
            If AppUtilities.Labels(7) <> EnvironmentProbe.GetText(-353933835) Then
                found = 0
                tableName = EnvironmentProbe.GetText(-354041272)
                If AppUtilities.TableExists(tableName) Then
                    found = 1
                End If
                If found = 0 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353933830)
                    AppUtilities.IsEnabled = True
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353934076)
                    AppUtilities.IsEnabled = True
                End If
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Else
                found = 0
                tableName = EnvironmentProbe.GetText(-354041244)
                If AppUtilities.TableExists(tableName) Then
                    found = 1
                End If
                If found = 0 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353934170)
                    AppUtilities.IsEnabled = False
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353934277)
                    AppUtilities.IsEnabled = False
                End If
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
        Else
            If AppUtilities.Labels(7) <> EnvironmentProbe.GetText(-353933835) Then
                found = 0
                tableName = EnvironmentProbe.GetText(-354041272)
                If AppUtilities.TableExists(tableName) Then
                    found = 1
                End If
                If found = 0 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353933467)
                    AppUtilities.IsEnabled = True
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353933589)
                    AppUtilities.IsEnabled = True
                End If
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Else
                found = 0
                tableName = EnvironmentProbe.GetText(-354041244)
                If AppUtilities.TableExists(tableName) Then
                    found = 1
                End If
                If found = 0 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353933799)
                    AppUtilities.IsEnabled = False
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353932979)
                    AppUtilities.IsEnabled = False
                End If
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
        End If

        ' IsDialogActive is True only while the modal dialog is open. EndIndex is set to 3 once
        ' the dialog returns.
        AppUtilities.IsDialogActive = True
        My.Forms.SelectionDialog.ShowDialog()
        AppUtilities.EndIndex = 3
        found = 0
        AppUtilities.IsDialogActive = False
        tableName = EnvironmentProbe.GetText(-354041154)
        ' If this table is missing after the dialog, the method returns without calling
        ' RefreshSelection.
        If AppUtilities.TableExists(tableName) Then
            found = 1
        End If

        If found = 1 Then
            found = 0
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354040194)
            table = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' _rowIndex is not declared in this method; the loop writes the same member that
            ' LoadAndExportData uses. The scan stops at the first row whose first column begins
            ' with the looked-up six-character text.
            For _rowIndex = 0 To table.Rows.Count - 1
                If Strings.Left(CStr(table.Rows(_rowIndex)(0)), 6) = EnvironmentProbe.GetText(-353933069) Then
                    found = 1
                    Exit For
                End If
            Next
            ' With no matching row, the user is asked whether to retry, and the table's
            ' conditional update runs whatever the answer. Yes reruns the whole method from the
            ' start, including the pre-dialog commands. This call then returns, so
            ' RefreshSelection runs only in the call that finds a match.
            If Not (found = 1) Then
                answer = MsgBox(AppUtilities.Messages(1748) & EnvironmentProbe.GetText(-353933184) & AppUtilities.Messages(1747), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                tableName = EnvironmentProbe.GetText(-354041154)
                AppUtilities.RunConditionalUpdate(tableName)
                If answer = vbYes Then
                    PromptAndApplySelection()
                End If
                Exit Sub
            End If
            found = 0
            ' Table existence is checked again before the follow-up update, and found is reset to
            ' match.
            tableName = EnvironmentProbe.GetText(-354041154)
            If AppUtilities.TableExists(tableName) Then
                found = 1
            End If
        Else
            Exit Sub
        End If

        ' IsEnabled is written back unchanged in each block, so when found is 1 exactly one of
        ' these two blocks runs. IsEnabled, as set before the dialog, decides which table is
        ' updated.
        If found = 1 And AppUtilities.IsEnabled Then
            tableName = EnvironmentProbe.GetText(-354041272)
            AppUtilities.RunConditionalUpdate(tableName)
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354039447)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.IsEnabled = True
        End If
        If found = 1 And Not AppUtilities.IsEnabled Then
            tableName = EnvironmentProbe.GetText(-354041244)
            AppUtilities.RunConditionalUpdate(tableName)
            AppUtilities.CommandText = EnvironmentProbe.GetText(-354039512)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.IsEnabled = False
        End If
        RefreshSelection()
    End Sub

#End Region

#Region "Data export"

    ''' <summary>
    ''' Fills a values grid from either a text file or a query, runs commands keyed by FileIndex,
    ''' builds a report key, then either closes the form or generates the report. Rows are stored
    ''' from index 1 and columns from index 1, so row 0 and column 0 stay zero. The grid holds rows
    ''' 1 to 10000 and columns 1 to 60.
    ''' </summary>
    Private Sub LoadAndExportData()
        Cursor.Current = Cursors.WaitCursor
        Dim values(10000, 60) As Double
        Dim idText As String, reportKey As String
        Dim found As Short
        Dim reportName As String
        Dim marker As String
        Dim line As String
        Dim position As Integer, nextPosition As Integer, rowCount As Integer
        Dim table As DataTable

        If AppUtilities.RedValue = 1 Then
            ' Closing file number 2 first releases it if an earlier call left it open, so FileOpen
            ' can reuse the number.
            FileClose(2)
            FileOpen(2, AppUtilities.FilterText, OpenMode.Input)
            If AppUtilities.RedValue = 1 Then
                marker = EnvironmentProbe.GetText(-353933164)
            End If
            ' Lines are skipped until one starts with the marker. LineInput raises an error at end
            ' of file, so a file without the marker ends the method here.
            Do
                line = LineInput(2)
            Loop Until Strings.Left(line, Len(marker)) = marker
            ' Three more lines are skipped after the marker, and the third of them is the line
            ' scanned below.
            line = LineInput(2)
            line = LineInput(2)
            line = LineInput(2)
            position = InStr(1, line, EnvironmentProbe.GetText(-353933138))
            Do
                nextPosition = InStr(position + 1, line, EnvironmentProbe.GetText(-353933138))
                position = nextPosition
            Loop Until nextPosition = 0
            ' One further line is skipped. Data rows then follow until the first line shorter than
            ' two characters.
            line = LineInput(2)
            rowCount = 0
            _rowIndex = 1
            Do
                line = LineInput(2)
                If Len(line) < 2 Then
                    Exit Do
                End If
                For column As Integer = 1 To AppUtilities.PageCount
                    ' Fixed-width columns: column c is the 9 characters starting at 7 + 9c. Column
                    ' 1 is characters 16–24, column 2 is 25–33. Val gives 0 for blank or
                    ' non-numeric fields. PageCount sets how many columns are read.
                    values(_rowIndex, column) = Val(Mid(line, 7 + column * 9, 9))
                Next
                rowCount = rowCount + 1
                _rowIndex = _rowIndex + 1
            Loop
            FileClose(2)
        Else
            AppUtilities.CommandText = EnvironmentProbe.GetText(-353933135)
            table = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' With IsExpanded, PageCount columns are read starting at table column 3. For
            ' PageCount 4, table columns 3–6 go to values columns 1–4. Otherwise every column from
            ' 2 to the last is copied, so column 2 goes to values column 1.
            If AppUtilities.IsExpanded = True Then
                For _rowIndex = 0 To table.Rows.Count - 1
                    For column As Integer = 3 To AppUtilities.PageCount + 2
                        values(_rowIndex + 1, column - 2) = CDbl(table.Rows(_rowIndex)(column))
                    Next
                Next
            Else
                For _rowIndex = 0 To table.Rows.Count - 1
                    For column As Integer = 2 To table.Columns.Count - 1
                        values(_rowIndex + 1, column - 1) = CDbl(table.Rows(_rowIndex)(column))
                    Next
                Next
            End If
        End If

        ' Str adds a leading space for non-negative numbers, so FileIndex 7 gives " 7". The key
        ' built below trims this to "7", and the command on the next lines uses CStr, which adds
        ' no space.
        idText = Str(AppUtilities.FileIndex)
        AppUtilities.CommandText = EnvironmentProbe.GetText(-353933185)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.GetText(-353933265) & CStr(AppUtilities.FileIndex)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' With SortColumn 1, the key is a prefix followed by the trimmed id; any other SortColumn
        ' gives a fixed key.
        If AppUtilities.SortColumn = 1 Then
            reportKey = EnvironmentProbe.GetText(-354025749) & Trim(Str(CDbl(idText)))
        Else
            reportKey = EnvironmentProbe.GetText(-354115373)
        End If

        ' When the key equals this looked-up text, no report is made. The progress form closes,
        ' the cursor is restored, and Close triggers ConfirmSaveOnClose.
        If reportKey = EnvironmentProbe.GetText(-353932290) Then
            My.Forms.ProgressForm.Close()
            Cursor.Current = Cursors.Default
            Close()
        Else
            ' These three conditional updates use the same keys as the third, fourth and fifth
            ' entries in ConfirmSaveOnClose.
            Dim tableName As String = EnvironmentProbe.GetText(-353934941)
            AppUtilities.RunConditionalUpdate(tableName)
            tableName = EnvironmentProbe.GetText(-353934913)
            AppUtilities.RunConditionalUpdate(tableName)
            tableName = EnvironmentProbe.GetText(-353935017)
            AppUtilities.RunConditionalUpdate(tableName)
            If AppUtilities.SortColumn = 1 Then
                found = 0
                tableName = EnvironmentProbe.GetText(-353934953)
                If AppUtilities.TableExists(tableName) Then
                    found = 1
                End If
            End If

            ' Without auto-save, file input runs either a key-based command or a fixed one,
            ' depending on SortColumn. For query input, a command runs only when SortColumn is 1
            ' and TopMargin is 1 to 4. All four TopMargin values build the same text, and any
            ' other value runs nothing because ExecuteNonQuery sits behind the same range check.
            If Not AppUtilities.IsAutoSave Then
                If AppUtilities.RedValue = 1 Then
                    If AppUtilities.SortColumn = 1 Then
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-353932415) & reportKey & EnvironmentProbe.GetText(-353932450)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-353932584)
                    End If
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Else
                    If AppUtilities.SortColumn = 1 Then
                        If AppUtilities.TopMargin = 1 Or AppUtilities.TopMargin = 3 Then
                            AppUtilities.CommandText = EnvironmentProbe.GetText(-353932781) & reportKey & EnvironmentProbe.GetText(-353931806)
                        End If
                        If AppUtilities.TopMargin = 2 Then
                            AppUtilities.CommandText = EnvironmentProbe.GetText(-353932781) & reportKey & EnvironmentProbe.GetText(-353931806)
                        End If
                        If AppUtilities.TopMargin = 4 Then
                            AppUtilities.CommandText = EnvironmentProbe.GetText(-353932781) & reportKey & EnvironmentProbe.GetText(-353931806)
                        End If
                        If AppUtilities.TopMargin >= 1 And AppUtilities.TopMargin <= 4 Then
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        End If
                    End If
                End If
            Else
                ' With auto-save and file input, the key-based command runs whatever SortColumn
                ' is. The query-input rules match the branch above, with a different closing text.
                If AppUtilities.RedValue = 1 Then
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353931922) & reportKey & EnvironmentProbe.GetText(-353932092)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Else
                    If AppUtilities.SortColumn = 1 Then
                        If AppUtilities.TopMargin = 1 Or AppUtilities.TopMargin = 3 Then
                            AppUtilities.CommandText = EnvironmentProbe.GetText(-353932781) & reportKey & EnvironmentProbe.GetText(-353932256)
                        End If
                        If AppUtilities.TopMargin = 2 Then
                            AppUtilities.CommandText = EnvironmentProbe.GetText(-353932781) & reportKey & EnvironmentProbe.GetText(-353932256)
                        End If
                        If AppUtilities.TopMargin = 4 Then
                            AppUtilities.CommandText = EnvironmentProbe.GetText(-353932781) & reportKey & EnvironmentProbe.GetText(-353932256)
                        End If
                        If AppUtilities.TopMargin >= 1 And AppUtilities.TopMargin <= 4 Then
                            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        End If
                    End If
                End If
            End If

            ' The values grid filled above goes to GenerateReport with the key and the untrimmed
            ' id text. Calling OnFilterChanged directly, with the combo box as sender, refreshes
            ' the filtered view afterwards.
            reportName = EnvironmentProbe.GetText(-353931423)
            ReportExporter2.GenerateReport(reportName, reportKey, idText, values)
            GetButton07().Enabled = True
            OnFilterChanged(GetComboBox20(), New EventArgs())
        End If
    End Sub

#End Region

#Region "Mouse"

    ''' <summary>
    ''' Marking the event handled stops the control's default response. This only works for events
    ''' that pass HandledMouseEventArgs, such as MouseWheel; plain MouseEventArgs makes DirectCast
    ''' throw.
    ''' </summary>
    Private Sub SuppressMouseEvent(sender As Object, e As MouseEventArgs)
        DirectCast(e, HandledMouseEventArgs).Handled = True
    End Sub

#End Region

End Class
