' Handles the main form's toolbar, gallery, chart and context-menu events. Each click is routed to
' chart popup menus, help, data export, report export or an HTML image-page builder. Most handlers
' communicate through shared state on AppUtilities (CommandText, LastError, LastErrorCode,
' SortColumn, IsTemplateLoaded, FileIndex) and then call other members such as
' ReportExporter2.ExportReport or BuildReport, so those values must be set before the calls. The
' gallery selection handler dispatches by item index to the same handlers the buttons use. The
' report-file handler rebuilds the IMMAGINI table from chart samples, reads it back with chart
' tags, writes an HTML page to a chosen path and opens it.
Imports System.IO

Partial Friend NotInheritable Class MainForm6
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each chart is checked on its own, so every visible chart gets its popup menu opened at point
    ''' (1,1), possibly several in turn.
    ''' </summary>
    Private Sub ShowPopupMenus(ByVal sender As Object, ByVal e As EventArgs) Handles Button12.Click

        If GetChartPesgo15().Visible = True Then
            GetChartPesgo15().PeFunction.Dialog.PopupMenu(1, 1)
        End If

        If GetChartPego13().Visible = True Then
            GetChartPego13().PeFunction.Dialog.PopupMenu(1, 1)
        End If

        If GetChartPe3do14().Visible = True Then
            GetChartPe3do14().PeFunction.Dialog.PopupMenu(1, 1)
        End If

        If GetChartPepco30().Visible = True Then
            GetChartPepco30().PeFunction.Dialog.PopupMenu(1, 1)
        End If

        ' StartIndex is reset to 0 whether or not any chart was visible.
        AppUtilities.StartIndex = 0

    End Sub

    Private Sub ShowInfoForm(ByVal sender As Object, ByVal e As EventArgs) Handles Button11.Click
        AppUtilities.ShowHelpTopic("SEARCH HELP", Me)
    End Sub

    ''' <summary>
    ''' TopMost is cleared so the modal selection dialog can appear above this form.
    ''' </summary>
    Private Sub RunSetupDialog(ByVal sender As Object, ByVal e As EventArgs) Handles Button40.Click
        TopMost = False
        My.Forms.SelectionForm.Text = "SELECT AN IMAGE"
        My.Forms.SelectionForm.ShowDialog()

        ' A LastErrorCode of 3 after the dialog is treated as a cancel: the code is cleared and
        ' nothing is exported.
        If AppUtilities.LastErrorCode = 3 Then
            AppUtilities.LastErrorCode = 0
            Exit Sub
        End If

        ' LastError carries the row/column description that ExportReport(4) uses; the Labels(3)
        ' column is left out when Labels(1) is empty. Example: DomainName "sales", Labels(1) set,
        ' Labels(3) "X" gives ADD ROW SALES AND COLUMN X AND COLUMN "GROUP 1".
        If AppUtilities.Labels(1) = String.Empty Then
            AppUtilities.LastError = "ADD ROW " & UCase(AppUtilities.DomainName) & " AND COLUMN ""GROUP 1"""
        Else
            AppUtilities.LastError = "ADD ROW " & UCase(AppUtilities.DomainName) & " AND COLUMN " & AppUtilities.Labels(3) & " AND COLUMN ""GROUP 1"""
        End If
        ReportExporter2.ExportReport(4)

    End Sub

    ''' <summary>
    ''' Height 60 is what TogglePreviewPanel reads as expanded, since it tests for under 30.
    ''' </summary>
    Private Sub ExpandPreviewPanel(ByVal sender As Object, ByVal e As EventArgs)
        GetToolStripButton42().Height = 60
        GetToolStripButton42().Visible = True
        Me.WindowState = FormWindowState.Maximized
        ' LayoutControls runs after maximizing, so controls are placed for the new window size.
        LayoutControls(Me, New System.EventArgs)
        GetToolStripTextBox46().TextBox.Multiline = True
        GetToolStripTextBox46().TextBox.Location = New Point(GetToolStripTextBox46().TextBox.Location.X, 0) 'ALLINEO IL TESTO NEL BOX 
        Dim selectedWord As String = String.Empty
        ' The text box shows selectedWord upper-cased after BuildTemplate runs with the
        ' _SELECTED_WORD_ key and the current SearchKeyword.
        AppUtilities.BuildTemplate("_SELECTED_WORD_", selectedWord, AppUtilities.SearchKeyword)
        GetToolStripTextBox46().TextBox.Text = UCase(selectedWord)

    End Sub

    ''' <summary>
    ''' Reverses ExpandPreviewPanel: height 20 falls under the toggle's 30 threshold, and the text
    ''' is cleared before hiding.
    ''' </summary>
    Private Sub CollapsePreviewPanel(ByVal sender As Object, ByVal e As EventArgs)
        GetToolStripButton42().Height = 20
        GetToolStripTextBox46().TextBox.Text = String.Empty
        GetToolStripButton42().Visible = False
        LayoutControls(Me, New System.EventArgs)
    End Sub

    Private Sub TogglePreviewPanel(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton47.Click

        ' Button42's height is the toggle state: 20 means collapsed and 60 means expanded. The
        ' toolbar icon is swapped to match.
        If GetToolStripButton42().Height < 30 Then
            ExpandPreviewPanel(Me, New System.EventArgs)
            GetToolStripButton47().Image = Resources2.ResourceBitmap69
        Else
            CollapsePreviewPanel(Me, New System.EventArgs)
            GetToolStripButton47().Image = Resources2.ResourceBitmap61
        End If

    End Sub

    Private Sub ExportDataTable(ByVal sender As Object, ByVal e As EventArgs) Handles SaveTableButton.Click

        Dim saveDialog As New SaveFileDialog
        saveDialog.Filter = "Excel file (*.xlsx)|*.xlsx|Access database (*.accdb)|*.accdb"
        saveDialog.Title = "Save As Excel/Access file..."
        saveDialog.FileName = "special_wordssql"
        saveDialog.InitialDirectory = AppUtilities.DataFolderPath

        If saveDialog.ShowDialog() = Windows.Forms.DialogResult.OK And saveDialog.FileName <> String.Empty Then

            Cursor.Current = Cursors.WaitCursor
            Dim table As System.Data.DataTable
            Dim sheetName As String
            Dim errorText As String

            ' With more than one pending file, names are exported with both group columns and
            ' ordered by group. Otherwise only names are exported, aliased LEFT_1.
            If AppUtilities.PendingFiles.Count > 1 Then
                AppUtilities.CommandText = "SELECT NAME_,GROUP_1,GROUP_2 FROM VOCISTAT ORDER BY GROUP_1,NAME_"

            Else
                AppUtilities.CommandText = "SELECT NAME_ AS LEFT_1 FROM VOCISTAT ORDER BY NAME_"
            End If

            table = AppUtilities.FillDataTable(AppUtilities.CommandText)
            sheetName = "sql_words"
            errorText = AppUtilities.Messages(1744) & ", QUERY sql_works"
            ' The chosen path may end in .xlsx or .accdb, depending on the filter. The Boolean
            ' returned by WriteWorksheetFile picks the success or failure message.
            If AppUtilities.WriteWorksheetFile(saveDialog.FileName, table, sheetName, errorText) = True Then
                MsgBox(AppUtilities.Messages(1709))
            Else
                MsgBox(AppUtilities.Messages(1744) & ", QUERY sql_works")
            End If

            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Only a chart whose main title starts with "G=" reacts. Its annotations are locked,
    ''' IsRefreshing is set, the report is exported and the chart is redrawn.
    ''' </summary>
    Private Sub OnGraphHotSpotClicked(ByVal sender As Object, ByVal e As Gigasoft.ProEssentials.EventArg.GraphAnnotHotSpotEventArgs) Handles ChartPesgo15.PeGraphAnnotHotSpot

        If Microsoft.VisualBasic.Left(GetChartPesgo15().PeString.MainTitle, 2) = "G=" Then
            GetChartPesgo15().PeAnnotation.Graph.Moveable = False
            Cursor.Current = Cursors.Default
            AppUtilities.IsRefreshing = True
            ReportExporter2.ExportReport(4)
            GetChartPesgo15().Refresh()
        End If

    End Sub

    Private Sub ApplyModeSelection(ByVal sender As Object, ByVal e As EventArgs) Handles NButton48.Click

        ' Comparing the combo text with Messages(672) picks BuildReport or BuildSummary.
        ' IsTemplateLoaded is left recording which branch ran.
        If GetComboBox24().Text = AppUtilities.Messages(672) Then
            AppUtilities.IsTemplateLoaded = True
            BuildReport()
        Else
            AppUtilities.IsTemplateLoaded = False
            BuildSummary()
        End If

    End Sub

    Private Sub OnGallerySelectionChanged(ByVal sender As Object, ByVal e As Nevron.UI.WinForm.Controls.NGalleryItemSelectionChangedEventArgs) Handles Gallery.ItemSelectionChanged

        Cursor.Current = Cursors.WaitCursor

        ' Only Change = 0 is handled; other change values just reset the cursor. Branches that end
        ' in Exit Sub return before the cursor reset at the end.
        If e.Change = 0 Then

            If e.Item.Index = 0 Then

                ' Index 0: expanded with SortColumn 1 opens setup. Collapsed, or SortColumn above
                ' 1, is refused. Any other state also opens setup.
                If AppUtilities.IsExpanded And AppUtilities.SortColumn = 1 Then
                    ShowSetupDialog()
                    Exit Sub

                ElseIf AppUtilities.IsCollapsed Or AppUtilities.SortColumn > 1 Then
                    MsgBox("NOT AVAILABLE")
                Else
                    ShowSetupDialog()
                End If

            ElseIf e.Item.Index = 1 Then
                OnEditClick(GetButton05(), New System.EventArgs)
            ElseIf e.Item.Index = 2 Then
                OnAboutClick(GetAboutMenuItem(), New System.EventArgs)
            ElseIf e.Item.Index = 3 Then
                OnOpenHelpClick(GetButton03(), New System.EventArgs)

            ElseIf e.Item.Index = 4 Then

                ' Index 4: when collapsed, HandleGallerySelection runs regardless of SortColumn or
                ' button state. Otherwise it is blocked by SortColumn above 1, a disabled
                ' Button35, or RedValue 1.
                If AppUtilities.IsCollapsed = True Then
                    HandleGallerySelection(GetButton35(), New System.EventArgs)
                    Exit Sub
                ElseIf AppUtilities.SortColumn > 1 Or GetButton35().Enabled = False Or AppUtilities.RedValue = 1 Then
                    MsgBox("NOT AVAILABLE")
                Else
                    HandleGallerySelection(GetButton35(), New System.EventArgs)
                End If

            ElseIf e.Item.Index = 5 Then

                ' Index 5 mirrors NButton48: a disabled button means the search is refused instead
                ' of running ApplyModeSelection.
                If GetNButton48().Enabled = False Then
                    MsgBox("Unable To Search In The Text")
                    Exit Sub
                End If

                ApplyModeSelection(GetNButton48(), New System.EventArgs)

            ElseIf e.Item.Index = 6 Then
                RefreshChart(GetComboBox37(), New System.EventArgs)

            ElseIf e.Item.Index = 7 Then

                ' Same LastError construction as RunSetupDialog, without showing the selection
                ' dialog first.
                If AppUtilities.Labels(1) = String.Empty Then
                    AppUtilities.LastError = "ADD ROW " & UCase(AppUtilities.DomainName) & " AND COLUMN ""GROUP 1"""
                Else
                    AppUtilities.LastError = "ADD ROW " & UCase(AppUtilities.DomainName) & " AND COLUMN " & AppUtilities.Labels(3) & " AND COLUMN ""GROUP 1"""
                End If

                ReportExporter2.ExportReport(4)

            ElseIf e.Item.Index = 8 Then

                If GetNButton48().Enabled = False Then
                    MsgBox("Unable To Search In The Text")
                    Exit Sub
                End If

                ' Index 8 runs BuildReport with IsTemplateLoaded set only for that call and
                ' cleared afterwards. ApplyModeSelection, by contrast, leaves it set.
                If AppUtilities.RedValue <> 1 Then

                    AppUtilities.IsTemplateLoaded = True
                    BuildReport()
                    AppUtilities.IsTemplateLoaded = False
                Else
                    MsgBox("Unable To Scatter Plot")
                End If
                Exit Sub

            End If

        End If

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub ToggleViewImage(ByVal sender As Object, ByVal e As EventArgs) Handles PreviewPicture.Click

        ' ImageToggled records which bitmap is shown; each click swaps image and flag together,
        ' then relays out the form.
        If ImageToggled = True Then
            GetPreviewPicture().Image = Resources2.ResourceBitmap14
            ImageToggled = False
        Else
            GetPreviewPicture().Image = Resources2.ResourceBitmap24
            ImageToggled = True
        End If

        LayoutControls(Me, New System.EventArgs)
    End Sub

    Private Sub SelectDefaultTab(ByVal sender As Object, ByVal e As EventArgs)
        GetGallery()
        GetGalleryItem50().Selected = True
    End Sub

    Private Sub OnExportMenuItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles ContextMenu.ItemClicked

        ' The clicked item's text is matched against Messages(1735) for Excel and Messages(1734)
        ' for delimited export of the pages grid; other items do nothing.
        Dim pc As String = e.ClickedItem.ToString
        GetContextMenu().Hide()
        Dim dw As DataGridView = GetPagesGrid()
        Dim tx As String = ""

        Select Case pc
            Case AppUtilities.Messages(1735)
                AppUtilities.ExportGridToExcel(dw, tx)
            Case AppUtilities.Messages(1734)

                AppUtilities.ExportGridToDelimited(dw, "")

        End Select

    End Sub

    Private Sub GenerateReportFile(ByVal sender As Object, ByVal e As EventArgs) Handles ReportFileButton.Click

        ' The arrays hold maxItems + 1 = 21 slots (0 to 20). Slots 0 to 2 are seeded, so rowCount
        ' starts at 3.
        Dim maxItems As Integer = 20
        Dim tagValues(maxItems) As String
        Dim nameValues(maxItems) As String
        nameValues(0) = "X"
        tagValues(0) = " "
        nameValues(1) = "Y"
        nameValues(2) = "Z"
        tagValues(1) = "X"
        tagValues(2) = "X"
        Dim rowCount As Integer = 3
        Dim sampleTable As New DataTable
        For _rowIndex = 2 To maxItems - 1
            AppUtilities.CommandText = "SELECT DISTINCT TOP 2  " & Trim(Str(_rowIndex)) & _
                  " FROM GRAFICI TABLESAMPLE (" & Trim(Str(_rowIndex + 1)) & _
                  " ROWS) ORDER BY " & Trim(Str(_rowIndex)) & _
                  " FROM GRAFICI TABLESAMPLE (" & Trim(Str(_rowIndex + 1)) & ""
            sampleTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' Only sample rows whose two columns differ are kept, each appended at rowCount with a
            ' leading space.
            For i As Integer = 0 To sampleTable.Rows.Count - 1
                If sampleTable.Rows(i)(0) <> sampleTable.Rows(i)(1) Then
                    tagValues(rowCount) = " " & Trim(sampleTable.Rows(i)(0))
                    nameValues(rowCount) = " " & Trim(sampleTable.Rows(i)(1))
                    rowCount += 1
                End If
            Next
        Next
        Dim imagesTable As New DataTable
        ' IMMAGINI is rebuilt from the arrays: all 21 slots become rows, including slots never
        ' filled, which stay Nothing.
        AppUtilities.RunConditionalUpdate("IMMAGINI")
        AppUtilities.CommandText = ("SELECT NOME_IMMAGINE,TAG_IMMAGINE FROM immagini ")
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        imagesTable.Columns.Add("NOME_IMMAGINE")
        imagesTable.Columns.Add("TAG_IMMAGINE")

        For _rowIndex = 0 To maxItems
            Dim newRow As DataRow = imagesTable.NewRow
            newRow("NOME_IMMAGINE") = nameValues(_rowIndex)
            newRow("TAG_IMMAGINE") = tagValues(_rowIndex)
            imagesTable.Rows.Add(newRow)
        Next

        ' The bulk copy runs before the save dialog, so cancelling below still leaves IMMAGINI
        ' updated.
        AppUtilities.BulkCopyValue(imagesTable, "IMMAGINI")

        Dim extension As String = ".bmp"
        Dim defaultName As String
        defaultName = UCase(AppUtilities.DomainName) & "_vs_Collocation" & extension
        Dim saveDialog As New SaveFileDialog
        saveDialog.FileName = defaultName
        saveDialog.Filter = "Image file|*" & extension
        saveDialog.Title = "Save Image..."
        saveDialog.InitialDirectory = AppUtilities.DataFolderPath
        ' A cancelled dialog or empty name ends the handler without writing the page.
        If saveDialog.ShowDialog() <> DialogResult.OK Or saveDialog.FileName = String.Empty Then
            Cursor.Current = Cursors.Default
            Exit Sub

        End If

        Cursor.Current = Cursors.WaitCursor

        ' Folder under the common application-data path; it is shown in the page heading.
        Dim dataFolder As String = (Environment.GetFolderPath( _
            Environment.SpecialFolder.CommonApplicationData) & "\GalleFen 10 or 11\")

        Dim html As String
        html = "<!DOCTYPE html>"
        html = html & "<html lang=""it"">"

        html = html & "<head>"
        html = html & "<meta charset=""utf-8"">"
        html = html & "<title>Gallefen Slide Show Images</title>"

        html = html & "<style>"
        html = html & "ol,ul,li {padding: 98px;font-family: Tahoma;}"
        html = html & "</style>"
        html = html & "</head>"

        html = html & "<body align=""center"">"

        Dim logo As String
        logo = Resources2.ResourceString44
        html = html & "<p>" & logo & "<p>"
        html = html & "<center><h1>Today " & dataFolder & "</h1></center>"

        html = html & "<fieldset >"

        html = html & "ul"
        html = html & "b"
        Dim storedImages As New System.Data.DataTable
        Dim chartTags As New System.Data.DataTable

        AppUtilities.CommandText = "SELECT  * FROM  immagini"
        storedImages = AppUtilities.FillDataTable(AppUtilities.CommandText)

        ' The image count is FileIndex plus the scalar stored in FileSizeBytes. FileSizeBytes is
        ' zeroed first, so the count stays FileIndex if the call leaves it unchanged. The arrays
        ' get count + 1 slots.
        Dim imageCount As Integer = AppUtilities.FileIndex

        AppUtilities.CommandText = ""
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        imageCount = CInt(imageCount + AppUtilities.FileSizeBytes)
        Dim imageNames(imageCount) As String
        ReDim tagValues(imageCount)

        ' Stored image rows are copied up to index FileIndex, stopping at the first row with a
        ' null name.
        For _rowIndex = 0 To AppUtilities.FileIndex
            If storedImages.Rows(_rowIndex)(0) Is DBNull.Value Then
                Exit For
            End If

            imageNames(_rowIndex) = Trim(storedImages.Rows(_rowIndex)(0))
            tagValues(_rowIndex) = Trim(storedImages.Rows(_rowIndex)(1))

        Next

        ' Chart tags are placed from slot FileIndex onward. Example: FileIndex 5 with three tags
        ' fills slots 5, 6 and 7.
        Dim offset As Short = AppUtilities.FileIndex

        AppUtilities.CommandText = "SELECT DISTINCT TOP 20 Grafici.Tag FROM grafici WHERE PROGRESSIVO<20"
        chartTags = AppUtilities.FillDataTable(AppUtilities.CommandText)

        For _rowIndex = 0 To chartTags.Rows.Count - 1
            imageNames(_rowIndex + offset) = UCase(Trim(chartTags.Rows(_rowIndex)(0)))
            tagValues(_rowIndex + offset) = " " & Trim(chartTags.Rows(_rowIndex)(1))
        Next

        ' Each name up to the first empty slot becomes an img element, with its trimmed tag as the
        ' alt text.
        For _rowIndex = 0 To imageNames.Length - 1

            If IsNothing(imageNames(_rowIndex)) Then
                Exit For
            End If

            If _rowIndex < imageNames.Length - 1 Then
                html += "<img src=""" & imageNames(_rowIndex) & ".bmp .jpg"" alt=""" & Trim(tagValues(_rowIndex)) & """ width=""1124"" height=""772"">"
            Else
                html += "<img src=""" & imageNames(_rowIndex) & ".bmp .jpg"" alt=""" & Trim(tagValues(_rowIndex)) & """ width=""1124"" height=""772"">"
            End If

        Next

        html += ""
        Dim footer As String
        footer = Resources2.ResourceString14
        html = html & "<p>" & footer

        Try

            Dim targetFile As String = saveDialog.FileName
            ' The existing file is deleted first, so the append-mode StreamWriter starts from an
            ' empty file. The page is then opened with its associated program, and any exception
            ' is shown in a message box.
            AppUtilities.DeleteFileIfExists(targetFile)
            Using sw As StreamWriter = New StreamWriter(saveDialog.FileName, True)
                sw.WriteLine(html)

                sw.Close()

                Cursor.Current = Cursors.Default
                System.Diagnostics.Process.Start(saveDialog.FileName)
            End Using
        Catch exp As Exception

            MessageBox.Show(exp.Message)

        End Try
        Cursor.Current = Cursors.Default

    End Sub

End Class
