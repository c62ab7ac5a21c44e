Imports Microsoft.VisualBasic.CompilerServices

Partial Friend NotInheritable Class ChartForm3
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds two commands by placing the trimmed ColumnBox and PageSizeBox text between fixed
    ''' fragments, then executes them one after the other. Nothing runs when the two boxes hold the
    ''' same trimmed text, or when GreenValue is not 0.
    ''' </summary>
    Private Sub QueueNewPair()

        ' The comparison is made after Trim, so "ab " and " ab" count as the same pair and the
        ' method returns.
        If Trim(ColumnBox.Text) = Trim(PageSizeBox.Text) Then Exit Sub

        If AppUtilities.GreenValue = 0 Then
            ' These two updates run before the two commands that embed the box text.
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354060321))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354041315))
            ' CommandText is a shared field on AppUtilities. It is overwritten before each
            ' execute, so after the method it holds the second command.
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354107273) & Trim(ColumnBox.Text) & EnvironmentProbe.dgh(-354037834) & Trim(PageSizeBox.Text) & EnvironmentProbe.dgh(-354107335)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)


            ' The prefix and middle fragment are the same as in the first command; only the
            ' closing fragment differs, so both commands carry the same pair.
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354107273) & Trim(ColumnBox.Text) & EnvironmentProbe.dgh(-354037834) & Trim(PageSizeBox.Text) & EnvironmentProbe.dgh(-354106388)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If

    End Sub

    ''' <summary>
    ''' Setting Handled stops the control's default handling of the event. The cast works only for
    ''' events that pass HandledMouseEventArgs, such as MouseWheel; any other MouseEventArgs makes
    ''' CType throw.
    ''' </summary>
    Private Sub SwallowMouseEvent(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        CType(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
    End Sub

    ''' <summary>
    ''' Dispatches on ThemeBox.Text to one of several loaders or exporters. It first disables three
    ''' input boxes and shows the wait cursor, and nothing in this method enables those boxes again.
    ''' </summary>
    Private Sub RunCompareCommand(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' Only a True IsTrialMode lets the method go on; otherwise it returns before any control
        ' is touched.
        If AppUtilities.IsTrialMode = False Then Exit Sub

        ZoomBox.Enabled = False
        ColumnBox.Enabled = False
        PageSizeBox.Enabled = False

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Select Case takes the first matching case. The last two cases compare against
        ' upper-cased Messages entries, so ThemeBox must hold the upper-case form to match them.
        Select Case ThemeBox.Text

            Case AppUtilities.Messages(263)
                ExportToFile()
            Case AppUtilities.Messages(968)
                BindGridData()
            Case UCase(AppUtilities.Messages(578))
                ' With BlueValue 1 the frozen-column table is loaded and both charts are hidden.
                ' Any other value calls ExportToFile2 and leaves the charts' visibility as it was.
                If AppUtilities.BlueValue = 1 Then
                    LoadFrozenColumnTable()
                    PrimaryChart.Visible = False
                    SecondaryChart.Visible = False
                Else
                    ExportToFile2()
                End If
            Case UCase(AppUtilities.Messages(322))

                ' With BlueValue 0 the frmimp dialog is filled and shown modally, and its outcome
                ' comes back through LastErrorCode. The code is set to 0 before showing, so a
                ' value left from an earlier run cannot be misread.
                If AppUtilities.BlueValue = 0 Then
                    AppUtilities.LastErrorCode = 0
                    My.Forms.frmimp.Text = EnvironmentProbe.dgh(-354105636) & UCase(AppUtilities.Messages(322))
                    My.Forms.frmimp.Label3.Text = EnvironmentProbe.dgh(-354106222) & UCase(AppUtilities.Messages(266)) & EnvironmentProbe.dgh(-354083468) & UCase(AppUtilities.Messages(1115)) & EnvironmentProbe.dgh(-354032587) & UCase(AppUtilities.Messages(266))
                    My.Forms.frmimp.Label5.Text = EnvironmentProbe.dgh(-354106222) & UCase(AppUtilities.Messages(801)) & EnvironmentProbe.dgh(-354083468) & UCase(AppUtilities.Messages(1115)) & EnvironmentProbe.dgh(-354032587) & UCase(AppUtilities.Messages(801))
                    My.Forms.frmimp.TextBox1.Text = UCase(AppUtilities.Messages(322))
                    My.Forms.frmimp.TextBox1.Visible = True
                    My.Forms.frmimp.Label5.Visible = True
                    My.Forms.frmimp.Label3.Visible = True
                    My.Forms.frmimp.TextBox4.Text = UCase(AppUtilities.Messages(266))
                    My.Forms.frmimp.TextBox3.Text = UCase(AppUtilities.Messages(801))
                    My.Forms.frmimp.TextBox2.Text = UCase(AppUtilities.Messages(1255))
                    My.Forms.frmimp.TextBox3.Visible = True
                    My.Forms.frmimp.TextBox4.Visible = True
                    My.Forms.frmimp.TextBox2.Visible = True
                    My.Forms.frmimp.TextBox8.Visible = False
                    My.Forms.frmimp.TextBox7.Visible = False
                    My.Forms.frmimp.TextBox6.Visible = False
                    ' ShowDialog blocks until frmimp closes, and LastErrorCode is read only after
                    ' that.
                    My.Forms.frmimp.ShowDialog()

                    ' Code 3 returns at once, so the charts keep their visibility and the cursor
                    ' is not reset here. Code 2 loads the table and falls through to hide the
                    ' charts. Any code other than 1, 2 or 3 skips all three blocks and still hides
                    ' both charts.
                    If AppUtilities.LastErrorCode = 3 Then
                        My.Forms.frmimp.Close()
                        AppUtilities.LastErrorCode = 0
                        Exit Sub
                    End If
                    If AppUtilities.LastErrorCode = 2 Then
                        LoadFrozenColumnTable()
                        My.Forms.frmimp.Close()
                        AppUtilities.LastErrorCode = 0
                    End If
                    ' Code 1 closes the dialog and clears the code before the export, then returns
                    ' without hiding the charts.
                    If AppUtilities.LastErrorCode = 1 Then
                        My.Forms.frmimp.Close()
                        AppUtilities.LastErrorCode = 0
                        ExportResultsToFile()
                        Exit Sub
                    End If
                Else
                    LoadFrozenColumnTable()
                End If
                PrimaryChart.Visible = False
                SecondaryChart.Visible = False

            ' Any other ThemeBox text returns here. By then the three boxes are already disabled
            ' and the wait cursor is set, and the cursor reset below is skipped.
            Case Else
                Exit Sub
        End Select

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Reads a word count, fills a 1-based word array and a square matrix of pair values, and turns
    ''' both into text with FormatDoubleMatrix. Fewer than 300 words are shown in the grid; 300 or
    ''' more are offered for saving to a file.
    ''' </summary>
    Private Sub ExportResultsToFile()

        Dim save_as As SaveFileDialog
        Dim wPAIR_DATA, ndoc As DataTable
        Dim iNr_of_words As Integer = 0
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim i As Integer
        Dim wVOCAB_MATRIX(,) As Double
        Dim wVOCAB_STR() As String
        Dim wVOCAB_DATA As DataTable
        Dim wMLC As String

        ' Only LevelIndex 4 and 1 set a query. For any other value, CommandText keeps whatever it
        ' last held.
        If AppUtilities.LevelIndex = 4 Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354105629)
        ElseIf AppUtilities.LevelIndex = 1 Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354061164)
        End If

        AppUtilities.FileSizeBytes = 0
        ' FileSizeBytes is set to 0 first, so 0 is the count used if the call leaves it unchanged.
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        iNr_of_words = CInt(AppUtilities.FileSizeBytes)

        ' ReDim with upper bound n gives slots 0 to n. Words go in slots 1 to n and slot 0 stays
        ' empty. For example, 3 words give wVOCAB_STR(0..3) and a 4×4 matrix.
        ReDim wVOCAB_STR(iNr_of_words)
        ReDim wVOCAB_MATRIX(iNr_of_words, iNr_of_words)

        If AppUtilities.LevelIndex = 4 Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354105706)
        ElseIf AppUtilities.LevelIndex = 1 Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354105779)
        End If

        wVOCAB_DATA = AppUtilities.FillDataTable(AppUtilities.CommandText)

        ' Row r goes into slot r+1, so the query may return at most as many rows as the count from
        ' the first query.
        For _rowIndex = 0 To wVOCAB_DATA.Rows.Count - 1
            wVOCAB_STR(_rowIndex + 1) = wVOCAB_DATA.Rows(_rowIndex)(0)
        Next

        If AppUtilities.LevelIndex = 4 Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354105735)
        ElseIf AppUtilities.LevelIndex = 1 Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354104988)
        End If

        wPAIR_DATA = AppUtilities.FillDataTable(AppUtilities.CommandText)

        ' Each pair row (i, j, value) is written to both [i,j] and [j,i], so the matrix is
        ' symmetric. For example, the row (2, 3, 0.5) sets both [2,3] and [3,2] to 0.5. Pairs that
        ' no row mentions stay 0, and i and j must lie in 0 to n.
        For _rowIndex = 0 To wPAIR_DATA.Rows.Count - 1
            wVOCAB_MATRIX(wPAIR_DATA.Rows(_rowIndex)(0), wPAIR_DATA.Rows(_rowIndex)(1)) = wPAIR_DATA.Rows(_rowIndex)(2)
            wVOCAB_MATRIX(wPAIR_DATA.Rows(_rowIndex)(1), wPAIR_DATA.Rows(_rowIndex)(0)) = wPAIR_DATA.Rows(_rowIndex)(2)
        Next

        wMLC = AppUtilities.FormatDoubleMatrix(wVOCAB_STR, wVOCAB_MATRIX)

        ' 299 words still go to the grid; 300 go to the save dialog instead.
        If iNr_of_words < 300 Then
            AdjustLayout(Me, New System.EventArgs())
            ndoc = New DataTable
            ' The DataTable created on the line above is replaced at once by the parsed table.
            ndoc = AppUtilities.ParseDelimitedTable(wMLC)

            ' The last parsed column is renamed and then removed by that new name, so it never
            ' reaches the grid. The first column gets a fixed header.
            ndoc.Columns(0).ColumnName = EnvironmentProbe.dgh(-354046326)
            ndoc.Columns(ndoc.Columns.Count - 1).ColumnName = EnvironmentProbe.dgh(-354105275)
            ndoc.Columns.Remove(EnvironmentProbe.dgh(-354105275))

            ' DataSource must be cleared before Rows.Clear, because Rows.Clear throws on a bound
            ' DataGridView.
            DataGrid.DataSource = Nothing

            DataGrid.Rows.Clear()

            ' The grid stays hidden while it is rebound and styled, and is shown again once the
            ' columns are set.
            DataGrid.Visible = False

            DataGrid.DataSource = ndoc

            DataGrid.Width = MarginPanel.Width

            'change dimension of the first column
            DataGrid.Columns(0).Width = 250

            'all other columns are aligned to the right
            For i = 1 To DataGrid.Columns.Count - 1
                ' Every column after the first holds numbers, so each is right-aligned and given
                ' the same display format.
                DataGrid.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                'decimals to be displayed
                DataGrid.Columns(i).DefaultCellStyle.Format = EnvironmentProbe.dgh(-354025613)

            Next

            'freeze the first column, while scrolling
            DataGrid.Columns(0).Frozen = True

            DataGrid.Visible = True

            'refresh the display
            DataGrid.Refresh()

            HelpBrowser.Visible = False

            MarginPanel.Visible = True

            PrimaryChart.Visible = False
            SecondaryChart.Visible = False

        Else

            ' At 300 words or more the text goes only to a file, and the grid is left as it was.
            save_as = New SaveFileDialog

            save_as.FileName = EnvironmentProbe.dgh(-354105260)

            save_as.Filter = EnvironmentProbe.dgh(-354105239)
            save_as.Title = EnvironmentProbe.dgh(-354084517)

            save_as.InitialDirectory = AppUtilities.DataFolderPath

            'if the user clicks OK button and the 'FileName' is not empty ...
            If save_as.ShowDialog() = DialogResult.OK And save_as.FileName <> String.Empty Then
                ' The existing file is deleted first, and then the whole matrix text is written in
                ' one call.
                Dim targetFile As String = save_as.FileName
                AppUtilities.DeleteFileIfExists(targetFile)
                System.IO.File.WriteAllText(save_as.FileName, wMLC)

                ' The cursor is reset on both the OK and the cancel paths. The grid branch above
                ' does not reset it.
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Else
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs setup commands for the word pair, loads the forms of each word, then walks the context
    ''' rows. In each row it marks where the forms occur, adds any scores, and sends the finished
    ''' HTML to HelpBrowser. Both parameters are ByRef, but the method only reads them.
    ''' </summary>
    Private Sub BuildHtmlReport(ByRef firstWord As String, ByRef secondWord As String)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim reportHtml, contextText As String
        Dim position As Integer
        Dim scoreText As String
        Dim lemmaIndex As Integer
        Dim firstWordTable, secondWordTable As DataTable
        Dim scoreIndex As Integer
        Dim firstKey, expectedLabel As String
        Dim contextTable As DataTable
        Dim rowCount As Integer
        Dim firstUpper, secondUpper As String
        Dim contextId As Integer
        Dim scoreTable As DataTable
        Dim secondKey As String = UCase(Trim(secondWord))

        ' The same four updates run again at the end of the method, and the last two also run
        ' after the setup commands.
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354069195))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354069012))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354105338))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354105328))

        ' The second word goes into the command trimmed and upper-cased.
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354105309) & secondKey & EnvironmentProbe.dgh(-354104437)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        firstKey = UCase(Trim(firstWord))
        expectedLabel = String.Empty

        Dim pairTitle As String
        Dim firstCount, secondCount As Integer
        Dim reportTitle As String

        ' For any LevelIndex other than 1 or 3, expectedLabel stays String.Empty, so the first
        ' branch then needs Labels(1) to be empty as well.
        If AppUtilities.LevelIndex = 1 Then
            expectedLabel = EnvironmentProbe.dgh(-354062089)
        End If

        If AppUtilities.LevelIndex = 3 Then
            expectedLabel = EnvironmentProbe.dgh(-354062642)
        End If

        ' Each branch runs one fixed command and then one that embeds firstKey. The first two
        ' branches share the same closing fragment.
        If AppUtilities.Labels(1) = expectedLabel Then
            If AppUtilities.Labels(2) = EnvironmentProbe.dgh(-354029095) Then
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354104398)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354104676) & firstKey & EnvironmentProbe.dgh(-354103886)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Else
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354104033)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354104200) & firstKey & EnvironmentProbe.dgh(-354103886)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
        Else
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354103532)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354103732) & firstKey & EnvironmentProbe.dgh(-354111086)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If

        AppUtilities.CommandText = EnvironmentProbe.dgh(-354111149)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354105338))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354105328))

        pairTitle = UCase(Trim(firstWord)) & EnvironmentProbe.dgh(-354029368) & UCase(Trim(secondWord))
        firstUpper = UCase(Trim(firstWord))
        secondUpper = UCase(Trim(secondWord))

        ' Both form tables use the same prefix and suffix, differing only in the word. Column 0 of
        ' each row is the form searched for later.
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354111333) & firstUpper & EnvironmentProbe.dgh(-354110522)
        firstWordTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354111333) & secondUpper & EnvironmentProbe.dgh(-354110522)
        secondWordTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        ' These counts set how many forms the marking loops try.
        firstCount = firstWordTable.Rows.Count
        secondCount = secondWordTable.Rows.Count

        reportTitle = pairTitle & EnvironmentProbe.dgh(-354110465)

        ' reportHtml is started before the Try, so the Finally block always assigns what has been
        ' built, even after an exception part-way through.
        reportHtml = String.Empty
        reportHtml &= EnvironmentProbe.dgh(-354110589)
        reportHtml &= EnvironmentProbe.dgh(-354110631)
        reportHtml &= EnvironmentProbe.dgh(-354110599)
        reportHtml &= EnvironmentProbe.dgh(-354110712)
        reportHtml &= EnvironmentProbe.dgh(-354110680)
        reportHtml &= EnvironmentProbe.dgh(-354110769)
        reportHtml &= EnvironmentProbe.dgh(-354110848)
        reportHtml &= EnvironmentProbe.dgh(-354110838)
        reportHtml = reportHtml & EnvironmentProbe.dgh(-354110821) & reportTitle & EnvironmentProbe.dgh(-354110905)

        Try
            ' Today and TimeOfDay are joined as text, so their format follows the current culture.
            reportHtml = reportHtml & EnvironmentProbe.dgh(-354110874) & Today & EnvironmentProbe.dgh(-354052025) & TimeOfDay
            reportHtml &= EnvironmentProbe.dgh(-354110956)
            reportHtml = reportHtml & EnvironmentProbe.dgh(-354110945) & UCase(firstUpper) & EnvironmentProbe.dgh(-354110080) & UCase(secondUpper) & EnvironmentProbe.dgh(-354110064)
            reportHtml &= EnvironmentProbe.dgh(-354110956)
            reportHtml &= EnvironmentProbe.dgh(-354110956)
            reportHtml &= New String("-"c, 80)
            reportHtml &= EnvironmentProbe.dgh(-354110956)

            AppUtilities.CommandText = EnvironmentProbe.dgh(-354110035)
            contextTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            rowCount = contextTable.Rows.Count

            ' The loop walks the rows of contextTable despite its name. VB evaluates the For limit
            ' once, so reassigning rowCount inside the loop does not change how many contexts are
            ' processed.
            For _columnIndex = 0 To rowCount - 1
                contextText = CStr(contextTable.Rows(_columnIndex)(EnvironmentProbe.dgh(-354110175)))
                reportHtml &= EnvironmentProbe.dgh(-354110956)

                Dim scoreCount As Integer

                ' The Strings member is chosen by name at run time. The copy-back array lets a
                ' ByRef change to the argument be written back into the row.
                For _columnIndex2 = 0 To firstCount - 1
                    Dim firstArgs As Object() = New Object() {firstWordTable.Rows(_columnIndex2)(0)}
                    Dim firstCopyBack As Boolean() = New Boolean() {True}
                    Dim firstMatch As Object = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.dgh(-354037125), firstArgs, Nothing, Nothing, firstCopyBack)
                    If firstCopyBack(0) Then firstWordTable.Rows(_columnIndex2)(0) = firstArgs(0)

                    ' Both the text and the form get the same fragment on each side, so only whole
                    ' tokens match, and CompareMethod.Binary makes the match case-sensitive
                    ' against the upper-cased text. Because both share the same leading fragment,
                    ' the match index equals the form's start in contextText. Only the first
                    ' occurrence of each form is marked.
                    position = InStr(1, EnvironmentProbe.dgh(-354032587) & UCase(contextText) & EnvironmentProbe.dgh(-354032587), EnvironmentProbe.dgh(-354032587) & firstMatch & EnvironmentProbe.dgh(-354032587), CompareMethod.Binary)
                    If position > 0 Then
                        ' The marked span takes the length of the row value. Each insertion
                        ' changes contextText, and later forms are searched in the marked text.
                        contextText = Strings.Left(contextText, position - 1) & EnvironmentProbe.dgh(-354110160) & Mid(contextText, position, Len(firstWordTable.Rows(_columnIndex2)(0))) & EnvironmentProbe.dgh(-354110256) & Mid(contextText, position + Len(firstWordTable.Rows(_columnIndex2)(0)))
                    End If
                Next

                For lemmaIndex = 0 To secondCount - 1
                    Dim secondArgs As Object() = New Object() {secondWordTable.Rows(lemmaIndex)(0)}
                    Dim secondCopyBack As Boolean() = New Boolean() {True}
                    Dim secondMatch As Object = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.dgh(-354037125), secondArgs, Nothing, Nothing, secondCopyBack)
                    If secondCopyBack(0) Then secondWordTable.Rows(lemmaIndex)(0) = secondArgs(0)

                    ' The second word's forms are searched in text that already carries the first
                    ' word's markers.
                    position = InStr(1, EnvironmentProbe.dgh(-354032587) & UCase(contextText) & EnvironmentProbe.dgh(-354032587), EnvironmentProbe.dgh(-354032587) & secondMatch & EnvironmentProbe.dgh(-354032587), CompareMethod.Binary)
                    If position > 0 Then
                        contextText = Strings.Left(contextText, position - 1) & EnvironmentProbe.dgh(-354110160) & Mid(contextText, position, Len(secondWordTable.Rows(lemmaIndex)(0))) & EnvironmentProbe.dgh(-354110256) & Mid(contextText, position + Len(secondWordTable.Rows(lemmaIndex)(0)))
                    End If
                Next

                AppUtilities.CleanText(contextText)

                ' The context id links the context row to its scores and also goes into the score
                ' text.
                contextId = CInt(contextTable.Rows(_columnIndex)(EnvironmentProbe.dgh(-354110238)))
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354110229) & contextId
                scoreTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                rowCount = scoreTable.Rows.Count

                AppUtilities.CommandText = EnvironmentProbe.dgh(-354110310)
                AppUtilities.TotalBytes = 0
                ' TotalBytes is reset first, so 0 is the count used if the call leaves it
                ' unchanged.
                AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
                scoreCount = CInt(AppUtilities.TotalBytes)

                scoreText = String.Empty
                ' The score block appears only when scoreCount is above 1. With 0 or 1, the
                ' context is shown without scores.
                If scoreCount > 1 Then
                    scoreText = EnvironmentProbe.dgh(-354110398)
                    If AppUtilities.TableExists(EnvironmentProbe.dgh(-354110357)) Then
                        scoreText = scoreText & EnvironmentProbe.dgh(-354110337) & Trim(Format(contextId, EnvironmentProbe.dgh(-354110426))) & EnvironmentProbe.dgh(-354110421)
                    End If
                    ' The limit is the row count of scoreTable, reassigned just above.
                    For scoreIndex = 0 To rowCount - 1
                        scoreText = scoreText & EnvironmentProbe.dgh(-354110406) & Trim(CStr(scoreTable.Rows(scoreIndex)(EnvironmentProbe.dgh(-354079288)))) & EnvironmentProbe.dgh(-354110421)
                    Next
                End If

                ' Each context adds its scores, a fragment, the marked text and another fragment,
                ' in that order.
                reportHtml &= scoreText
                reportHtml &= EnvironmentProbe.dgh(-354110956)
                reportHtml &= contextText
                reportHtml &= EnvironmentProbe.dgh(-354110956)
            Next

            reportHtml &= EnvironmentProbe.dgh(-354110956)
            reportHtml &= EnvironmentProbe.dgh(-354109480)
            reportHtml &= EnvironmentProbe.dgh(-354109464)

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            ' On an exception the message is shown and the cursor reset inside the Try is skipped.
            ' The partial HTML is still displayed.
            MessageBox.Show(ex.Message)
        Finally
            HelpBrowser.DocumentText = reportHtml
        End Try

        ' The cleanup updates run after the Try, so they also run when an exception has been
        ' caught.
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354069195))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354069012))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354105338))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354105328))
    End Sub

End Class
