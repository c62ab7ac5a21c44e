Partial Friend NotInheritable Class ChartForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When LevelIndex is 3 this builds and shows the per-text statistics. Any other level computes
    ''' pairwise similarity scores and opens the chart dialog.
    ''' </summary>
    Private Sub RunAnalysis(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' z is the counter of most loops in the build block, and some steps read the value it
        ' keeps after a loop ends, so reuse it with care. When a For loop finishes normally, z
        ' holds one step past its upper bound. The name/value list below depends on this.
        Dim z As Integer
        ' fat is reassigned just before each RunConditionalUpdate or TableExists call. Its value
        ' only matters at the call that immediately follows the assignment.
        Dim fat As String
        ' LevelIndex 3 leads to the per-text statistics grid. Every other value falls through to
        ' the similarity path in the Else branch.
        If AppUtilities.LevelIndex = 3 Then
            ' The wait cursor set here stays in place until the display steps near the end of this
            ' branch reset it to Default.
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Dim textCount As Integer = 0
            fat = EnvironmentProbe.dgh(-354062544)
            ' The whole build block runs only when TableExists reports false for this name. On
            ' later runs the build is skipped, and the query, rename and styling steps after the
            ' block run on their own.
            If Not AppUtilities.TableExists(fat) Then
                z = 0
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354133418)
                ' The first result set. Only columns 0 to 2 of each row are read, so the query
                ' must return at least three columns.
                Dim no As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' Rows from two queries are merged here, taking the first three columns of each.
                ' Columns added by name alone are String-typed.
                Dim motif As New DataTable
                motif.Columns.Add(EnvironmentProbe.dgh(-354053789))
                motif.Columns.Add(EnvironmentProbe.dgh(-354053769))
                motif.Columns.Add(EnvironmentProbe.dgh(-354083895))
                For z = 0 To no.Rows.Count - 1
                    Dim motifr As DataRow = motif.NewRow
                    motifr(EnvironmentProbe.dgh(-354053789)) = no.Rows(z)(0)
                    motifr(EnvironmentProbe.dgh(-354053769)) = no.Rows(z)(1)
                    motifr(EnvironmentProbe.dgh(-354083895)) = no.Rows(z)(2)
                    motif.Rows.Add(motifr)
                Next
                ' The second result set is appended after the first, so motif holds the rows of
                ' the first query and then the rows of the second.
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354133494)
                Dim no1 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                For z = 0 To no1.Rows.Count - 1
                    Dim motifr1 As DataRow = motif.NewRow
                    motifr1(EnvironmentProbe.dgh(-354053789)) = no1.Rows(z)(0)
                    motifr1(EnvironmentProbe.dgh(-354053769)) = no1.Rows(z)(1)
                    motifr1(EnvironmentProbe.dgh(-354083895)) = no1.Rows(z)(2)
                    motif.Rows.Add(motifr1)
                Next
                ' motif is passed to Statistics.FillWorkTable and then disposed at once. Nothing
                ' later in this method reads it.
                Statistics.FillWorkTable(motif)
                motif.Dispose()
                fat = EnvironmentProbe.dgh(-354062544)
                ' Each RunConditionalUpdate here is followed by fixed statements that run in the
                ' order written.
                AppUtilities.RunConditionalUpdate(fat)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354132532)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354132595)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354132693)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                fat = EnvironmentProbe.dgh(-354067934)
                AppUtilities.RunConditionalUpdate(fat)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354132909)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)


                ' semeion gets one row per text id. Its columns are String-typed, so the integers
                ' and doubles assigned below are converted when they are stored.
                Dim semeion As New DataTable
                semeion.Columns.Add(EnvironmentProbe.dgh(-354032785))
                semeion.Columns.Add(EnvironmentProbe.dgh(-354132024))
                semeion.Columns.Add(EnvironmentProbe.dgh(-354132002))
                semeion.Columns.Add(EnvironmentProbe.dgh(-354131988))
                semeion.Columns.Add(EnvironmentProbe.dgh(-354131983))
                semeion.Columns.Add(EnvironmentProbe.dgh(-354029601))
                ' FileSizeBytes is zeroed before CountRows receives it, so the numerator of the
                ' score below is whatever CountRows leaves there and not an earlier value.
                AppUtilities.FileSizeBytes = 0
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354132096)
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                ' textCount is zeroed before TryExecuteScalarInt runs. If that call leaves it at
                ' 0, the arrays below hold only index 0 and the row loop over ids 1 to textCount
                ' does not run.
                textCount = 0
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354061164)
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, textCount)

                ' VB array bounds are upper bounds, so each array has textCount + 1 slots, indexed
                ' 0 to textCount. A text id above textCount in any query below throws.
                Dim semeionanytext(textCount) As Integer
                Dim contextlemma(textCount) As Integer
                Dim textintex(textCount) As Integer

                AppUtilities.CommandText = EnvironmentProbe.dgh(-354132037)
                Dim ano As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' Column 0 is the text id used as the array index, columns 1 and 2 are compared,
                ' and column 3 is the amount added.
                For z = 0 To ano.Rows.Count - 1
                    ' Only rows whose columns 1 and 2 are equal add to semeionanytext. Every row
                    ' adds to contextlemma, so contextlemma is never below semeionanytext when
                    ' column 3 is non-negative.
                    If ano.Rows(z)(1) = ano.Rows(z)(2) Then semeionanytext(ano.Rows(z)(0)) += ano.Rows(z)(3)
                    contextlemma(ano.Rows(z)(0)) += ano.Rows(z)(3)
                Next
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354132192)
                Dim ano1 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                For z = 0 To ano1.Rows.Count - 1
                    ' The same accumulation runs over the second query, so both totals cover the
                    ' union of the two result sets.
                    If ano1.Rows(z)(1) = ano1.Rows(z)(2) Then semeionanytext(ano1.Rows(z)(0)) += ano1.Rows(z)(3)
                    contextlemma(ano1.Rows(z)(0)) += ano1.Rows(z)(3)
                Next

                AppUtilities.CommandText = EnvironmentProbe.dgh(-354132342)
                Dim vano As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                For z = 0 To vano.Rows.Count - 1
                    ' textintex counts rows per text id, one per row, across both queries, rather
                    ' than summing a column.
                    textintex(vano.Rows(z)(0)) += 1
                Next

                AppUtilities.CommandText = EnvironmentProbe.dgh(-354132379)
                Dim valueano As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                For z = 0 To valueano.Rows.Count - 1
                    textintex(valueano.Rows(z)(0)) += 1
                Next

                ' Rows are emitted for ids 1 to textCount even when a text has no counts, so every
                ' text appears once.
                For z = 1 To textCount

                    Dim semr As DataRow = semeion.NewRow()
                    semr(EnvironmentProbe.dgh(-354032785)) = z
                    semr(EnvironmentProbe.dgh(-354132024)) = semeionanytext(z)
                    semr(EnvironmentProbe.dgh(-354132002)) = contextlemma(z)
                    If semeionanytext(z) > 0 Then
                        ' Score is semeionanytext times the natural log of FileSizeBytes over
                        ' textintex. For example, 3 * Log(1000 / 10) = 3 * 4.605, about 13.82.
                        ' When textintex equals FileSizeBytes the score is 0. Texts whose
                        ' semeionanytext is 0 take the Else branch and score 0.
                        semr(EnvironmentProbe.dgh(-354131988)) = semeionanytext(z) * Math.Log((AppUtilities.FileSizeBytes / textintex(z)))
                        ' textintex is stored only when the text has a nonzero semeionanytext
                        ' total.
                        semr(EnvironmentProbe.dgh(-354131983)) = textintex(z)
                    Else

                        semr(EnvironmentProbe.dgh(-354131988)) = 0
                        semr(EnvironmentProbe.dgh(-354131983)) = 0

                    End If
                    semr(EnvironmentProbe.dgh(-354029601)) = 0
                    semeion.Rows.Add(semr)
                Next

                ' The destination name is the same one passed to RunConditionalUpdate just before
                ' the semeion rows were built.
                AppUtilities.BulkCopyValue(semeion, EnvironmentProbe.dgh(-354067934))

                fat = EnvironmentProbe.dgh(-354068448)
                AppUtilities.RunConditionalUpdate(fat)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354132418)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                fat = EnvironmentProbe.dgh(-354067934)
                AppUtilities.RunConditionalUpdate(fat)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354139876)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                fat = EnvironmentProbe.dgh(-354066998)
                AppUtilities.RunConditionalUpdate(fat)
                fat = EnvironmentProbe.dgh(-354140067)
                AppUtilities.RunConditionalUpdate(fat)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354140049)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = EnvironmentProbe.dgh(-354098197)
                ' FileSizeBytes is reused here for a new count. From this point it sizes the name
                ' array and the label loop, and it no longer holds the numerator used in the
                ' score.
                AppUtilities.FileSizeBytes = 0
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                fat = EnvironmentProbe.dgh(-354067903)
                AppUtilities.RunConditionalUpdate(fat)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354140105)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                ' The array has FileSizeBytes + 1 slots. Slot 0 is never filled, because names are
                ' stored from index 1 so they line up with the 1-based label numbers.
                Dim textNames(CInt(AppUtilities.FileSizeBytes)) As String
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354139242)
                Dim nameTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                For z = 0 To nameTable.Rows.Count - 1
                    ' Row z goes to slot z + 1. If nameTable returns more rows than the count
                    ' above, this line throws.
                    textNames(z + 1) = nameTable.Rows(z)(0)
                Next

                Dim textList As New DataTable
                textList.Columns.Add(EnvironmentProbe.dgh(-354139418))
                textList.Columns.Add(EnvironmentProbe.dgh(-354029601))
                Dim prefix As String = String.Empty
                ' The leading string depends on the digit count of z. It uses two tiers when there
                ' are fewer than 100 texts and three tiers otherwise. Numbers from 1000 upward get
                ' no leading string.
                For z = 1 To CInt(AppUtilities.FileSizeBytes)
                    ' With 50 texts, z = 7 gets the two-tier leading string and z = 42 gets none.
                    ' With 150 texts, z = 7 gets the three-tier string, z = 42 the two-tier one
                    ' and z = 142 none.
                    If AppUtilities.FileSizeBytes < 100 Then
                        If z < 10 Then
                            ' Str puts a leading space before a positive number, for example
                            ' Str(7) is " 7". Trim removes it, and Format with an empty format
                            ' string leaves the text as it is.
                            prefix = EnvironmentProbe.dgh(-354053509) + Format(Trim(Str(z)), String.Empty)
                        Else
                            prefix = Format(Trim(Str(z)), String.Empty)
                        End If
                    Else
                        If z < 10 Then
                            prefix = EnvironmentProbe.dgh(-354139403) + Format(Trim(Str(z)), String.Empty)
                        ElseIf z >= 10 And z < 100 Then
                            prefix = EnvironmentProbe.dgh(-354053509) + Format(Trim(Str(z)), String.Empty)
                        ElseIf z >= 100 Then
                            prefix = Format(Trim(Str(z)), String.Empty)
                        End If
                    End If
                    Dim listRow As DataRow = textList.NewRow()
                    ' The label is the padded number, a fixed separator and the upper-cased,
                    ' trimmed text name, in that order.
                    listRow(EnvironmentProbe.dgh(-354139418)) = prefix + EnvironmentProbe.dgh(-354029368) + UCase(Trim(textNames(z)))
                    ' This column is zero-based, one less than the displayed number in the label.
                    listRow(EnvironmentProbe.dgh(-354029601)) = z - 1
                    textList.Rows.Add(listRow)
                Next
                ' The destination matches the name passed to RunConditionalUpdate earlier, before
                ' FileSizeBytes was recounted.
                AppUtilities.BulkCopyValue(textList, EnvironmentProbe.dgh(-354140067))

                fat = EnvironmentProbe.dgh(-354040462)
                AppUtilities.RunConditionalUpdate(fat)

                AppUtilities.CommandText = EnvironmentProbe.dgh(-354139394)
                ' balance drives both the statement text built here and the column layout of
                ' contextn. Its row order decides the pair order in the grid.
                Dim balance As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Dim simor As String = EnvironmentProbe.dgh(-354067317)
                ' With three balance rows, this loop covers rows 0 and 1, and z is 2 when it
                ' exits. The next step then writes row 2 with the closing text.
                For z = 0 To balance.Rows.Count - 2
                    ' Str(z) keeps its leading space inside the built text, so the numbers appear
                    ' as " 0", " 1" and so on.
                    simor &= EnvironmentProbe.dgh(-354077902) + Trim(balance.Rows(z)(0)) + EnvironmentProbe.dgh(-354139583) + Str(z) + EnvironmentProbe.dgh(-354139552)

                Next

                simor &= EnvironmentProbe.dgh(-354077902) + Trim(balance.Rows(z)(0)) + EnvironmentProbe.dgh(-354139583) + Str(z) + EnvironmentProbe.dgh(-354139535)

                fat = EnvironmentProbe.dgh(-354067947)
                AppUtilities.RunConditionalUpdate(fat)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354139647)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                ' The statement text includes values from balance rows, so it changes with the
                ' data.
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354025770) + EnvironmentProbe.dgh(-354040462) + simor
                ' The middle piece is the same name used for RunConditionalUpdate before the list
                ' was built and later as the bulk-copy destination for contextn.
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                fat = EnvironmentProbe.dgh(-354068779)
                AppUtilities.RunConditionalUpdate(fat)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354138652)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                Dim contextn As New DataTable

                ' yatr keeps the trimmed names so that later steps can address the name columns by
                ' the same text they were created with.
                Dim yatr(balance.Rows.Count - 1) As String
                For z = 0 To balance.Rows.Count - 1
                    ' Each balance row adds a name column and a value column. DataTable column
                    ' names must be unique, ignoring case, so a repeated name in balance makes
                    ' Columns.Add throw.
                    contextn.Columns.Add(Trim(balance.Rows(z)(0)))
                    ' The value column name embeds Str(z + 1) with its leading space. Later
                    ' lookups build the name the same way so that it matches exactly.
                    contextn.Columns.Add(EnvironmentProbe.dgh(-354138936) + Str(z + 1) + EnvironmentProbe.dgh(-354117844))
                    yatr(z) = Trim(balance.Rows(z)(0))
                Next

                ' This runs the same command as balance. The fill loop pairs semeiont row
                ' positions with yatr entries, so both results need the same row count and order.
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354139394)
                Dim semeiont As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                ' The table at this point has one name column and one value column per balance
                ' row.
                Dim apoyo(semeiont.Rows.Count - 1) As String
                ' Odi is the upper bound of the second dimension, so each text can hold 5001
                ' entries. A per-text result longer than that throws, even though only 50 are
                ' copied out.
                Dim Odi As Integer = 5000

                Dim xaxa(semeiont.Rows.Count - 1, Odi) As String
                Dim xaxavalue(semeiont.Rows.Count - 1, Odi) As Double

                For z = 0 To semeiont.Rows.Count - 1
                    apoyo(z) = semeiont.Rows(z)(0)
                    ' Each text gets its own query, built by placing the text's value from column
                    ' 0 between two fixed pieces.
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354138915) + apoyo(z) + EnvironmentProbe.dgh(-354138989)
                    Dim iellipsis As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    For _columnIndex = 0 To iellipsis.Rows.Count - 1
                        ' StrReverse stores the characters of column 0 in reverse order, so "abc"
                        ' becomes "cba".
                        xaxa(z, _columnIndex) = StrReverse(iellipsis.Rows(_columnIndex)(0))
                        ' The value in column 1 is converted to Double as it is stored. A
                        ' non-numeric value throws here.
                        xaxavalue(z, _columnIndex) = iellipsis.Rows(_columnIndex)(1)
                    Next
                Next

                ' Only the first 50 entries of each text are copied. Texts with fewer results
                ' leave the remaining cells Nothing or 0.
                For z = 0 To 49
                    Dim contextnr2 As DataRow = contextn.NewRow
                    For _columnIndex = 0 To semeiont.Rows.Count - 1
                        ' Cells are addressed by column name through yatr and the rebuilt value
                        ' name, not by position.
                        contextnr2(yatr(_columnIndex)) = xaxa(_columnIndex, z)
                        contextnr2(EnvironmentProbe.dgh(-354138936) + Str(_columnIndex + 1) + EnvironmentProbe.dgh(-354117844)) = xaxavalue(_columnIndex, z)
                    Next
                    contextn.Rows.Add(contextnr2)
                Next

                ' After the bulk copy, contextn is not used again. Its 50 rows are what the grid
                ' later shows, through the queries below.
                AppUtilities.BulkCopyValue(contextn, EnvironmentProbe.dgh(-354040462))

                fat = EnvironmentProbe.dgh(-354062544)
                AppUtilities.RunConditionalUpdate(fat)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354138954)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354139109)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354138153)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                fat = EnvironmentProbe.dgh(-354068431)
                AppUtilities.RunConditionalUpdate(fat)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354138262)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354138344)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354138423)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                fat = EnvironmentProbe.dgh(-354140067)
                AppUtilities.RunConditionalUpdate(fat)

                ' These four format entries are added only when the build block runs, so a later
                ' run that skips the build does not add them again.
                FormatBox.Items.Add(UCase(ButtonCaptions(7)))
                FormatBox.Items.Add(UCase(ButtonCaptions(10)))
                FormatBox.Items.Add(AppUtilities.Messages(1309))
                FormatBox.Items.Add(UCase(ButtonCaptions(11)))

                fat = EnvironmentProbe.dgh(-354060321)
                AppUtilities.RunConditionalUpdate(fat)

                ' ConnectFailureCode becomes 99 only after a full build. The display steps that
                ' follow set it back to 0 on every pass through this branch.
                AppUtilities.ConnectFailureCode = 99

            End If

            AppUtilities.CommandText = EnvironmentProbe.dgh(-354138529)
            ' The returned table is discarded. Only the effect of running the query matters.
            AppUtilities.FillDataTable(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354118737)
            ' puff is the table that is renamed and then bound to the grid.
            Dim puff As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            AppUtilities.CommandText = EnvironmentProbe.dgh(-354138589)
            Dim common As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            ' Each row of common maps an existing column name (column 0) to a display name (column
            ' 1). Columns that match no row keep their names.
            For _rowIndex = 0 To common.Rows.Count - 1
                For _columnIndex = 0 To puff.Columns.Count - 1
                    ' ColumnName is compared with an Object cell through late binding, so the cell
                    ' value is converted to a string for the comparison.
                    If puff.Columns(_columnIndex).ColumnName = common.Rows(_rowIndex)(0) Then
                        puff.Columns(_columnIndex).ColumnName = common.Rows(_rowIndex)(1)
                    End If
                Next
            Next
            ' index numbers the matched columns in column order. With three matching columns, they
            ' are renamed with 1, 2 and 3 after the fixed text.
            Dim index As Integer = 1
            ' Columns whose first five characters match are renumbered from 1 in column order. Str
            ' again adds a leading space to the number.
            For _rowIndex = 0 To puff.Columns.Count - 1
                ' The test looks only at the first five characters of the current name, so names
                ' longer than five characters match on that prefix.
                If Microsoft.VisualBasic.Left(puff.Columns(_rowIndex).ColumnName, 5) = EnvironmentProbe.dgh(-354118817) Then
                    puff.Columns(_rowIndex).ColumnName = EnvironmentProbe.dgh(-354137623) + Str(index)
                    index += 1
                End If
            Next

            DataGrid.Dock = DockStyle.Fill
            HelpBrowser.Visible = False
            ' DataSource is cleared first because DataGridView does not allow Rows.Clear while the
            ' grid is bound to a data source.
            DataGrid.DataSource = Nothing
            DataGrid.Rows.Clear()

            DataGrid.DataSource = puff

            ' Odd positions are the value columns of each name/value pair, and even positions are
            ' the name columns. This assumes puff keeps that alternating layout.
            For _rowIndex = 0 To DataGrid.Columns.Count - 1
                If IsOdd(_rowIndex) Then
                    DataGrid.Columns(_rowIndex).DefaultCellStyle.Format = EnvironmentProbe.dgh(-354025613)
                    DataGrid.Columns(_rowIndex).DefaultCellStyle.BackColor = System.Drawing.Color.LightGray
                    DataGrid.Columns(_rowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    ' Value columns are 70 pixels wide with light gray cells. Name columns are 180
                    ' pixels, and their color depends on IsAnimated.
                    DataGrid.Columns(_rowIndex).Width = 70
                Else
                    ' IsAnimated only switches the name columns between white and light yellow.
                    ' The value columns are styled the same either way.
                    If AppUtilities.IsAnimated Then
                        DataGrid.Columns(_rowIndex).DefaultCellStyle.BackColor = System.Drawing.Color.White
                    Else
                        DataGrid.Columns(_rowIndex).DefaultCellStyle.BackColor = System.Drawing.Color.LightYellow
                    End If

                    DataGrid.Columns(_rowIndex).Width = 180

                End If
            Next

            Dim lemno As DataGridViewColumn
            ' Header clicks are turned off for every column, so the rows stay in the order the
            ' query returned them.
            For Each lemno In DataGrid.Columns
                lemno.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            ' Both charts are hidden and the grid and margin panel are shown. AdjustLayout then
            ' runs with this form as sender, after the grid has become visible.
            SecondaryChart.Visible = False
            PrimaryChart.Visible = False
            DataGrid.Refresh()

            DataGrid.Visible = True
            DataGrid.Refresh()

            MarginPanel.Show()
            MarginPanel.Visible = True
            MarginPanel.Refresh()

            DragButton.Enabled = False
            AdjustLayout(Me, New System.EventArgs)

            'shading (background color) for the contextlemma with zero values      
            For _rowIndex = 0 To DataGrid.RowCount - 1
                For _columnIndex = 0 To DataGrid.Columns.Count - 1
                    If IsOdd(_columnIndex) Then
                        ' The cell value is compared with 0.0. A matching cell gets the same fore
                        ' and back color, so the zero blends into the gray background.
                        If DataGrid.Rows(_rowIndex).Cells(_columnIndex).Value = Convert.ToDouble(0) Then
                            DataGrid.Rows(_rowIndex).Cells(_columnIndex).Style = New DataGridViewCellStyle() With {
                            .ForeColor = System.Drawing.Color.LightGray,
                            .BackColor = System.Drawing.Color.LightGray
                             }
                        End If
                    End If
                Next
            Next
            DataGrid.Refresh()
            ' The cursor is restored only after the styling loops have finished, not when the grid
            ' first appears.
            Cursor.Current = System.Windows.Forms.Cursors.Default
            AppUtilities.ConnectFailureCode = 0
            AppUtilities.FileIndex = 0

            ' ugi is 1 when the table named below exists. The sort entries are added only when it
            ' exists and InputLength is 0.
            Dim ugi As Short = 0
            fat = EnvironmentProbe.dgh(-354062544)
            If AppUtilities.TableExists(fat) = True Then ugi = 1
            If AppUtilities.InputLength = 0 And ugi = 1 Then
                ' The guard stops repeated runs from appending the five entries again once the box
                ' already holds six or more.
                If SortBox.Items.Count < 6 Then
                    SortBox.Items.Add(UCase(ButtonCaptions(3)))
                    SortBox.Items.Add(UCase(ButtonCaptions(12)))
                    SortBox.Items.Add(UCase(ButtonCaptions(4)))
                    SortBox.Items.Add(UCase(ButtonCaptions(5)))
                    SortBox.Items.Add(UCase(ButtonCaptions(6)))
                End If
            End If

        Else
            ' The shorter message, without Labels(3), is used when Labels(1) is empty.
            If AppUtilities.Labels(1) = String.Empty Then
                ' LastError is assembled from fixed text, the upper-cased DomainName and the
                ' Labels entries.
                AppUtilities.LastError = EnvironmentProbe.dgh(-354029760) + UCase(AppUtilities.DomainName) + EnvironmentProbe.dgh(-354137601) + AppUtilities.Labels(4)
            Else
                AppUtilities.LastError = EnvironmentProbe.dgh(-354029760) + UCase(AppUtilities.DomainName) + EnvironmentProbe.dgh(-354029097) + AppUtilities.Labels(3) + EnvironmentProbe.dgh(-354137601) + AppUtilities.Labels(4)
            End If

            ' The wait dialog hides its title and its five option controls and shows the status
            ' text and picture. Show is modeless, and the Refresh call paints it before the
            ' database work starts.
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            My.Forms.WaitDialog().Text = AppUtilities.Messages(1068)
            My.Forms.WaitDialog().GetTitleLabel().Visible = False
            My.Forms.WaitDialog().GetStatusLabel().Text = UCase(AppUtilities.Messages(219))
            My.Forms.WaitDialog().GetStatusLabel().Visible = True
            My.Forms.WaitDialog().GetOptionControl1().Visible = False
            My.Forms.WaitDialog().GetOptionControl2().Visible = False
            My.Forms.WaitDialog().GetOptionControl3().Visible = False
            My.Forms.WaitDialog().GetOptionControl4().Visible = False
            My.Forms.WaitDialog().GetOptionControl5().Visible = False
            My.Forms.WaitDialog().GetWaitPicture().Visible = True
            My.Forms.WaitDialog().Show()
            My.Forms.WaitDialog().Refresh()
            fat = EnvironmentProbe.dgh(-354041672)
            AppUtilities.RunConditionalUpdate(fat)
            ' LevelIndex 1 uses one statement, and every other level that reaches this branch uses
            ' the other.
            If AppUtilities.LevelIndex = 1 Then
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354137699)
            Else
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354137885)
            End If
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' Labels(4) is placed between two fixed pieces, so the statement's target value
            ' changes with the current selection.
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354137149) + AppUtilities.Labels(4) + EnvironmentProbe.dgh(-354061197)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            fat = EnvironmentProbe.dgh(-354068052)
            AppUtilities.RunConditionalUpdate(fat)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354137103)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354137284) + AppUtilities.Labels(4) + EnvironmentProbe.dgh(-354061197)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            fat = EnvironmentProbe.dgh(-354070435)
            AppUtilities.RunConditionalUpdate(fat)
            ' Level 4 uses its own statement here, and all other levels share the alternative.
            If AppUtilities.LevelIndex = 4 Then
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354137361)
            Else
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354137584)
            End If
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' Fill opens AppUtilities.Connection if it is closed and closes it again afterwards.
            ' It leaves an already open connection open.
            Dim eirony As New SqlClient.SqlDataAdapter(EnvironmentProbe.dgh(-354136641), AppUtilities.Connection)
            ' Each row of mrr is one text, and arithmoslek is the number of texts compared. With
            ' no rows, both pairing loops below do nothing.
            Dim mrr As New DataTable
            eirony.Fill(mrr)
            Dim arithmoslek As Integer = mrr.Rows.Count
            ' apr is 1-based, and apr(0) is never set. Each id read from the fourth column is then
            ' used as an index into plotarisma, pli, synn and the shared matrices. An id above the
            ' bound of any of those arrays throws.
            Dim apr(arithmoslek) As Integer
            ' plotarisma is square with arithmoslek + 1 slots per side and is filled only in the
            ' Else branch.
            Dim plotarisma(arithmoslek, arithmoslek) As Double
            For _rowIndex = 0 To arithmoslek - 1
                apr(_rowIndex + 1) = mrr.Rows(_rowIndex)(3)
            Next

            fat = EnvironmentProbe.dgh(-354136725)
            AppUtilities.RunConditionalUpdate(fat)

            AppUtilities.CommandText = EnvironmentProbe.dgh(-354136831)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' The first two characters of the selected entry decide between the inline computation
            ' and Statistics.LoadWeightMatrix.
            If Microsoft.VisualBasic.Left(SortBox.Text, 2) = EnvironmentProbe.dgh(-354080643) Then
                ' TotalBytes is zeroed before ExecuteScalarInt runs. The number it holds
                ' afterwards bounds the feature loops as featureCount.
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354080762)
                AppUtilities.TotalBytes = 0
                AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
                Dim featureCount As Integer = CInt(AppUtilities.TotalBytes)
                ' maxTextId is the largest id in apr, so synn and pli can be indexed directly by
                ' id. For ids 2, 5 and 9, both are sized 0 to 9.
                Dim maxTextId As Integer = 0
                For _rowIndex = 1 To arithmoslek
                    If apr(_rowIndex) > maxTextId Then maxTextId = apr(_rowIndex)
                Next
                Dim synn(maxTextId) As Double
                Dim pli(maxTextId, maxTextId) As Double
                For _rowIndex = 1 To arithmoslek
                    For _columnIndex = 1 To featureCount
                        ' Only positive weights add to a text's sum of squares. Weights 2, -1 and
                        ' 3 give 4 + 9 = 13.
                        If AppUtilities.WeightMatrix(apr(_rowIndex), _columnIndex) > 0 Then synn(apr(_rowIndex)) = synn(apr(_rowIndex)) + AppUtilities.WeightMatrix(apr(_rowIndex), _columnIndex) ^ 2
                    Next
                Next

                ' This walks only pairs with j > i. Each pair gets the sum of products of their
                ' ScoreMatrix entries, counting only features where both entries are positive.
                ' Scores (1, 0, 2) and (3, 4, 5) give 1*3 + 2*5 = 13. The diagonal is never set
                ' and stays 0.
                For _rowIndex = 1 To arithmoslek
                    For _columnIndex = _rowIndex + 1 To arithmoslek
                        For _columnIndex2 = 1 To featureCount
                            If AppUtilities.ScoreMatrix(apr(_rowIndex), _columnIndex2) > 0 And AppUtilities.ScoreMatrix(apr(_columnIndex), _columnIndex2) > 0 Then pli(apr(_rowIndex), apr(_columnIndex)) = pli(apr(_rowIndex), apr(_columnIndex)) + AppUtilities.ScoreMatrix(apr(_rowIndex), _columnIndex2) * AppUtilities.ScoreMatrix(apr(_columnIndex), _columnIndex2)
                        Next
                    Next
                Next

                ' The column types are resolved by name through Type.GetType. The two id columns
                ' share one type and the score column uses another.
                Dim kukla As New DataTable
                kukla.Columns.Add(EnvironmentProbe.dgh(-354134558), System.Type.GetType(EnvironmentProbe.dgh(-354075031)))
                kukla.Columns.Add(EnvironmentProbe.dgh(-354134538), System.Type.GetType(EnvironmentProbe.dgh(-354075031)))
                kukla.Columns.Add(EnvironmentProbe.dgh(-354025857), System.Type.GetType(EnvironmentProbe.dgh(-354075104)))
                Dim kutar As DataRow
                For _rowIndex = 1 To arithmoslek
                    For _columnIndex = 1 To arithmoslek
                        ' This copies the upper triangle into the lower before reading. Every pair
                        ' with a positive score is therefore written twice, once in each
                        ' direction.
                        pli(apr(_columnIndex), apr(_rowIndex)) = pli(apr(_rowIndex), apr(_columnIndex))

                        ' Only positive scores become rows. Pairs with no shared positive feature,
                        ' and each text paired with itself, produce no row.
                        If pli(apr(_rowIndex), apr(_columnIndex)) > 0 Then
                            kutar = kukla.NewRow
                            kutar(EnvironmentProbe.dgh(-354134558)) = apr(_rowIndex)
                            kutar(EnvironmentProbe.dgh(-354134538)) = apr(_columnIndex)
                            kutar(EnvironmentProbe.dgh(-354025857)) = pli(apr(_rowIndex), apr(_columnIndex))
                            kukla.Rows.Add(kutar)
                        End If
                    Next
                Next
                ' Both branches write rows of the same three-column shape into this destination,
                ' whose name was passed to RunConditionalUpdate before the scoring began.
                AppUtilities.BulkCopyValue(kukla, EnvironmentProbe.dgh(-354136725))


            Else
                ' uye starts at 0 and pancosadj at Nothing when they are passed to
                ' LoadWeightMatrix with plotarisma.
                Dim uye As Single
                Dim pancosadj As Object
                ' LoadWeightMatrix fills plotarisma in place. Its contents are indexed by text id, like pli.
                Statistics.LoadWeightMatrix(UCase(SortBox.Text), uye, pancosadj, plotarisma)
                ' planaction mirrors the kukla layout, so the bulk copy target receives the same
                ' columns whichever branch ran.
                Dim planaction As New DataTable
                planaction.Columns.Add(EnvironmentProbe.dgh(-354134558), System.Type.GetType(EnvironmentProbe.dgh(-354075031)))
                planaction.Columns.Add(EnvironmentProbe.dgh(-354134538), System.Type.GetType(EnvironmentProbe.dgh(-354075031)))
                planaction.Columns.Add(EnvironmentProbe.dgh(-354025857), System.Type.GetType(EnvironmentProbe.dgh(-354075104)))
                For _rowIndex = 1 To arithmoslek
                    ' No mirroring is done here. Both halves and the diagonal are read exactly as
                    ' LoadWeightMatrix left them, so a positive diagonal entry produces a
                    ' self-pair row.
                    For _columnIndex = 1 To arithmoslek
                        ' Only positive entries from LoadWeightMatrix are stored. Zero and negative
                        ' similarities produce no row.
                        If plotarisma(apr(_rowIndex), apr(_columnIndex)) > 0 Then
                            Dim chyurr As DataRow = planaction.NewRow
                            chyurr(EnvironmentProbe.dgh(-354134558)) = apr(_rowIndex)
                            chyurr(EnvironmentProbe.dgh(-354134538)) = apr(_columnIndex)
                            chyurr(EnvironmentProbe.dgh(-354025857)) = plotarisma(apr(_rowIndex), apr(_columnIndex))
                            planaction.Rows.Add(chyurr)
                        End If
                    Next
                Next

                AppUtilities.BulkCopyValue(planaction, EnvironmentProbe.dgh(-354136725))

            End If

            ' The wait dialog is closed before MainForm5 opens modally, so only one of the two is
            ' on screen.
            My.Forms.WaitDialog().Close()

            ' StateCodes 17 and 19 hold 12 only while MainForm5 is open. ShowDialog blocks until
            ' that form closes, and then both are set back to 0.
            AppUtilities.StateCodes(17) = 12
            AppUtilities.StateCodes(19) = 12
            My.Forms.MainForm5.ShowDialog()
            ' EndIndex is set to 3 only after the modal form returns.
            AppUtilities.EndIndex = 3

            AppUtilities.StateCodes(17) = 0
            AppUtilities.StateCodes(19) = 0

            ' The same four names used above are passed again, in reverse order of their first
            ' use.
            fat = EnvironmentProbe.dgh(-354070435)
            AppUtilities.RunConditionalUpdate(fat)

            fat = EnvironmentProbe.dgh(-354068052)
            AppUtilities.RunConditionalUpdate(fat)

            fat = EnvironmentProbe.dgh(-354041672)
            AppUtilities.RunConditionalUpdate(fat)

            fat = EnvironmentProbe.dgh(-354136725)
            AppUtilities.RunConditionalUpdate(fat)

        End If
    End Sub

End Class
