' Handles the chart form's command combo, two view-setting combos, a search-value combo and a
' two-file text export, with nearly all shared state kept in AppUtilities (CommandText,
' FileSizeBytes, IsDirty, IsEnabled and others). OnCommandClicked is the hub: it resets buttons,
' then branches on the command combo's text to run database statements and RenderChart, to call
' BuildChart, or to count rows and call LoadChartData. OnViewChanged, OnLayoutChanged and
' RunSearchDialog call back into OnCommandClicked. ExportToCsv writes a per-unit scored list,
' stores the exported terms through BulkCopyValue, then offers a second file holding one value per
' query row.
Imports System.IO

Partial Friend NotInheritable Class ChartForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Has no Handles clause here and is called directly by OnViewChanged, OnLayoutChanged and
    ''' RunSearchDialog with the command combo as sender, so any change to it affects all three
    ''' paths.
    ''' </summary>
    Private Sub OnCommandClicked(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Set to True on every call; only the two BuildChart branches below turn it back to False
        ' before building.
        AppUtilities.IsChecked = True

        Dim selection As String
        Dim tableFlag As Short
        Dim rowCount As Integer

        ' The handler does nothing unless AppUtilities.IsTrialMode is True; each entry point in
        ' this file makes the same check.
        If AppUtilities.IsTrialMode = False Then Exit Sub
        ' The update is skipped only when LastErrorCode is exactly 733. The code is cleared to 0
        ' right after, so the skip covers just one call made while 733 is set.
        If AppUtilities.LastErrorCode <> 733 Then AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354041672))
        AppUtilities.LastErrorCode = 0

        ' When IsDirty is False the refresh timer stops and Labels(7) is cleared. The three extra
        ' buttons are disabled only when TimestampBuffer(13) also equals 3.
        If AppUtilities.IsDirty = False Then
            RefreshTimer.Enabled = False
            AppUtilities.Labels(7) = String.Empty

            If AppUtilities.TimestampBuffer(13) = 3 Then
                GetButton8().Enabled = False
                GetButton4().Enabled = False
                GetButton10().Enabled = False
            End If
        End If

        If AppUtilities.TimestampBuffer(13) = 3 Then My.Forms.AssistantForm.Close()

        If AppUtilities.IsDirty = False Then
            GetButton17().Enabled = False
            GetButton15().Enabled = False
            SecondaryButton.Enabled = False
            GetButton17().Enabled = False
            GetButton18().Enabled = False
            GetButton19().Enabled = False
            GetButton16().Enabled = False
            TertiaryButton.Enabled = False
            TertiaryButton.Enabled = False
        End If

        ' Selection has to be worked out before the Select Case because the last Case compares the
        ' combo text with it, and which message it holds depends on IsDirty.
        If AppUtilities.IsDirty = False Then
            selection = AppUtilities.Messages(308)
        Else
            selection = AppUtilities.Messages(1360)
        End If

        GetResultsPanel().Visible = False
        GetDataGridView1().Visible = False

        ' Cases are tested in order and the first match wins, so if a Messages entry used above
        ' equals selection, the row-count branch is never reached. Text matching no case leaves
        ' only the panels hidden.
        Select Case GetCommandComboBox().Text
            Case AppUtilities.Messages(266)
                AppUtilities.IsEnabled = True
                tableFlag = 0
                ' Table existence is recorded before RunConditionalUpdate runs, and IsEnabled is
                ' read again after that call, so the statement runs only if the table existed
                ' beforehand and the flag still holds the value set just above.
                If AppUtilities.TableExists(EnvironmentProbe.GetString(-354041272)) = True Then tableFlag = 1
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354041154))
                If tableFlag = 1 And AppUtilities.IsEnabled = True Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354047533)

                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
                RenderChart()

            ' Mirrors the branch above with IsEnabled set to False and a different table check and
            ' statement, then renders the chart the same way.
            Case AppUtilities.Messages(1223)
                AppUtilities.IsEnabled = False
                tableFlag = 0
                If AppUtilities.TableExists(EnvironmentProbe.GetString(-354041244)) = True Then tableFlag = 1
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354041154))
                If tableFlag = 1 And AppUtilities.IsEnabled = False Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354047588)

                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
                RenderChart()

            ' These two commands share one path: IsChecked is cleared and BuildChart runs with no
            ' database step here.
            Case AppUtilities.Messages(1248)
                AppUtilities.IsChecked = False
                BuildChart()

            Case AppUtilities.Messages(672)
                AppUtilities.IsChecked = False
                BuildChart()


            Case selection
                If AppUtilities.IsDirty = False Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354416001)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354415121)
                End If

                ' FileSizeBytes is zeroed and then passed to CountRows, and its value afterwards
                ' is read as the row count.
                AppUtilities.FileSizeBytes = 0

                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

                rowCount = CInt(AppUtilities.FileSizeBytes)
                ' Loading is refused above 3000 rows: 3000 loads, 3001 shows the message instead.
                ' Str adds a leading space to positive numbers, so 3500 is shown as " 3500".
                If rowCount > 3000 Then
                    MsgBox(EnvironmentProbe.GetString(-354415256) & Str(rowCount) & EnvironmentProbe.GetString(-354415349))
                Else
                    If AppUtilities.IsDirty = False Then
                        ' Sort and animation flags are cleared and _isLoading is set before
                        ' LoadChartData runs, but only when IsDirty is False.
                        _isSortAscending = False
                        _isAnimating = False
                        _isLoading = True

                        AppUtilities.LastErrorCode = 9998

                        AppUtilities.LastErrorCode = 0
                        GetButton16().Enabled = False
                        TertiaryButton.Enabled = False
                    End If

                    GetResultsPanel().Visible = False
                    GetDataGridView1().Visible = False

                    LoadChartData()
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Runs on ComboBox7 selection changes. When IsDirty is False it disables the action buttons
    ''' and resets SelectionCombo if the options panel is shown, then refreshes whatever graph
    ''' surface is visible.
    ''' </summary>
    Private Sub OnViewChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox7.SelectedIndexChanged
        If AppUtilities.IsTrialMode = False Then Exit Sub
        If AppUtilities.IsDirty = False Then
            GetButton17().Enabled = False
            GetButton15().Enabled = False
            SecondaryButton.Enabled = False
            TertiaryButton.Enabled = False
            GetButton17().Enabled = False
            GetButton18().Enabled = False
            GetButton19().Enabled = False
            TertiaryButton.Enabled = False
            If GetOptionsPanel().Visible = True Then SelectionCombo.Text = EnvironmentProbe.GetString(-354036422)
        End If
        Dim tableName As String
        ' The two visibility checks are independent, so when both surfaces are visible the update
        ' runs twice and both OnCommandClicked and ComboBox4Changed are called.
        If GetGraphControl().Visible = True Then
            tableName = EnvironmentProbe.GetString(-354041672)
            AppUtilities.RunConditionalUpdate(tableName)
            OnCommandClicked(GetCommandComboBox(), New System.EventArgs())
        End If
        If GetGraphSheet().Visible = True Then
            tableName = EnvironmentProbe.GetString(-354041672)
            AppUtilities.RunConditionalUpdate(tableName)
            ComboBox4Changed(GetComboBox4(), New System.EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as OnViewChanged, triggered by ComboBox8: the buttons are reset, then the
    ''' visible graph surface or surfaces are refreshed through the same two calls.
    ''' </summary>
    Private Sub OnLayoutChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox8.SelectedIndexChanged
        If AppUtilities.IsTrialMode = False Then Exit Sub
        If AppUtilities.IsDirty = False Then
            GetButton17().Enabled = False
            GetButton15().Enabled = False
            SecondaryButton.Enabled = False
            GetButton17().Enabled = False
            GetButton18().Enabled = False
            GetButton19().Enabled = False
            TertiaryButton.Enabled = False
            If GetOptionsPanel().Visible = True Then SelectionCombo.Text = EnvironmentProbe.GetString(-354036422)

            TertiaryButton.Enabled = False
        End If
        Dim tableName As String
        If GetGraphControl().Visible = True Then
            tableName = EnvironmentProbe.GetString(-354041672)
            AppUtilities.RunConditionalUpdate(tableName)
            OnCommandClicked(GetCommandComboBox(), New System.EventArgs())
        End If
        If GetGraphSheet().Visible = True Then
            tableName = EnvironmentProbe.GetString(-354041672)
            AppUtilities.RunConditionalUpdate(tableName)
            ComboBox4Changed(GetComboBox4(), New System.EventArgs())
        End If
    End Sub


    ''' <summary>
    ''' Forwards straight to RunSearchDialog, which repeats the IsTrialMode check and also needs
    ''' ComboBox9 to hold text.
    ''' </summary>
    Private Sub OnSearchBoxChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox9.SelectedIndexChanged
        If AppUtilities.IsTrialMode = False Then Exit Sub
        RunSearchDialog(GetComboBox9(), New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Fills StateCounts slots 15 to 17, IsReadOnly and Labels(12) before showing ExportForm
    ''' modally, then resets EndIndex, Labels(12) and IsReadOnly once the dialog closes. When the
    ''' table check fails, OnCommandClicked runs first.
    ''' </summary>
    Private Sub RunSearchDialog(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim tableFlag As Short

        If AppUtilities.IsTrialMode = False Then Exit Sub
        If GetComboBox9().Text = String.Empty Then Exit Sub
        tableFlag = 0
        If AppUtilities.TableExists(EnvironmentProbe.GetString(-354028110)) = True Then tableFlag = 1
        If tableFlag <> 1 Then OnCommandClicked(GetCommandComboBox(), New System.EventArgs)

        AppUtilities.StateCounts(17) = AppUtilities.ZoomLevel

        ' Slot 15 becomes 2 when ComboBox5's text equals the given string and 1 for any other
        ' text, including empty.
        If GetComboBox5().Text = EnvironmentProbe.GetString(-354041689) Then AppUtilities.StateCounts(15) = 2 Else AppUtilities.StateCounts(15) = 1

        AppUtilities.IsReadOnly = True

        ' Val reads the leading number in the text: "25 rows" gives 25 and text with no leading
        ' digits gives 0.
        AppUtilities.StateCounts(16) = Val(GetComboBox9().Text)

        AppUtilities.Labels(12) = EnvironmentProbe.GetString(-354041685)
        My.Forms.ExportForm.ShowDialog()

        AppUtilities.EndIndex = 3
        AppUtilities.Labels(12) = String.Empty
        AppUtilities.IsReadOnly = False
    End Sub

    ''' <summary>
    ''' Writes two files in turn. The first is chosen in exportDialog and holds scored rows for each
    ''' unit; the second is chosen in listDialog and holds one value per row of a separate query.
    ''' Cancelling the second dialog leaves the first file and the bulk copy already done.
    ''' </summary>
    Private Sub ExportToCsv(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim indexText As String
        Dim rowIndex As Integer
        Dim lineText As String
        Dim score As Integer
        Dim newRow As DataRow
        Dim fileName As String
        Dim exportDialog As SaveFileDialog
        Dim rowCount As Integer
        Dim listDialog As SaveFileDialog
        Dim resultTable As DataTable
        Dim unitIndex As Integer
        Dim unitResultTable As DataTable
        Dim unitLineText As String
        Dim unitCode As String
        Dim unitTable As DataTable
        Dim listTable As DataTable
        Dim sourceFlag As Short
        Dim unitRow As DataRow

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354357129)
        AppUtilities.FileSizeBytes = 0
        ' The scalar result lands in FileSizeBytes and becomes part of the suggested name when
        ' IsDirty is False; otherwise FileIndex is used.
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)

        If AppUtilities.IsDirty = False Then
            fileName = UCase(AppUtilities.DomainName)
            ' Trim strips the leading space that Str adds, so a count of 12 goes into the name as
            ' "12", not " 12".
            fileName = fileName & EnvironmentProbe.GetString(-354029368) & Trim(Str(AppUtilities.FileSizeBytes)) & EnvironmentProbe.GetString(-354415321)
        Else
            fileName = UCase(AppUtilities.DomainName)
            fileName = fileName & EnvironmentProbe.GetString(-354029368) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetString(-354415305)
        End If

        exportDialog = New SaveFileDialog()
        exportDialog.FileName = fileName
        exportDialog.Filter = EnvironmentProbe.GetString(-354135767)
        exportDialog.Title = EnvironmentProbe.GetString(-354135860)
        exportDialog.InitialDirectory = AppUtilities.DataFolderPath

        ' Leaves before any database statement or file write when the dialog is not confirmed or
        ' returns an empty name.
        If exportDialog.ShowDialog() <> System.Windows.Forms.DialogResult.OK Or exportDialog.FileName = String.Empty Then Exit Sub

        sourceFlag = 0
        ' The existence of the table named in _filePaths(1) chooses the output layout. Without it
        ' each line starts with a unit code built from the unit number; with it each line starts
        ' with a label read from unitTable.
        If AppUtilities.TableExists(_filePaths(1)) = True Then sourceFlag = 1

        ' This update and statement run before either branch, and both branches finish by
        ' bulk-copying into the same target name.
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetString(-354416787))
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354415417)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        If sourceFlag <> 1 Then

            Dim lessico As New DataTable
            lessico.Columns.Add(EnvironmentProbe.GetString(-354114589))

            Try
                ' The file is deleted first, so opening the writer in append mode still produces a
                ' fresh file. Encoding.UTF8 writes a byte-order mark.
                AppUtilities.DeleteFileIfExists(exportDialog.FileName)
                Using writer As New StreamWriter(exportDialog.FileName, True, System.Text.Encoding.UTF8)

                    ' Units are numbered from 1 to FileIndex; with FileIndex below 1 nothing is
                    ' written. The first unit whose query returns no rows ends the loop through
                    ' the Exit For below, so later units are never queried.
                    For unitIndex = 1 To AppUtilities.FileIndex

                        indexText = Str(unitIndex)

                        If AppUtilities.IsDirty = False Then
                            ' The unit number, trimmed of Str's leading space, is spliced into the
                            ' query five times. IsDirty picks between two sets of surrounding
                            ' fragments.
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354374837) & Trim(indexText) & EnvironmentProbe.GetString(-354374790) & Trim(indexText) & EnvironmentProbe.GetString(-354374874) & Trim(indexText) & EnvironmentProbe.GetString(-354374790) & Trim(indexText) & EnvironmentProbe.GetString(-354374996) & Trim(indexText) & EnvironmentProbe.GetString(-354375086)
                        Else
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354374837) & Trim(indexText) & EnvironmentProbe.GetString(-354375046) & Trim(indexText) & EnvironmentProbe.GetString(-354375136) & Trim(indexText) & EnvironmentProbe.GetString(-354375046) & Trim(indexText) & EnvironmentProbe.GetString(-354374231) & Trim(indexText) & EnvironmentProbe.GetString(-354375086)
                        End If

                        resultTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        rowCount = resultTable.Rows.Count

                        If rowCount > 0 Then
                            For rowIndex = 0 To rowCount - 1

                                ' A row is exported only when column 1 is at least 3.84 and column
                                ' 2 is above 0, both parsed with Val.
                                If Val(resultTable.Rows(rowIndex).Item(1)) >= 3.84 And Val(resultTable.Rows(rowIndex).Item(2)) > 0 Then
                                    lineText = vbNullString
                                    unitCode = Nothing
                                    ' Units 1 to 9 get a prefix before their number and units 10
                                    ' and up do not; Format with an empty format string returns
                                    ' the text unchanged.
                                    If unitIndex < 10 Then
                                        unitCode = EnvironmentProbe.GetString(-354053509) & Format(Trim(Str(unitIndex)), String.Empty)
                                    Else
                                        unitCode = Format(Trim(Str(unitIndex)), String.Empty)
                                    End If
                                    lineText = EnvironmentProbe.GetString(-354121708) & unitCode & EnvironmentProbe.GetString(-354084397)


                                    ' Column 0 is passed through the Strings function named by the
                                    ' string and then trimmed, and the same text is added to the
                                    ' lessico table below.
                                    lineText &= Trim(CStr(InvokeTextFunction(EnvironmentProbe.GetString(-354037125), resultTable.Rows(rowIndex).Item(0)))) & EnvironmentProbe.GetString(-354084397)
                                    ' The score is capped at 999. Math.Round rounds halves to
                                    ' even, so the next step adds 1 when the remainder is still at
                                    ' least 0.5. For example 4.5 rounds to 4 and is then bumped to
                                    ' 5, 5.5 rounds to 6 and stays 6, and 1200.7 becomes 999.
                                    If Int(Math.Round(Val(resultTable.Rows(rowIndex).Item(1)))) > 999 Then
                                        score = 999
                                    Else
                                        score = Int(Math.Round(Val(resultTable.Rows(rowIndex).Item(1))))
                                    End If
                                    If score < 999 And Val(resultTable.Rows(rowIndex).Item(1)) - score >= 0.5 Then score += 1

                                    lineText &= Trim(Str(score))
                                    writer.WriteLine(lineText)

                                    ' Each exported term is also kept in lessico so BulkCopyValue
                                    ' can store the same set after the file is closed.
                                    newRow = lessico.NewRow()
                                    newRow.Item(EnvironmentProbe.GetString(-354114589)) = Trim(CStr(InvokeTextFunction(EnvironmentProbe.GetString(-354037125), resultTable.Rows(rowIndex).Item(0))))

                                    lessico.Rows.Add(newRow)
                                End If
                            Next
                        Else
                            Exit For
                        End If
                    Next
                End Using
                MessageBox.Show(AppUtilities.Messages(1709))

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
            ' Runs after the Try whether or not an exception was shown, so any rows collected
            ' before a failure are still copied.
            AppUtilities.BulkCopyValue(lessico, EnvironmentProbe.GetString(-354416787))

        Else

            Dim lessico_unita As New DataTable
            lessico_unita.Columns.Add(EnvironmentProbe.GetString(-354114589))

            If AppUtilities.IsDirty = False Then
                ' unitTable is read by position below: unit n uses row n - 1, and its column 1
                ' supplies the label at the start of each line.
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354374311)
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354374409)
            End If

            unitTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            Try
                AppUtilities.DeleteFileIfExists(exportDialog.FileName)
                Using writer As New StreamWriter(exportDialog.FileName, True, System.Text.Encoding.UTF8)

                    For unitIndex = 1 To AppUtilities.FileIndex

                        indexText = Str(unitIndex)

                        If AppUtilities.IsDirty = False Then
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354374837) & Trim(indexText) & EnvironmentProbe.GetString(-354374790) & Trim(indexText) & EnvironmentProbe.GetString(-354374874) & Trim(indexText) & EnvironmentProbe.GetString(-354374790) & Trim(indexText) & EnvironmentProbe.GetString(-354374996) & Trim(indexText) & EnvironmentProbe.GetString(-354375086)
                        Else
                            AppUtilities.CommandText = EnvironmentProbe.GetString(-354374837) & Trim(indexText) & EnvironmentProbe.GetString(-354375046) & Trim(indexText) & EnvironmentProbe.GetString(-354375136) & Trim(indexText) & EnvironmentProbe.GetString(-354375046) & Trim(indexText) & EnvironmentProbe.GetString(-354374231) & Trim(indexText) & EnvironmentProbe.GetString(-354375086)
                        End If

                        unitResultTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        rowCount = unitResultTable.Rows.Count

                        If rowCount > 0 Then
                            For rowIndex = 0 To rowCount - 1

                                If Val(unitResultTable.Rows(rowIndex).Item(1)) >= 3.84 And unitResultTable.Rows(rowIndex).Item(2) > 0 Then

                                    unitLineText = Nothing
                                    unitLineText = Trim(CStr(InvokeTextFunction(EnvironmentProbe.GetString(-354037125), unitTable.Rows(unitIndex - 1).Item(1)))) & EnvironmentProbe.GetString(-354084397)

                                    unitLineText &= Trim(CStr(InvokeTextFunction(EnvironmentProbe.GetString(-354037125), unitResultTable.Rows(rowIndex).Item(0)))) & EnvironmentProbe.GetString(-354084397)
                                    ' This branch applies only the cap and Math.Round, without the
                                    ' half-up step, so 4.5 is written as 4 here but as 5 in the
                                    ' other layout.
                                    If Int(Math.Round(Val(unitResultTable.Rows(rowIndex).Item(1)))) > 999 Then
                                        score = 999
                                    Else
                                        score = Int(Math.Round(Val(unitResultTable.Rows(rowIndex).Item(1))))
                                    End If

                                    unitLineText &= Trim(Str(score))
                                    writer.WriteLine(unitLineText)

                                    unitRow = lessico_unita.NewRow()
                                    unitRow.Item(EnvironmentProbe.GetString(-354114589)) = Trim(CStr(InvokeTextFunction(EnvironmentProbe.GetString(-354037125), unitResultTable.Rows(rowIndex).Item(0))))
                                    lessico_unita.Rows.Add(unitRow)
                                End If
                            Next
                        Else
                            Exit For
                        End If
                    Next
                End Using
                MessageBox.Show(AppUtilities.Messages(1709))
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
            AppUtilities.BulkCopyValue(lessico_unita, EnvironmentProbe.GetString(-354416787))
        End If

        ' The second export starts only after the first file and its bulk copy have finished.
        fileName = EnvironmentProbe.GetString(-353996046)
        fileName &= EnvironmentProbe.GetString(-354415362)
        listDialog = New SaveFileDialog()
        listDialog.FileName = fileName
        listDialog.Filter = EnvironmentProbe.GetString(-354415487)
        listDialog.Title = EnvironmentProbe.GetString(-354415458)
        listDialog.InitialDirectory = AppUtilities.DataFolderPath

        If listDialog.ShowDialog() <> System.Windows.Forms.DialogResult.OK Or listDialog.FileName = String.Empty Then Exit Sub

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354415435)
        listTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        rowCount = listTable.Rows.Count

        Try
            AppUtilities.DeleteFileIfExists(listDialog.FileName)
            ' No encoding is given, so StreamWriter writes UTF-8 without a byte-order mark, unlike
            ' the first file. Each query row adds one trimmed line from column 0.
            Using writer As New StreamWriter(listDialog.FileName, True)

                For rowIndex = 0 To rowCount - 1
                    writer.WriteLine(Trim(CStr(InvokeTextFunction(EnvironmentProbe.GetString(-354037125), listTable.Rows(rowIndex).Item(0)))))
                Next
            End Using
            MessageBox.Show(AppUtilities.Messages(1709))

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Reloads texts and sets LastErrorCode to 2222 before closing the form.
    ''' </summary>
    Private Sub ResetAndClose()
        LoadTexts()
        AppUtilities.LastErrorCode = 2222
        Me.Close()
    End Sub

    ''' <summary>
    ''' Uses reflection to call a public static member of the Strings module, named by functionName,
    ''' with value as its single argument, and returns the result as Object; callers convert it with
    ''' CStr and Trim.
    ''' </summary>
    Private Shared Function InvokeTextFunction(ByVal functionName As String, ByVal value As Object) As Object
        Return GetType(Strings).InvokeMember(functionName, Reflection.BindingFlags.InvokeMethod Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static, Nothing, Nothing, New Object() {value})
    End Function

End Class
