' Fills and lays out the form's report grids from queries that are assembled by joining
' EnvironmentProbe.dgh fragments with values held in AppUtilities, then sizes each grid's columns
' as percentages of the grid width. RefreshGrids picks one of three layouts from AppUtilities
' state. BuildDistributionReport runs preparatory statements, fills a grid with a computed column
' and then derives per-item percentages into _dataSource and _footerText. LoadSummaryGrid fills
' DataGridView1 and puts ComboBox7 back at Left 1. All three write AppUtilities.CommandText before
' each query and reuse the form fields _rowIndex and _pointIndex as loop counters.
Imports System.Math

Partial Public NotInheritable Class ExportForm
    Inherits Form

    ''' <summary>
    ''' Chooses among three layouts. When StateCounts(15) is 1, DataGridView1 and DataGridView8 are
    ''' filled. Otherwise StateNames(49) selects between a Labels(3) query family and a
    ''' Fields(1)/Fields(2) family, and each family fills DataGridView6 and DataGridView7. Within
    ''' each family, StateNames(50) picks which fragment set is used.
    ''' </summary>
    Private Sub RefreshGrids()
        Dim yearTable As DataTable
        Dim summaryTable As DataTable
        Dim detailTable As DataTable
        Dim showSummary As Boolean

        Cursor.Current = Cursors.WaitCursor

        ' DataSource must be cleared before Rows.Clear, because clearing the rows of a data-bound
        ' DataGridView throws InvalidOperationException.
        Me.DataGridView6.DataSource = Nothing
        Me.DataGridView6.Rows.Clear()

        Me.DataGridView7.DataSource = Nothing
        Me.DataGridView7.Rows.Clear()

        ' Only the exact value 1 selects the summary layout; 0, 2 or any other count falls through
        ' to the two-grid branches.
        showSummary = (AppUtilities.StateCounts(15) = 1)
        If showSummary = True Then
            ' With this StateNames(49) value, the summary layout binds one query to DataGridView1
            ' and leaves DataGridView8 unbound. Any other value runs two fixed queries, one for
            ' each grid.
            If AppUtilities.StateNames(49) = EnvironmentProbe.dgh(-353978182) Then
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353528613) + AppUtilities.Labels(2) + EnvironmentProbe.dgh(-353527811) + AppUtilities.Labels(3) + EnvironmentProbe.dgh(-353527936)
                yearTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Me.DataGridView1.DataSource = yearTable
            Else
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353528032)
                summaryTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Me.DataGridView1.DataSource = summaryTable

                AppUtilities.CommandText = EnvironmentProbe.dgh(-353528183)
                detailTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Me.DataGridView8.DataSource = detailTable
            End If

            ' Both grids get the same width, so the percentage splits below give matching columns.
            ' For example, a width of 400 gives columns of 260 and 100, and the remaining 40 is
            ' left for the row header.
            Me.DataGridView1.Width = _columnWidths(1)
            Me.DataGridView8.Width = _columnWidths(1)

            ' DataGridView8 is only sized when it was refilled in this call. In the other case it
            ' is hidden afterwards instead.
            If AppUtilities.StateNames(49) <> EnvironmentProbe.dgh(-353978182) Then
                Me.DataGridView8.Columns(0).Width = Me.DataGridView8.Width * 65 / 100
                Me.DataGridView8.Columns(1).Width = Me.DataGridView8.Width * 25 / 100

                Me.DataGridView8.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                Me.DataGridView8.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End If

            Me.DataGridView1.Columns(0).Width = Me.DataGridView1.Width * 65 / 100
            Me.DataGridView1.Columns(1).Width = Me.DataGridView1.Width * 25 / 100

            Me.DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            Me.DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            Me.DataGridView1.Refresh()
            Me.DataGridView8.Refresh()

            If AppUtilities.StateNames(49) = EnvironmentProbe.dgh(-353978182) Then
                Me.DataGridView8.Visible = False
            End If
        ElseIf AppUtilities.StateNames(49) = EnvironmentProbe.dgh(-353978182) Then
            If AppUtilities.StateNames(50) = EnvironmentProbe.dgh(-353966340) Then
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353528196) + AppUtilities.Labels(3) + EnvironmentProbe.dgh(-353528279) + AppUtilities.Labels(3) + EnvironmentProbe.dgh(-353527322) + AppUtilities.Labels(3) + EnvironmentProbe.dgh(-353527535) + AppUtilities.Labels(3) + EnvironmentProbe.dgh(-353527490)
                Dim part1 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' Every table in both non-summary branches passes through Statistics.StripQuotes
                ' before it is bound.
                Call Statistics.StripQuotes(part1)
                Me.DataGridView6.DataSource = part1

                AppUtilities.CommandText = EnvironmentProbe.dgh(-353528196) + AppUtilities.Labels(3) + EnvironmentProbe.dgh(-353528279) + AppUtilities.Labels(3) + EnvironmentProbe.dgh(-353527322) + AppUtilities.Labels(3) + EnvironmentProbe.dgh(-353527570) + AppUtilities.Labels(3) + EnvironmentProbe.dgh(-353527660)
                Dim part2 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Call Statistics.StripQuotes(part2)
                Me.DataGridView7.DataSource = part2
            Else
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353528196) + AppUtilities.Labels(3) + EnvironmentProbe.dgh(-353527621) + AppUtilities.Labels(3) + EnvironmentProbe.dgh(-353527703) + AppUtilities.Labels(3) + EnvironmentProbe.dgh(-353526875) + AppUtilities.Labels(3) + EnvironmentProbe.dgh(-353526974)
                Dim part1 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Call Statistics.StripQuotes(part1)
                Me.DataGridView6.DataSource = part1


                AppUtilities.CommandText = EnvironmentProbe.dgh(-353528196) + AppUtilities.Labels(3) + EnvironmentProbe.dgh(-353527621) + AppUtilities.Labels(3) + EnvironmentProbe.dgh(-353527703) + AppUtilities.Labels(3) + EnvironmentProbe.dgh(-353526925) + AppUtilities.Labels(3) + EnvironmentProbe.dgh(-353527016)
                Dim part2 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Call Statistics.StripQuotes(part2)
                Me.DataGridView7.DataSource = part2
            End If

            ' Runs after both grids are bound, because a DataGridView generates its columns only
            ' once a DataSource is set.
            Call SizeGridColumns()
        Else
            ' Mirrors the Labels branch, except that the first query uses Fields(1) and the second
            ' uses Fields(2) in every slot. The two grids therefore show results for different
            ' fields.
            If AppUtilities.StateNames(50) = EnvironmentProbe.dgh(-353966340) Then
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353528196) + AppUtilities.Fields(1) + EnvironmentProbe.dgh(-353528279) + AppUtilities.Fields(1) + EnvironmentProbe.dgh(-353527322) + AppUtilities.Fields(1) + EnvironmentProbe.dgh(-353527535) + AppUtilities.Fields(1) + EnvironmentProbe.dgh(-353527095)
                Dim part1 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Call Statistics.StripQuotes(part1)
                Me.DataGridView6.DataSource = part1

                AppUtilities.CommandText = EnvironmentProbe.dgh(-353528196) + AppUtilities.Fields(2) + EnvironmentProbe.dgh(-353528279) + AppUtilities.Fields(2) + EnvironmentProbe.dgh(-353527322) + AppUtilities.Fields(2) + EnvironmentProbe.dgh(-353527535) + AppUtilities.Fields(2) + EnvironmentProbe.dgh(-353527490)
                Dim part2 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Call Statistics.StripQuotes(part2)
                Me.DataGridView7.DataSource = part2
            Else
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353528196) + AppUtilities.Fields(1) + EnvironmentProbe.dgh(-353527621) + AppUtilities.Fields(1) + EnvironmentProbe.dgh(-353527703) + AppUtilities.Fields(1) + EnvironmentProbe.dgh(-353527046) + AppUtilities.Fields(1) + EnvironmentProbe.dgh(-353526974)
                Dim part1 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Call Statistics.StripQuotes(part1)
                Me.DataGridView6.DataSource = part1


                AppUtilities.CommandText = EnvironmentProbe.dgh(-353528196) + AppUtilities.Fields(2) + EnvironmentProbe.dgh(-353527621) + AppUtilities.Fields(2) + EnvironmentProbe.dgh(-353527703) + AppUtilities.Fields(2) + EnvironmentProbe.dgh(-353527136) + AppUtilities.Fields(2) + EnvironmentProbe.dgh(-353526974)
                Dim part2 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Call Statistics.StripQuotes(part2)
                Me.DataGridView7.DataSource = part2
            End If

            Call SizeGridColumns()
        End If

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Has two paths selected by RedValue. When RedValue is not 1, it runs statements chosen by
    ''' SortColumn and TopMargin, loads item names, fills DataGridView7 with a computed column and
    ''' DataGridView6 with a summary, then jumps ahead. When RedValue is 1, it fills DataGridView6
    ''' with a table that has an added complement-probability column. Both paths end at
    ''' ComputeFrequencies, which sets _dataSource, _footerText and the label layout.
    ''' </summary>
    Private Sub BuildDistributionReport()
        Dim keyText As String
        Dim grid As DataGridView
        Dim observedValue As Double
        Dim resultValue As Double
        Dim distributionTable As DataTable
        Dim summaryTable As DataTable
        Dim percentages() As Double
        Dim exponent As Double
        Dim piValue As Double
        ' Holds indices 0 to 500, so a name query that returns more than 501 rows raises
        ' IndexOutOfRangeException in the loop below.
        Dim itemNames(500) As String

        Me.ComboBox7.Visible = True

        Call AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353935004))

        ' Str puts a leading space before non-negative numbers, and Trim removes it. For example,
        ' 7 becomes " 7" and then "7".
        keyText = Trim(Str(AppUtilities.StateCounts(16)))


        ' Within each SortColumn block, TopMargin selects the statement. If TopMargin is outside 1
        ' to 4, CommandText keeps whatever it last held, and ExecuteNonQuery runs that text again.
        If AppUtilities.RedValue <> 1 Then
            If AppUtilities.SortColumn = 1 Then
                ' This case also embeds ComboBox7's item count twice, with LTrim removing the
                ' leading space that Str adds. TopMargin 3 builds the same statement as TopMargin
                ' 1 with an empty ExcludedNames(1).
                If AppUtilities.TopMargin = 1 And AppUtilities.ExcludedNames(1) <> String.Empty Then AppUtilities.CommandText = EnvironmentProbe.dgh(-353527219) + LTrim(Str(Me.ComboBox7.Items.Count)) + EnvironmentProbe.dgh(-353527255) + LTrim(Str(Me.ComboBox7.Items.Count)) + EnvironmentProbe.dgh(-353526443) + Trim(keyText) + EnvironmentProbe.dgh(-353526433)
                If AppUtilities.TopMargin = 1 And AppUtilities.ExcludedNames(1) = String.Empty Then AppUtilities.CommandText = EnvironmentProbe.dgh(-353526507) + Trim(keyText) + EnvironmentProbe.dgh(-353526692)
                If AppUtilities.TopMargin = 2 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-353526770) + Trim(keyText) + EnvironmentProbe.dgh(-353525937)
                If AppUtilities.TopMargin = 3 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-353526507) + Trim(keyText) + EnvironmentProbe.dgh(-353526692)
                If AppUtilities.TopMargin = 4 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-353526002) + Trim(keyText) + EnvironmentProbe.dgh(-353526433)
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If

            If AppUtilities.SortColumn = 2 Then
                ' The prefix stays in keyText for the rest of this path, including where keyText
                ' later indexes percentages. SortColumn 1 and SortColumn 2 are tested
                ' independently, and any other value runs no statement.
                keyText = EnvironmentProbe.dgh(-354032587) + keyText
                If AppUtilities.TopMargin = 1 And AppUtilities.ExcludedNames(1) <> String.Empty Then AppUtilities.CommandText = EnvironmentProbe.dgh(-353526178) + Trim(keyText) + EnvironmentProbe.dgh(-353533533)
                If AppUtilities.TopMargin = 1 And AppUtilities.ExcludedNames(1) = String.Empty Then AppUtilities.CommandText = EnvironmentProbe.dgh(-353533606) + Trim(keyText) + EnvironmentProbe.dgh(-353533761)
                If AppUtilities.TopMargin = 2 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-353533846) + Trim(keyText) + EnvironmentProbe.dgh(-353533119)
                If AppUtilities.TopMargin = 3 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-353533606) + Trim(keyText) + EnvironmentProbe.dgh(-353533761)
                If AppUtilities.TopMargin = 4 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-353526178) + Trim(keyText) + EnvironmentProbe.dgh(-353533533)
                Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If

            ' The names are read by row position from the column that the dgh fragment names.
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353533183)
            Dim itemTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            For Me._rowIndex = 0 To itemTable.Rows.Count - 1
                itemNames(Me._rowIndex) = itemTable.Rows(Me._rowIndex).Item(EnvironmentProbe.dgh(-354079288))
            Next
        End If

        ' Any failure in this block is shown in a message box, and control still continues to
        ' ComputeFrequencies.
        If AppUtilities.RedValue <> 1 Then
            Try
                ' Val reads the leading number and ignores the rest: "12abc" gives 12 and an empty
                ' box gives 0. The number is joined into the query through &.
                Dim comboValue As Double = Val(Me.ComboBox7.Text)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353533127) & comboValue & EnvironmentProbe.dgh(-353533284)
                distributionTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                ' A column added with only a name is a String column, so the computed values are
                ' stored as text. It must end up at index 2, which means the query must return
                ' exactly two columns.
                distributionTable.Columns.Add(EnvironmentProbe.dgh(-354152279))
                piValue = 3.14159265358979
                For Me._rowIndex = 0 To distributionTable.Rows.Count - 1
                    Dim cellValue As Single = distributionTable.Rows(Me._rowIndex).Item(1)
                    observedValue = 0
                    observedValue = cellValue
                    ' Evaluates to minus half the square of the observed value. For example, 1
                    ' gives -0.5 and 2 gives -2.
                    exponent = observedValue ^ 2 * -1 / 2

                    ' Computes e raised to the exponent, multiplied by 2.15 and divided by 2π,
                    ' then passes it through Format and back to Double. For example, a value of 1
                    ' gives 0.6065 × 2.15 / 6.2832 ≈ 0.2075, and a value of 0 gives ≈ 0.3422.
                    resultValue = Format((1 / (2 * piValue) * Exp(exponent) * 2.15), EnvironmentProbe.dgh(-354025613))

                    distributionTable.Rows(Me._rowIndex).Item(2) = resultValue
                Next

                Me.DataGridView7.DataSource = distributionTable
                ' The grid stays hidden while its columns are sized and is shown again once they
                ' are done.
                Me.DataGridView7.Visible = False

                ' The three columns take 90% of the width. For example, a width of 500 gives 250,
                ' 100 and 100.
                Me.DataGridView7.Columns(0).Width = Me.DataGridView7.Width * 50 / 100
                Me.DataGridView7.Columns(1).Width = Me.DataGridView7.Width * 20 / 100
                Me.DataGridView7.Columns(2).Width = Me.DataGridView7.Width * 20 / 100

                Me.DataGridView7.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.DataGridView7.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                Me.DataGridView7.Columns(1).DefaultCellStyle.Format = EnvironmentProbe.dgh(-354025613)
                Me.DataGridView7.Columns(2).DefaultCellStyle.Format = EnvironmentProbe.dgh(-354025613)

                Me.DataGridView7.Refresh()

                Me.DataGridView7.Visible = True

                ' set up DataGridView6
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353533362)
                summaryTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                Me.DataGridView6.DataSource = summaryTable
                Me.DataGridView6.Visible = False

                ' With SortColumn 2, DataGridView6 takes its width from _columnWidths(4) and
                ' DataGridView7 moves to _columnWidths(5). Otherwise the current width is split
                ' 60/25/15, so 400 becomes 240, 100 and 60.
                If AppUtilities.SortColumn = 2 Then
                    Me.DataGridView6.Width = _columnWidths(4)
                    Me.DataGridView6.Columns(0).Width = Me.DataGridView6.Width * 50 / 100
                    Me.DataGridView6.Columns(1).Width = Me.DataGridView6.Width * 20 / 100
                    Me.DataGridView6.Columns(2).Width = Me.DataGridView6.Width * 20 / 100
                    Me.DataGridView7.Left = _columnWidths(5)
                Else
                    Me.DataGridView6.Columns(0).Width = Me.DataGridView6.Width * 60 / 100
                    Me.DataGridView6.Columns(1).Width = Me.DataGridView6.Width * 25 / 100
                    Me.DataGridView6.Columns(2).Width = Me.DataGridView6.Width * 15 / 100
                End If

                Me.DataGridView6.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Me.DataGridView6.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                Me.DataGridView6.Columns(2).DefaultCellStyle.Format = EnvironmentProbe.dgh(-354025613)
                Me.DataGridView7.Refresh()

                Me.DataGridView6.Visible = True
                Me.DataGridView7.Visible = True
            Catch exc As Exception
                MessageBox.Show(exc.Message)
            End Try

            ' Skips the RedValue = 1 section, so both paths meet at ComputeFrequencies.
            GoTo ComputeFrequencies
        End If

        ' keyText is rebuilt from the box text: " 12 " becomes 12, then " 12", then "12". A
        ' fractional entry such as "2.5" stays "2.5" in keyText, while keyNumber rounds it to 2. A
        ' value outside the Short range raises OverflowException on the next line.
        keyText = LTrim(Str(Val(Trim(Me.ComboBox7.Text))))
        Dim keyNumber As Short = Val(keyText)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353532537) & keyText & EnvironmentProbe.dgh(-353532486) & keyNumber & EnvironmentProbe.dgh(-353532698)
        Dim dictionaryTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        ' SetOrdinal(4) places the new column fifth, so the query must return at least four
        ' columns. Any columns beyond the fourth shift one place right.
        dictionaryTable.Columns.Add(EnvironmentProbe.dgh(-354152279)).SetOrdinal(4)

        observedValue = 0
        For Me._rowIndex = 0 To dictionaryTable.Rows.Count - 1
            observedValue = dictionaryTable.Rows(Me._rowIndex).Item(3)
            resultValue = Finance.CumulativeProbability(1, observedValue)

            ' The stored value is the complement of the CumulativeProbability result. For example, 0.95 is
            ' stored as 0.05.
            resultValue = 1 - resultValue
            ' The column's value is the formatted text of the complement. For example, a
            ' cumulative result of 0.975 is stored as the formatted 0.025.
            dictionaryTable.Rows(Me._rowIndex).Item(4) = Format(resultValue, EnvironmentProbe.dgh(-354025613))
        Next

        ' Errors during binding and layout are discarded without a message, unlike in the
        ' distribution block, and the grid may be left partly formatted.
        Try
            Me.DataGridView6.DataSource = dictionaryTable
            Me.DataGridView7.Visible = False

            ' The fixed width of 580 gives column 0 a width of 232 and each of the other four a
            ' width of 81, for a total of 556.
            Me.DataGridView6.Width = 580

            grid = Me.DataGridView6
            With grid
                .RowHeadersVisible = False
                .Columns(0).HeaderCell.Value = AppUtilities.Messages(664)
                .Columns(1).HeaderCell.Value = EnvironmentProbe.dgh(-353520305)
                .Columns(2).HeaderCell.Value = EnvironmentProbe.dgh(-353520292)
                .Columns(3).HeaderCell.Value = EnvironmentProbe.dgh(-353520287)
                .Columns(4).HeaderCell.Value = EnvironmentProbe.dgh(-354152279)
                .RowHeadersVisible = True
            End With

            grid = Nothing

            With Me.DataGridView6
                .Columns(0).Width = Me.DataGridView6.Width * 40 / 100
                .Columns(1).Width = Me.DataGridView6.Width * 14 / 100
                .Columns(2).Width = Me.DataGridView6.Width * 14 / 100
                .Columns(3).Width = Me.DataGridView6.Width * 14 / 100
                .Columns(4).Width = Me.DataGridView6.Width * 14 / 100

                .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns(3).DefaultCellStyle.Format = EnvironmentProbe.dgh(-354025613)
                .Columns(4).DefaultCellStyle.Format = EnvironmentProbe.dgh(-354025613)
            End With

            Me.DataGridView6.Visible = True
        Catch
        End Try

' Both paths reach this label. percentages gets indices 0 to FileIndex, one slot for each item
' value that the frequency query may return in column 0.
ComputeFrequencies:

        ' Determine frequencies
        ReDim percentages(AppUtilities.FileIndex)

        ' RedValue 1 uses one command whatever SortColumn is. In the other cases TopMargin chooses
        ' the command, and with SortColumn not 1, TopMargin 1 and 3 share a command. A TopMargin
        ' outside 1 to 4 reuses the previous CommandText.
        If AppUtilities.RedValue = 1 And AppUtilities.SortColumn = 1 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354287406)

        If AppUtilities.RedValue = 1 And AppUtilities.SortColumn <> 1 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354287406)

        If AppUtilities.RedValue <> 1 And AppUtilities.SortColumn = 1 Then
            If AppUtilities.TopMargin = 1 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354287525)
            If AppUtilities.TopMargin = 2 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354286686)
            If AppUtilities.TopMargin = 3 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-353937855)
            If AppUtilities.TopMargin = 4 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354286856)
        End If

        If AppUtilities.RedValue <> 1 And AppUtilities.SortColumn <> 1 Then
            If AppUtilities.TopMargin = 1 Or AppUtilities.TopMargin = 3 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354286132)
            If AppUtilities.TopMargin = 2 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354286319)
            If AppUtilities.TopMargin = 4 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354286475)
        End If

        Dim frequencyTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim totalCount As Integer
        ' Adds column 1 of the first FileIndex rows, so the query must return at least that many
        ' rows. Rows it returns beyond FileIndex are ignored.
        For Me._rowIndex = 1 To AppUtilities.FileIndex
            totalCount = totalCount + Val(frequencyTable.Rows(Me._rowIndex - 1).Item(1))
        Next

        Dim itemCount As Integer = 0

        ' Column 0 of each row gives the slot in percentages, so its value must lie between 0 and
        ' FileIndex. Counts of 3 and 1 give a total of 4, which yields 75 and 25. Because / is
        ' floating division, a total of 0 yields NaN or Infinity rather than an exception.
        For Me._pointIndex = 1 To AppUtilities.FileIndex
            itemCount = Val(frequencyTable.Rows(Me._pointIndex - 1).Item(1))
            percentages(Val(frequencyTable.Rows(Me._pointIndex - 1).Item(0))) = Format((itemCount / totalCount * 100!), EnvironmentProbe.dgh(-354028890))
        Next

        ' keyText is converted to the array index, so "3" reads percentages(3). RedValue 2 uses
        ' Messages(785) in the caption and any other value uses Messages(316). A second format
        ' string shapes the percentage.
        If AppUtilities.RedValue = 2 Then
            _dataSource = EnvironmentProbe.dgh(-353524931) + Format(percentages(keyText), EnvironmentProbe.dgh(-354028962)) + EnvironmentProbe.dgh(-353532750) + Trim(UCase(AppUtilities.Messages(785))) + EnvironmentProbe.dgh(-354033111)
        Else
            _dataSource = EnvironmentProbe.dgh(-353524931) + Format(percentages(keyText), EnvironmentProbe.dgh(-354028962)) + EnvironmentProbe.dgh(-353532750) + Trim(UCase(AppUtilities.Messages(316))) + EnvironmentProbe.dgh(-354033111)
        End If

        Me.ComboBox7.ForeColor = Color.Blue

        _footerText = UCase(AppUtilities.Messages(246))
        Me.Label78.ForeColor = Color.Blue

        ' These positions are fixed, with the picture above and the label and combo box on a
        ' shared line at Top 40.
        Me.PictureBox9.Top = 10
        Me.PictureBox9.Left = 1

        Me.Label78.Top = 40
        Me.Label78.Left = 1

        Me.ComboBox7.Top = 40
        ' Left is measured from 1, the value LoadSummaryGrid resets it to, so ComboBox7 sits its
        ' width plus 10 to the right of that position on every call.
        Me.ComboBox7.Left = 1 + Me.ComboBox7.Width + 10

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Sets up the correlation view. It sets the tooltip, _dataSource and _footerText, hides
    ''' ComboBox7 and DataGridView8, and binds a three-column query to DataGridView1 with its own
    ''' header texts. It also resets ComboBox7.Left to 1 and hides Button8.
    ''' </summary>
    Private Sub LoadSummaryGrid()
        Dim correlationTable As DataTable

        Me.ToolTip1.SetToolTip(Me.DataGridView1, AppUtilities.Messages(1403) & EnvironmentProbe.dgh(-353532860))

        Cursor.Current = Cursors.WaitCursor

        _dataSource = UCase(AppUtilities.Messages(1480)) & EnvironmentProbe.dgh(-353509531)

        _footerText = AppUtilities.Messages(1446) & EnvironmentProbe.dgh(-354188158) & AppUtilities.Messages(946)

        Me.ComboBox7.ForeColor = Color.Blue
        Me.PictureBox9.ForeColor = Color.Blue

        Me.ComboBox7.Visible = False

        AppUtilities.CommandText = EnvironmentProbe.dgh(-353532830)
        correlationTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Me.DataGridView1.DataSource = correlationTable
        ' DataGridView1 stays hidden while its headers and columns are set, and is shown again at
        ' the end.
        Me.DataGridView1.Visible = False
        Me.DataGridView8.Visible = False

        With Me.DataGridView1
            .RowHeadersVisible = False
            .Columns(0).HeaderCell.Value = EnvironmentProbe.dgh(-353532887)
            .Columns(1).HeaderCell.Value = EnvironmentProbe.dgh(-353532866)
            .Columns(2).HeaderCell.Value = EnvironmentProbe.dgh(-354033304)
            .RowHeadersVisible = True
        End With

        ' The three columns take 80% of the width. For example, a width of 500 gives 150, 150 and
        ' 100.
        Me.DataGridView1.Columns(0).Width = Me.DataGridView1.Width * 30 / 100
        Me.DataGridView1.Columns(1).Width = Me.DataGridView1.Width * 30 / 100
        Me.DataGridView1.Columns(2).Width = Me.DataGridView1.Width * 20 / 100

        Me.DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.DataGridView1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Only column 0 gets the shared format string. Column 2 keeps the default alignment and
        ' format.
        Me.DataGridView1.Columns(0).DefaultCellStyle.Format = EnvironmentProbe.dgh(-354025613)

        Me.DataGridView1.Visible = True

        Me.ComboBox7.Left = 1
        Me.Button8.Visible = False
    End Sub
End Class
