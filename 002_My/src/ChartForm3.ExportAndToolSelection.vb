Imports System.IO
Imports System.Text
Imports Microsoft.VisualBasic.CompilerServices

Partial Friend NotInheritable Class ChartForm3
    Inherits Form

    Private Sub ExportToFile2()

        Dim conText As String = EnvironmentProbe.GetString(-354113612)
        Dim saveDialog As SaveFileDialog

        Dim row As DataRow

        Dim objectValue() As Object
        Dim copyBack() As Boolean
        Dim lateValue As Object

        Dim baseName As String

        If AppUtilities.Labels(1) <> EnvironmentProbe.GetString(-354064321) Then
            baseName = AppUtilities.DomainName

        Else
            baseName = AppUtilities.DomainName
            baseName &= EnvironmentProbe.GetString(-354029368) & AppUtilities.Labels(3)
        End If

        Dim defaultFileName As String = baseName & EnvironmentProbe.GetString(-354029368) & conText & EnvironmentProbe.GetString(-354110465)
        Dim table As DataTable

        ' A BlueValue of 0 offers a choice of four actions through ChoiceDialog. Any other value
        ' goes straight to the second save-and-write path in the Else branch below.
        If AppUtilities.BlueValue = 0 Then
            ' This is cleared before the dialog opens so that a code left over from an earlier
            ' dialog cannot pick a branch. If the dialog leaves it at 0, none of the branches
            ' below runs.
            AppUtilities.LastErrorCode = 0

            ' This is the shared default instance of ChoiceDialog, so every caption and visibility
            ' it relies on is set again here before each showing.
            My.Forms.ChoiceDialog.Text = AppUtilities.Messages(1073)
            My.Forms.ChoiceDialog.buttonLeft.Text = EnvironmentProbe.GetString(-354113714)
            My.Forms.ChoiceDialog.buttonRight.Text = EnvironmentProbe.GetString(-354113683)
            My.Forms.ChoiceDialog.buttonMiddle.Text = EnvironmentProbe.GetString(-354113791)

            My.Forms.ChoiceDialog.buttonLeft.Visible = True
            My.Forms.ChoiceDialog.buttonRight.Visible = True
            My.Forms.ChoiceDialog.buttonMiddle.Visible = True

            My.Forms.ChoiceDialog.ButtonSpinner.Text = EnvironmentProbe.GetString(-354033964)
            My.Forms.ChoiceDialog.buttonLeft2.Text = EnvironmentProbe.GetString(-354113756)
            My.Forms.ChoiceDialog.buttonRight2.Text = EnvironmentProbe.GetString(-354113750)

            My.Forms.ChoiceDialog.ButtonSpinner.Visible = True
            My.Forms.ChoiceDialog.buttonLeft2.Visible = True
            My.Forms.ChoiceDialog.buttonRight2.Visible = True

            ' Only the two-button layout panel is shown. The custom-button panel and Panel1 are
            ' hidden for this use.
            My.Forms.ChoiceDialog.tlp2Buttons.Visible = True
            My.Forms.ChoiceDialog.tlpCustomButtons.Visible = False
            My.Forms.ChoiceDialog.Panel1.Visible = False

            My.Forms.ChoiceDialog.ShowDialog()

            ' The dialog reports its choice through LastErrorCode: 4 cancels, 3 writes the grouped
            ' file, 2 loads the frozen-column table, and 1 loads the wide table.
            If AppUtilities.LastErrorCode = 4 Then

                My.Forms.ChoiceDialog.Close()
                AppUtilities.LastErrorCode = 0
                Exit Sub

            ElseIf AppUtilities.LastErrorCode = 3 Then

                saveDialog = New SaveFileDialog
                saveDialog.FileName = defaultFileName

                saveDialog.Filter = EnvironmentProbe.GetString(-354109448)
                saveDialog.Title = EnvironmentProbe.GetString(-354109545)
                saveDialog.InitialDirectory = AppUtilities.DataFolderPath

                ' The method stops if the user cancels or the name is empty. Both conditions are
                ' tested, because Or does not short-circuit.
                If saveDialog.ShowDialog <> Windows.Forms.DialogResult.OK Or saveDialog.FileName = String.Empty Then Exit Sub

                ' The writer below opens in append mode, so any existing file is deleted first to
                ' stop new output being added after old content.
                AppUtilities.DeleteFileIfExists(saveDialog.FileName)

                Using writer As New StreamWriter(saveDialog.FileName, True)

                    With writer

                        .WriteLine(EnvironmentProbe.GetString(-354110589))
                        .WriteLine(EnvironmentProbe.GetString(-354113729) & baseName & EnvironmentProbe.GetString(-354109521))
                        .WriteLine(EnvironmentProbe.GetString(-354114740) & baseName & EnvironmentProbe.GetString(-354113822))
                        .WriteLine(EnvironmentProbe.GetString(-354110956))

                        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                        .WriteLine(EnvironmentProbe.GetString(-354110956))
                        .WriteLine(EnvironmentProbe.GetString(-354113906))
                        .WriteLine(EnvironmentProbe.GetString(-354110956))
                        .WriteLine(EnvironmentProbe.GetString(-354113865))
                        .WriteLine(EnvironmentProbe.GetString(-354110956))

                        ' The query fills table with columns used by index: 0 and 1 are written as
                        ' text, 2 is the grouping key, and 3 is a value formatted with a fixed
                        ' pattern.
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354113956)
                        table = AppUtilities.FillDataTable(AppUtilities.CommandText)

                        ' On an empty table lastIndex is -1 and the loop never runs. The file then
                        ' holds only the header lines and the closing line written after the loop.
                        Dim lastIndex As Integer = table.Rows.Count - 1
                        Dim currentGroup As String = Nothing
                        Dim isNewGroup As Boolean

                        ' Rows are expected in key order, because a group opens whenever a row's
                        ' key differs from the previous row's key. For keys A, A, B, row 0 opens
                        ' A, row 1 closes it, and row 2 opens and closes B.
                        For _rowIndex = 0 To lastIndex

                            row = table.Rows(_rowIndex)
                            objectValue = New Object() {row.Item(2)}
                            copyBack = New Boolean() {True}
                            ' The key is taken by a late-bound call to a Strings function named by
                            ' a runtime string, with column 2 passed as the argument.
                            lateValue = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetString(-354037125), objectValue, Nothing, Nothing, copyBack)

                            ' If the late-bound call reports that the argument came back through
                            ' copy-back, the value it holds is stored again in column 2.
                            If copyBack(0) Then
                                row.Item(2) = objectValue(0)
                            End If
                            ' currentGroup starts as Nothing, which VB string comparison treats
                            ' like an empty string, so the first row opens a group whenever its
                            ' key is non-empty.
                            isNewGroup = lateValue <> currentGroup

                            If isNewGroup Then
                                .WriteLine(EnvironmentProbe.GetString(-354110956))

                                ' The key is taken again for the same row before it is written
                                ' into the group heading.
                                row = table.Rows(_rowIndex)
                                objectValue = New Object() {row.Item(2)}
                                copyBack = New Boolean() {True}
                                lateValue = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetString(-354037125), objectValue, Nothing, Nothing, copyBack)
                                If copyBack(0) Then
                                    row.Item(2) = objectValue(0)
                                End If
                                .WriteLine(EnvironmentProbe.GetString(-354114083) & lateValue & EnvironmentProbe.GetString(-354114051))

                                .WriteLine(EnvironmentProbe.GetString(-354110956))
                                .WriteLine(EnvironmentProbe.GetString(-354114162))
                                .WriteLine(EnvironmentProbe.GetString(-354113139))
                                .WriteLine(EnvironmentProbe.GetString(-354110956))

                            End If

                            ' Each data row writes columns 0 and 1 as they are, and column 3
                            ' through Format with a fixed pattern, between fixed text pieces.
                            .WriteLine(EnvironmentProbe.GetString(-354113272) & table.Rows(_rowIndex)(0) & EnvironmentProbe.GetString(-354113240) & table.Rows(_rowIndex)(1) & EnvironmentProbe.GetString(-354114419) & Format(table.Rows(_rowIndex)(3), EnvironmentProbe.GetString(-354025613)) & EnvironmentProbe.GetString(-354113315))

                            row = table.Rows(_rowIndex)
                            objectValue = New Object() {row.Item(2)}
                            copyBack = New Boolean() {True}
                            lateValue = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetString(-354037125), objectValue, Nothing, Nothing, copyBack)
                            If copyBack(0) Then
                                row.Item(2) = objectValue(0)
                            End If
                            ' currentGroup is updated after the row is written, so the look-ahead
                            ' below compares the next row's key with this row's key.
                            currentGroup = CStr(lateValue)

                            If _rowIndex = lastIndex Then

                                .WriteLine(EnvironmentProbe.GetString(-354113641))
                                Exit For
                            End If

                            ' The next row's key is checked in advance so that a group's closing
                            ' line is written right after its final row.
                            row = table.Rows(_rowIndex + 1)
                            objectValue = New Object() {row.Item(2)}
                            copyBack = New Boolean() {True}
                            lateValue = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetString(-354037125), objectValue, Nothing, Nothing, copyBack)
                            If copyBack(0) Then
                                row.Item(2) = objectValue(0)
                            End If

                            If lateValue <> currentGroup Then
                                .WriteLine(EnvironmentProbe.GetString(-354113641))
                            End If
                        Next

                        .WriteLine(EnvironmentProbe.GetString(-354113626))

                    End With

                End Using

                ' The finished file is opened by the shell with the program associated with its
                ' type. This happens only on this path.
                Process.Start(saveDialog.FileName)

            ElseIf AppUtilities.LastErrorCode = 2 Then

                ' Choice 2 restores the normal cursor and hands control to LoadFrozenColumnTable
                ' without writing any file.
                System.Windows.Forms.Cursor.Current = Cursors.Default
                LoadFrozenColumnTable()
                Exit Sub

            ElseIf AppUtilities.LastErrorCode = 1 Then

                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                ' Choice 1 builds the wide table and hides SecondaryChart, with a wait cursor
                ' shown while it works.
                LoadWideTable()
                SecondaryChart.Visible = False
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Exit Sub

            End If

            System.Windows.Forms.Cursor.Current = Cursors.Default
        Else

            ' Without the choice dialog, the file is written as one group per row of a query. Each
            ' group's detail lines come from a second query run for that row.
            AppUtilities.LastErrorCode = 0

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            Dim saveDialog2 As New SaveFileDialog
            saveDialog2.FileName = defaultFileName

            saveDialog2.Filter = EnvironmentProbe.GetString(-354109448)
            saveDialog2.Title = EnvironmentProbe.GetString(-354109545)
            saveDialog2.InitialDirectory = AppUtilities.DataFolderPath

            If saveDialog2.ShowDialog <> Windows.Forms.DialogResult.OK Or saveDialog2.FileName = String.Empty Then Exit Sub

            AppUtilities.DeleteFileIfExists(saveDialog2.FileName)

            Using writer As New StreamWriter(saveDialog2.FileName, True)

                With writer

                    .WriteLine(EnvironmentProbe.GetString(-354110589))
                    .WriteLine(EnvironmentProbe.GetString(-354113729) & baseName & EnvironmentProbe.GetString(-354109521))
                    .WriteLine(EnvironmentProbe.GetString(-354114740) & baseName & EnvironmentProbe.GetString(-354113822))
                    .WriteLine(EnvironmentProbe.GetString(-354110956))
                    .WriteLine(EnvironmentProbe.GetString(-354110956))

                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354113290)
                    ' Column 0 of this table is the group name. It is used both for the heading,
                    ' through the same late-bound call as above, and to build the detail query.
                    table = AppUtilities.FillDataTable(AppUtilities.CommandText)

                    Dim lastIndex As Integer = table.Rows.Count - 1

                    For _rowIndex = 0 To lastIndex

                        .WriteLine(EnvironmentProbe.GetString(-354110956))

                        row = table.Rows(_rowIndex)
                        objectValue = New Object() {row.Item(0)}
                        copyBack = New Boolean() {True}
                        lateValue = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetString(-354037125), objectValue, Nothing, Nothing, copyBack)
                        If copyBack(0) Then
                            row.Item(0) = objectValue(0)
                        End If
                        .WriteLine(EnvironmentProbe.GetString(-354113372) & lateValue & EnvironmentProbe.GetString(-354113349))

                        .WriteLine(EnvironmentProbe.GetString(-354110956))
                        .WriteLine(EnvironmentProbe.GetString(-354114162))

                        .WriteLine(EnvironmentProbe.GetString(-354113461))

                        Dim groupName As String = CStr(table.Rows(_rowIndex)(0))
                        ' groupName is placed into the detail command text three times, between
                        ' fixed pieces, so the detail rows depend only on that name.
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354106338) & groupName & EnvironmentProbe.GetString(-354113489) & groupName & EnvironmentProbe.GetString(-354112550) & groupName & EnvironmentProbe.GetString(-354112640)

                        Dim detailTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        Dim detailRows As Integer = detailTable.Rows.Count

                        ' A group with no detail rows still gets its heading lines and its closing
                        ' line.
                        If detailRows > 0 Then

                            ' Despite its name, _columnIndex walks the detail rows. Column 0 is
                            ' written as it is, and column 1 through Format.
                            For _columnIndex = 0 To detailRows - 1

                                .WriteLine(EnvironmentProbe.GetString(-354113272) & detailTable.Rows(_columnIndex)(0) & EnvironmentProbe.GetString(-354112618) & Format(detailTable.Rows(_columnIndex)(1), EnvironmentProbe.GetString(-354025613)) & EnvironmentProbe.GetString(-354112579))

                            Next
                        End If

                        .WriteLine(EnvironmentProbe.GetString(-354113641))

                    Next

                    .WriteLine(EnvironmentProbe.GetString(-354113626))

                End With

            End Using

        End If

    End Sub

    ''' <summary>
    ''' This handler opens ExportForm with the zoom settings passed through StateCounts and Labels,
    ''' then clears those slots afterwards.
    ''' </summary>
    Private Sub OpenAmountDialog(ByVal sender As Object, ByVal e As EventArgs)

        ' It does nothing while IsTrialMode is False, for example while the export window is open
        ' from the other button handler.
        If AppUtilities.IsTrialMode = False Then Exit Sub

        If ZoomBox.Text = String.Empty Then
            Exit Sub
        End If

        ' StateCounts(17) takes the current ZoomLevel unless GreenValue is 1, in which case it is
        ' set to 2.
        If AppUtilities.GreenValue <> 1 Then
            AppUtilities.StateCounts(17) = AppUtilities.ZoomLevel
        Else
            AppUtilities.StateCounts(17) = 2
        End If

        AppUtilities.StateCounts(15) = 1
        ' Val reads only the leading number in the text, so "12x" gives 12 and text with no
        ' leading number gives 0. CInt then rounds the result.
        AppUtilities.StateCounts(16) = CInt(Val(ZoomBox.Text))
        AppUtilities.Labels(12) = EnvironmentProbe.GetString(-354041685)
        AppUtilities.Labels(20) = EnvironmentProbe.GetString(-354086554)
        ' The shared default instance of ExportForm is shown modally, so the code below runs only
        ' after it closes.
        My.Forms.ExportForm.ShowDialog()

        AppUtilities.EndIndex = 3

        ' StateCounts(15) is set to 1 only while the window is open, and it is reset here together
        ' with the two labels.
        AppUtilities.Labels(12) = String.Empty
        AppUtilities.StateCounts(15) = 0
        AppUtilities.Labels(20) = String.Empty

    End Sub

    Private Sub UpdateTitle(ByVal sender As Object, ByVal e As EventArgs) Handles HelpButton.Click
        Dim topic As String

        ' The help topic follows the current LevelIndex, which ranges over levels 1 to 4 here.
        Select Case AppUtilities.LevelIndex
            Case 1
                topic = EnvironmentProbe.GetString(-354082895)
            Case 2
                topic = EnvironmentProbe.GetString(-354112684)
            Case 3
                topic = EnvironmentProbe.GetString(-354112666)
            Case 4
                topic = EnvironmentProbe.GetString(-354112656)
        End Select
        AppUtilities.ShowHelpTopic(topic, Me)
    End Sub

    Private Sub HandleActionClick2(ByVal sender As Object, ByVal e As EventArgs)

        Dim selectedTool As String
        Dim tableFlag As Short

        ' Like OpenAmountDialog, this does nothing while IsTrialMode is False.
        If AppUtilities.IsTrialMode = False Then Exit Sub

        AppUtilities.Fields(1) = EnvironmentProbe.GetString(-354037134)

        ' ActionCaption is set from FileTypeCode before the comparisons below, so the last ElseIf
        ' matches the caption for the current file type.
        Select Case AppUtilities.FileTypeCode
            Case 1
                ActionCaption = EnvironmentProbe.GetString(-354058693)
            Case 2
                ActionCaption = EnvironmentProbe.GetString(-354065956)
            Case 3
                ActionCaption = EnvironmentProbe.GetString(-354065941)
            Case 4
                ActionCaption = EnvironmentProbe.GetString(-354066036)
        End Select

        ' The text in FontBox picks the action. It is compared against each caption in turn, and
        ' the first match wins.
        selectedTool = FontBox.Text

        If selectedTool = FirstOption Then
            LoadAndSortGridData()

        ElseIf selectedTool = AppUtilities.Messages(1009) & EnvironmentProbe.GetString(-354060984) Then

            OpenHiddenDialog()
            ExportButton.Enabled = False

        ElseIf selectedTool = AppUtilities.Messages(1654) Then

            ExportDelimitedFile()

        ElseIf selectedTool = AppUtilities.Messages(315) Then

            ExportReport2()

        ElseIf selectedTool = ResetButton2.Text Then

            tableFlag = 0

            ' If the checked table exists, the grid is prepared and ExportReport3 runs. Otherwise
            ' the grid is only prepared and highlighting is switched on.
            If AppUtilities.TableExists(EnvironmentProbe.GetString(-354069596)) = True Then
                tableFlag = 1
            End If

            If tableFlag <> 1 Then
                PrepareGrid()
                AppUtilities.IsHighlighted = True
            Else

                PrepareGrid()
                ExportReport3()
                FontBox.Text = AppUtilities.Messages(1009)
            End If
        ElseIf selectedTool = EnvironmentProbe.GetString(-354060963) Then

            BuildSummaryGrid()
            AppUtilities.IsHighlighted = True
        ElseIf selectedTool = ActionCaption Then

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' Labels(2) and the first column's header are saved before MainForm11 opens, because
            ' that window may leave Labels(2) empty.
            Dim previousLabel As String = AppUtilities.Labels(2)
            Dim headerText As String = String.Empty

            If AppUtilities.Labels(2) <> String.Empty Then

                ' The header is read only when Labels(2) is non-empty and the grid is visible.
                ' Otherwise headerText stays empty.
                If DataGrid.Visible = True Then headerText = DataGrid.Columns(0).HeaderText.ToString

            End If

            Dim exportForm As New MainForm11
            exportForm.ShowDialog()

            ' An empty Labels(2) afterwards means nothing was chosen. The old label is restored
            ' only when the saved header matched one specific value, and no comparison grid is
            ' built.
            If AppUtilities.Labels(2) = String.Empty Then

                If headerText = EnvironmentProbe.GetString(-354112766) Then
                    AppUtilities.Labels(2) = previousLabel
                End If

                AppUtilities.LastErrorCode = Nothing
                Exit Sub

            End If
            AppUtilities.IsHighlighted = False

            BuildComparisonGrid()

        ElseIf selectedTool = AppUtilities.Messages(672) & EnvironmentProbe.GetString(-354060952) & AppUtilities.Messages(1427) Then

            LoadGrid()

            AppUtilities.IsHighlighted = False

        End If

    End Sub

    Private Sub ExportDelimitedFile()

        Dim saveDialog As SaveFileDialog
        Dim separator As String

        saveDialog = New SaveFileDialog

        saveDialog.FileName = EnvironmentProbe.GetString(-354112745)

        saveDialog.Filter = EnvironmentProbe.GetString(-354084530)
        saveDialog.Title = EnvironmentProbe.GetString(-354084517)
        saveDialog.InitialDirectory = AppUtilities.DataFolderPath

        ' Kinds 0 and 3 or higher share the same separator. Only kinds 1 and 2 pick other strings.
        separator = Nothing

        If AppUtilities.DelimiterKind = 0 Then

            separator = EnvironmentProbe.GetString(-354084397)

        ElseIf AppUtilities.DelimiterKind = 1 Then
            separator = EnvironmentProbe.GetString(-354028885)

        ElseIf AppUtilities.DelimiterKind = 2 Then
            separator = EnvironmentProbe.GetString(-354029541)

        Else
            separator = EnvironmentProbe.GetString(-354084397)
        End If

        ' The file is written only when the user confirms and gives a non-empty name. And does not
        ' short-circuit, so both sides are evaluated.
        If saveDialog.ShowDialog = Windows.Forms.DialogResult.OK And saveDialog.FileName <> String.Empty Then

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            Dim table As DataTable

            AppUtilities.CommandText = EnvironmentProbe.GetString(-354112721)
            ' The query runs outside the Try, so an error while filling the table is not caught by
            ' the message box below.
            table = AppUtilities.FillDataTable(AppUtilities.CommandText)

            Try

                Dim fileName As String = saveDialog.FileName
                AppUtilities.DeleteFileIfExists(fileName)

                Using writer = New System.IO.StreamWriter(saveDialog.FileName, True, Encoding.UTF8) ' To show that the file is unicode 

                    ' The first line holds four column titles joined by the chosen separator.
                    writer.WriteLine(EnvironmentProbe.GetString(-354112902) & separator & EnvironmentProbe.GetString(-354113014) & separator & EnvironmentProbe.GetString(-354112998) & separator & EnvironmentProbe.GetString(-354112981))

                    Dim lastIndex As Integer = table.Rows.Count - 1

                    For _rowIndex = 0 To lastIndex

                        Dim lineText As String = Nothing

                        ' Str gives the first three columns a leading space when they are
                        ' non-negative numbers, for example Str(5) is " 5". The fourth column is
                        ' added as it is, and the line ends with a separator.
                        lineText = Str(table.Rows(_rowIndex)(0)) + separator + Str(table.Rows(_rowIndex)(1)) + separator + Str(table.Rows(_rowIndex)(2)) + separator + table.Rows(_rowIndex)(3) + separator

                        writer.WriteLine(lineText)
                    Next
                    writer.Close()

                End Using

            Catch ex As Exception
                ' Any error while deleting or writing the file is shown to the user, and the
                ' method then continues to restore the cursor.
                MessageBox.Show(ex.Message)
            End Try

            System.Windows.Forms.Cursor.Current = Cursors.Default

        End If

    End Sub
End Class
