' Writes the rows of the results grid, framed by fixed header and footer lines, to a text file the
' user picks, and then opens that file. It also switches an editor panel on and off, and sends
' context-menu export choices to the grid export helpers. ExportReport shares state with the rest
' of the form through the fields _reportName, _defaultFileName, _lineBuffer and _rowIndex. The
' editor toggle keeps no flag of its own: ToolbarNewButton's height records whether the panel is
' shown.
Imports System.IO

Partial Friend NotInheritable Class MainForm13
    Inherits Form

#Region "DICTIONARY"

#Region "Declarations"

#End Region

#Region "Save"
    ''' <summary>
    ''' The header and footer text comes from the LNG table and the body from the grid. Any
    ''' exception while writing, such as a cell whose Value is Nothing, is shown in a message box,
    ''' and the method then returns without opening the file.
    ''' </summary>
    Private Sub ExportReport(sender As Object, e As EventArgs) Handles SaveButton.Click
        Dim MyRowCount As Integer = ResultsGrid.RowCount
        Dim msg As String

        ' Caps the export at 100 rows. With 250 grid rows, 100 are written, and the count line in
        ' the header also reports 100.
        If MyRowCount > 100 Then MyRowCount = 100
        Cursor.Current = Cursors.WaitCursor
        _reportName = AppUtilities.Labels(10)
        msg = Nothing

        FileClose(3)
        ' The same default name appears again in one header line written below.
        _defaultFileName = LNG(217) & _reportName & LNG(218)
        Dim SF As New SaveFileDialog With {
            .FileName = _defaultFileName,
            .Filter = LNG(219),
            .Title = LNG(220),
            .InitialDirectory = AppUtilities.DataFolderPath
        }

        ' If the dialog is cancelled or the file name is empty, the method returns before anything
        ' is written.
        If SF.ShowDialog <> DialogResult.OK Or SF.FileName = String.Empty Then Return
        TopMost = False

        Try
            ' The writer below opens the file in append mode. Deleting the old file first makes
            ' the report start from an empty file instead of adding to earlier content.
            AppUtilities.DeleteFileIfExists((SF.FileName))

            Using SW As New StreamWriter(SF.FileName, True)
                SW.WriteLine(LNG(221))
                SW.WriteLine(LNG(222))
                SW.WriteLine(LNG(223))
                SW.WriteLine(LNG(224))
                SW.WriteLine("CONCORDANCE for " & _defaultFileName & LNG(225))
                SW.WriteLine(LNG(226))
                SW.WriteLine(LNG(227))
                SW.WriteLine(LNG(228))
                SW.WriteLine(LNG(229))
                SW.WriteLine(LNG(230))
                SW.WriteLine(LNG(231))
                SW.WriteLine(LNG(232))
                SW.WriteLine(LNG(233))
                SW.WriteLine(LNG(234))
                SW.WriteLine(LNG(235))
                SW.WriteLine(LNG(236))
                SW.WriteLine(LNG(237))
                ' Str puts a leading space before a non-negative number, so 100 is written as "
                ' 100".
                SW.WriteLine(LNG(238) & Str(MyRowCount))
                SW.WriteLine(LNG(239))
                SW.WriteLine(LNG(240))
                SW.WriteLine(LNG(241))
                SW.WriteLine(LNG(242))
                SW.WriteLine(LNG(243))
                SW.WriteLine(LNG(244) & _reportName & LNG(245))
                SW.WriteLine(LNG(246))
                SW.WriteLine(LNG(247))
                SW.WriteLine(LNG(248))
                SW.WriteLine(LNG(249))
                SW.WriteLine(LNG(250))
                SW.WriteLine(LNG(251))
                SW.WriteLine(LNG(252))
                SW.WriteLine(LNG(253))
                SW.WriteLine(LNG(254))
                SW.WriteLine(String.Empty)
                SW.WriteLine(LNG(255))
                SW.WriteLine(LNG(256))
                SW.WriteLine(LNG(257))

                ' The loop counter is the form field _rowIndex, so after the loop it holds
                ' MyRowCount.
                For _rowIndex = 0 To MyRowCount - 1
                    AppUtilities.Labels(10) = AppUtilities.Labels(10)
                    _lineBuffer = ResultsGrid.Rows(_rowIndex).Cells(0).Value.ToString
                    Dim BorderSpace As Integer = 75
                    ' The value 75 is passed as BorderSpace to both CheckString calls for the
                    ' first and third cells.
                    Statistics.CheckString_D(_lineBuffer, BorderSpace)
                    Dim DummyString As String

                    ' If the second cell already equals the upper-cased label, it is appended
                    ' unchanged. Otherwise the label and the cell are both written, wrapped in
                    ' pipes. For example, label "run" and cell "Runs" give "RUN|runs|".
                    If UCase(AppUtilities.Labels(10)) = ResultsGrid.Rows(_rowIndex).Cells(1).Value.ToString Then
                        _lineBuffer = _lineBuffer & ResultsGrid.Rows(_rowIndex).Cells(1).Value.ToString
                    Else
                        _lineBuffer = _lineBuffer & UCase(AppUtilities.Labels(10)) & "|" & LCase(ResultsGrid.Rows(_rowIndex).Cells(1).Value.ToString) & "|"
                    End If

                    DummyString = ResultsGrid.Rows(_rowIndex).Cells(2).Value.ToString
                    Statistics.CheckString_A(DummyString, BorderSpace)

                    _lineBuffer = _lineBuffer & DummyString
                    AppUtilities.CleanText(_lineBuffer)

                    ' Each run of four tabs becomes one tab. The replace is a single pass, so
                    ' eight tabs become two.
                    _lineBuffer = Replace(_lineBuffer, ChrW(9) & ChrW(9) & ChrW(9) & ChrW(9), ChrW(9))

                    ' Each row is written wrapped in double quotes.
                    _lineBuffer = ChrW(34) & _lineBuffer & ChrW(34)
                    SW.WriteLine(_lineBuffer)

                Next _rowIndex

                SW.WriteLine(LNG(372))
                SW.WriteLine(LNG(373))
                SW.WriteLine(LNG(375))
                SW.WriteLine(String.Empty)
                SW.WriteLine(LNG(376))
                SW.WriteLine(LNG(377))
                SW.WriteLine(String.Empty)
                SW.WriteLine(LNG(378))
                SW.WriteLine(LNG(379))
                SW.WriteLine(LNG(380))
                SW.WriteLine(LNG(381))
                SW.WriteLine(LNG(382))
                SW.WriteLine(LNG(383))
                SW.WriteLine(LNG(384))
                SW.WriteLine(String.Empty)
                SW.WriteLine(LNG(385))
                SW.WriteLine(LNG(386))
                SW.WriteLine(LNG(387))
                SW.WriteLine(LNG(388))
                SW.WriteLine(LNG(389))
                SW.WriteLine(LNG(390))
                SW.WriteLine(LNG(391))
                SW.WriteLine(LNG(392))
                SW.WriteLine(String.Empty)
                SW.WriteLine(String.Empty)
                SW.WriteLine(LNG(393))
                SW.WriteLine(LNG(394))
                SW.WriteLine(LNG(395))
                SW.WriteLine(LNG(396))
                SW.WriteLine(LNG(397))
                SW.WriteLine(LNG(398))
                SW.WriteLine(LNG(392))
                SW.WriteLine(String.Empty)
                SW.WriteLine(LNG(399))
                SW.WriteLine(String.Empty)
                SW.WriteLine(LNG(400))
                SW.WriteLine(LNG(401))
                SW.WriteLine(LNG(402))
                SW.WriteLine(LNG(230))
                SW.WriteLine(LNG(392))
                SW.WriteLine(LNG(403))
                SW.WriteLine(LNG(404))
                SW.WriteLine(LNG(392))
                SW.WriteLine(LNG(405))
                SW.WriteLine(LNG(406))
                SW.WriteLine(LNG(407))
                SW.WriteLine(LNG(408))
                SW.WriteLine(LNG(409))

                ' FileClose(3) closes the Visual Basic file number 3, which is separate from SW.
                ' Closing SW before End Using is harmless, because the later dispose of a closed
                ' StreamWriter does nothing more.
                FileClose(3)
                SW.Close()

            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        ' This line is reached only after a successful write. It opens the saved file with the
        ' application associated with its type.
        Process.Start(SF.FileName)

    End Sub

#End Region

#Region "Show and hide TextBox"
    ''' <summary>
    ''' Sets the button height to 60, which ToggleEditor reads as the shown state. It then maximizes
    ''' the form, redoes the layout and moves the multiline text box to the top. The box is filled
    ''' with the upper-cased text that BuildTemplate("1600", ...) produces for the current search
    ''' keyword.
    ''' </summary>
    Private Sub ShowEditor(sender As Object, e As EventArgs)

        ToolbarNewButton.Height = 60
        ToolbarNewButton.Visible = True
        Me.WindowState = FormWindowState.Maximized

        LayoutOnResize(Me, New System.EventArgs)

        Elaboration.TextBox.Multiline = True
        Elaboration.TextBox.Location = New Point(Elaboration.TextBox.Location.X, 0)
        Dim keywordText As String = String.Empty
        AppUtilities.BuildTemplate("1600", keywordText, AppUtilities.SearchKeyword)
        Elaboration.TextBox.Text = UCase(keywordText)
    End Sub

    ''' <summary>
    ''' Height 20 marks the hidden state. The text box is cleared and the layout is redone.
    ''' </summary>
    Private Sub HideEditor(sender As Object, e As EventArgs)

        ToolbarNewButton.Height = 20
        Elaboration.TextBox.Text = String.Empty
        ToolbarNewButton.Visible = False
        LayoutOnResize(Me, New System.EventArgs)

    End Sub

    Private Sub ToggleEditor(sender As Object, e As EventArgs) Handles btn_KE_TEXT_RESIZE.Click
        ' The threshold of 30 lies between the hidden height of 20 and the shown height of 60. The
        ' button image is swapped to match the new state.
        If ToolbarNewButton.Height < 30 Then
            ShowEditor(Me, New System.EventArgs)
            btn_KE_TEXT_RESIZE.Image = Resources2.ResourceBitmap69
        Else
            HideEditor(Me, New System.EventArgs)
            btn_KE_TEXT_RESIZE.Image = Resources2.ResourceBitmap61

        End If
    End Sub
#End Region

#End Region

#Region "Tools_Clicked"
    ''' <summary>
    ''' Compares the clicked item's text with two Messages entries. An item with any other text does
    ''' nothing. The menu hidden here, ContextMenu_For_MyList, is a different menu from ContextMenu,
    ''' which raises the event.
    ''' </summary>
    Private Sub OnToolStripItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ContextMenu.ItemClicked

        Dim itemClicked As String = e.ClickedItem.ToString

        ContextMenu_For_MyList.Hide()

        Select Case itemClicked

            Case AppUtilities.Messages(1737)
                AppUtilities.ExportGridToExcel(HistoryGrid, "")

            Case AppUtilities.Messages(1736)
                AppUtilities.ExportGridToDelimited(HistoryGrid, "")

        End Select

    End Sub

    ''' <summary>
    ''' Works like the history-grid handler, but on ResultsGrid, and it hides GetGridMenu first.
    ''' Both exports are given an empty name.
    ''' </summary>
    Private Sub OnExportMenuClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ContextMenuCells.ItemClicked

        GetGridMenu.Hide()
        Dim itemClicked As String = e.ClickedItem.ToString
        Dim MyDataGridView As DataGridView = ResultsGrid
        Dim sfd As New SaveFileDialog
        Dim exportName As String = ""
        Select Case itemClicked

            Case AppUtilities.Messages(1735)
                AppUtilities.ExportGridToExcel(MyDataGridView, exportName)

            Case AppUtilities.Messages(1734)
                AppUtilities.ExportGridToDelimited(MyDataGridView, "")
        End Select

    End Sub

#End Region

End Class
