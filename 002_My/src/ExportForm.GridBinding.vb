' Fills the form's grids and combo boxes from database queries and lays them out by fixed
' percentages of widths held in _columnWidths. Each method builds CommandText by splicing a form
' value between strings from dgh, runs it through FillDataTable and binds the resulting tables to
' d_grid_1 to d_grid_4 on a chosen page of mtb_main. The spliced value is Labels(4), a number
' parsed from mcb_word1, or a value read by ReadFirstLong. BindInitialData fills the word list and
' leaves mcb_word2 disabled, and MergeAndHighlightRows enables it and stacks three result sets in
' one grid. RefreshView drops the first tab page and picks one of three query layouts from
' GreenValue and StateCounts(15). The methods share CommandText, _rowIndex, _statusText and the
' tab selection, so each call overwrites what the previous one left there.
Imports AppUtilities
Imports EnvironmentProbe

Partial Public NotInheritable Class ExportForm
    Inherits Form

    ''' <summary>
    ''' Runs two queries filtered by Labels(4) for the two grids and one unfiltered query for the
    ''' mcb_word1 list, then positions controls and splits each grid's width among its columns.
    ''' mcb_word2 is shown but disabled here, and MergeAndHighlightRows is the method that enables
    ''' it.
    ''' </summary>
    Private Sub BindInitialData()
        mcb_word2.Visible = True
        mcb_word2.Enabled = False
        Dim x As String = Labels(4)
        Dim dt_parole1 As DataTable
        Dim dt_parole2 As DataTable
        Dim dt_temp As DataTable


        ' x is spliced between two fixed pieces, and the same x later becomes mcb_word1's text, so
        ' the grids and the combo box show the same current value.
        CommandText = dgh(-354082995) & x & dgh(-353523037)
        dt_parole1 = FillDataTable(CommandText)

        CommandText = dgh(-354083281) & x & dgh(-353522237)
        dt_parole2 = FillDataTable(CommandText)

        CommandText = dgh(-353522288)
        dt_temp = FillDataTable(CommandText)

        mcb_word1.Items.Clear()
        ' Only the first column of each row becomes a list item. An empty result leaves mcb_word1
        ' with no items, but its Text is still set below.
        For _rowIndex = 0 To dt_temp.Rows.Count - 1
            mcb_word1.Items.Add(dt_temp.Rows(_rowIndex).Item(0))
        Next
        mcb_word1.Text = Labels(4)
        _statusText = UCase(Messages(499))
        lbl_soggetto.Top = 13
        lbl_soggetto.Left = 2
        mcb_word1.Width = 150
        _footerText = Messages(1446)
        mcb_sort1.Top = mcb_word1.Top
        ' Places mcb_sort1 10 pixels right of mcb_word1 on the same row. With mcb_word1.Left at 20
        ' and its width forced to 150 above, mcb_sort1.Left becomes 180.
        mcb_sort1.Left = mcb_word1.Left + mcb_word1.Width + 10
        mcb_word1.Visible = True
        lbl_soggetto.Refresh()
        mcb_sort1.Refresh()
        mcb_word1.Refresh()
        mtb_main.SelectedIndex = 1
        ' Binding generates the columns that the next lines index, so d_grid_1 needs at least one
        ' column and d_grid_2 at least two, or the Columns lookups throw.
        d_grid_1.DataSource = dt_parole1
        d_grid_2.DataSource = dt_parole2
        d_grid_1.Columns(0).DefaultCellStyle.Format = dgh(-354025613)
        d_grid_2.Columns(1).DefaultCellStyle.Format = dgh(-354025613)
        d_grid_1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        d_grid_2.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        d_grid_1.Width = _columnWidths(3)
        d_grid_2.Width = _columnWidths(3)
        d_grid_2.Left = _columnWidths(1)
        ' Width times a percentage gives a Double that is converted to the Integer column width.
        ' With _columnWidths(3) at 333, column 0 gets 133.2, stored as 133, and column 1 gets
        ' 199.8, stored as 200. d_grid_2's columns take 70 and 20 percent, leaving a tenth
        ' unassigned.
        d_grid_1.Columns(0).Width = d_grid_1.Width * 40 / 100
        d_grid_1.Columns(1).Width = d_grid_1.Width * 60 / 100
        d_grid_2.Columns(0).Width = d_grid_2.Width * 70 / 100
        d_grid_2.Columns(1).Width = d_grid_2.Width * 20 / 100
        d_grid_1.Refresh()
        d_grid_2.Refresh()
    End Sub

    ''' <summary>
    ''' Appends the rows of two further queries to the table of a first query and shows them all in
    ''' d_grid_3. Each row's source query is marked by colouring a different cell yellow.
    ''' </summary>
    Private Sub MergeAndHighlightRows()
        mcb_word2.Enabled = True
        mcb_word2.Visible = True
        _statusText = UCase(Messages(499))
        mcb_word1.Visible = True
        Dim dt_npt, dt_list, dt_list2 As DataTable
        Dim nnn, nn As Integer
        Dim ml As Integer
        Dim x As String = Labels(4)
        CommandText = dgh(-353522421) & x & dgh(-353522619)
        dt_npt = FillDataTable(CommandText)
        ' Row counts are taken before any rows are appended, so nnn, nn and ml mark the boundaries
        ' of the three blocks in the merged table.
        nnn = dt_npt.Rows.Count

        CommandText = dgh(-353522572) & x & dgh(-353521774)
        dt_list = FillDataTable(CommandText)
        nn = dt_list.Rows.Count

        CommandText = dgh(-353521738) & x & dgh(-353521774)
        dt_list2 = FillDataTable(CommandText)
        ml = dt_list2.Rows.Count

        Dim dr, dr2 As DataRow
        For _rowIndex = 0 To dt_list.Rows.Count - 1
            ' NewRow uses dt_npt's schema, so dt_npt must have columns with the four names from
            ' dgh. The first four fields of each dt_list row are copied across by position.
            dr = dt_npt.NewRow
            dr.Item(dgh(-353521956)) = dt_list.Rows(_rowIndex).Item(0)
            dr.Item(dgh(-353521940)) = dt_list.Rows(_rowIndex).Item(1)
            dr.Item(dgh(-353521923)) = dt_list.Rows(_rowIndex).Item(2)
            dr.Item(dgh(-353522047)) = dt_list.Rows(_rowIndex).Item(3)
            dt_npt.Rows.Add(dr)
        Next
        ' dt_list2 rows go after the dt_list rows, which keeps the block order that the
        ' highlighting loops below assume.
        For _rowIndex = 0 To dt_list2.Rows.Count - 1
            dr2 = dt_npt.NewRow
            dr2.Item(dgh(-353521956)) = dt_list2.Rows(_rowIndex).Item(0)
            dr2.Item(dgh(-353521940)) = dt_list2.Rows(_rowIndex).Item(1)
            dr2.Item(dgh(-353521923)) = dt_list2.Rows(_rowIndex).Item(2)
            dr2.Item(dgh(-353522047)) = dt_list2.Rows(_rowIndex).Item(3)
            dt_npt.Rows.Add(dr2)
        Next

        ' Index 2 selects the third tab page, which exists only while mtb_main still has three
        ' pages; RefreshView removes one.
        mtb_main.SelectedIndex = 2
        d_grid_4.Visible = False
        d_grid_3.DataSource = dt_npt
        ' d_grid_3 takes 97 percent of the tab control's width, so 800 gives 776. Column 3 then
        ' gets 15 percent of that, 116.4, stored as 116.
        d_grid_3.Width = mtb_main.Width - (mtb_main.Width * 3 / 100)
        d_grid_3.Columns(3).Width = d_grid_3.Width * 15 / 100
        d_grid_3.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' The loops rely on grid rows staying in table order. With nnn = 2, nn = 3 and ml = 1,
        ' rows 0–1 highlight cell 0, rows 2–4 highlight cell 1 and row 5 highlights cell 2.
        For _rowIndex = 0 To nnn - 1
            d_grid_3.Rows(_rowIndex).Cells(0).Style.BackColor = Color.Yellow
        Next
        For _rowIndex = nnn To nnn + nn - 1
            d_grid_3.Rows(_rowIndex).Cells(1).Style.BackColor = Color.Yellow
        Next
        For _rowIndex = nnn + nn To nnn + nn + ml - 1
            d_grid_3.Rows(_rowIndex).Cells(2).Style.BackColor = Color.Yellow
        Next
        d_grid_3.Refresh()
    End Sub

    ''' <summary>
    ''' Re-queries for the number in mcb_word1 and rebinds two grids, choosing among three query
    ''' layouts by GreenValue and StateCounts(15).
    ''' </summary>
    Private Sub RefreshView()
        ' When Labels(20) matches, only the title changes and GreenValue keeps its earlier value.
        ' Otherwise GreenValue is reset to 0, which forces the branch that tests StateCounts(15)
        ' below.
        If Labels(20) = dgh(-354086554) Then
            Me.Text = Messages(1065)
        Else
            GreenValue = 0
        End If
        ' Val reads the leading number of the text, so "12abc" gives 12 and an empty box gives 0.
        StateCounts(16) = Val(mcb_word1.Text)

        ' Removes a page only when exactly three remain, so repeated calls drop one page at most.
        ' Afterwards indexes 0 and 1 refer to what were the second and third pages.
        If mtb_main.TabPages.Count = 3 Then mtb_main.TabPages.Remove(mtb_main.TabPages(0))
        mtb_main.TabPages(0).Text = UCase(Messages(1473))
        mtb_main.TabPages(1).Text = UCase(Messages(1474))

        If GreenValue <> 1 Then
            If StateCounts(15) = 1 Then
                ' The conversion to Int16 throws OverflowException when the number lies outside
                ' -32768 to 32767.
                Dim nThe As Int16 = CType(StateCounts(16), Int16)

                ' Str puts a leading space before a non-negative number, and LTrim removes it. For
                ' 5, Str gives " 5" and the text spliced in three times is "5".
                CommandText = dgh(-353519892) +
                                  LTrim(Str(nThe)) +
                                  dgh(-353519976) +
                                  LTrim(Str(nThe)) +
                                  dgh(-353520049) +
                                  LTrim(Str(nThe)) +
                                  dgh(-353520023)

                Dim dt_npt As DataTable = FillDataTable(CommandText)


                CommandText = dgh(-353520004) +
                                         LTrim(Str(nThe)) +
                                         dgh(-353519976) +
                                         LTrim(Str(nThe)) +
                                         dgh(-353520087) +
                                         LTrim(Str(nThe)) +
                                         dgh(-354384416)

                Dim dt_npt2 As DataTable = FillDataTable(CommandText)


                ' This branch shows its results in d_grid_3 and d_grid_4 on page index 1. The
                ' other StateCounts(15) branch uses d_grid_1 and d_grid_2 on page index 0.
                mtb_main.SelectedIndex = 1
                d_grid_3.DataSource = dt_npt
                d_grid_4.DataSource = dt_npt2

                d_grid_3.Columns(2).DefaultCellStyle.Format = dgh(-354025613)
                d_grid_4.Columns(2).DefaultCellStyle.Format = dgh(-354025613)

                d_grid_3.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                d_grid_4.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                d_grid_3.Width = _columnWidths(2)
                d_grid_4.Width = _columnWidths(2)
                d_grid_4.Left = _columnWidths(1)

                ' Column widths are 20, 55 and 25 percent, so the three columns fill the grid; a
                ' width of 400 gives 80, 220 and 100.
                d_grid_3.Columns(0).Width = d_grid_3.Width * 20 / 100
                d_grid_3.Columns(1).Width = d_grid_3.Width * 55 / 100
                d_grid_3.Columns(2).Width = d_grid_3.Width * 25 / 100
                d_grid_4.Columns(0).Width = d_grid_4.Width * 20 / 100
                d_grid_4.Columns(1).Width = d_grid_4.Width * 55 / 100
                d_grid_4.Columns(2).Width = d_grid_4.Width * 25 / 100
                d_grid_3.Refresh()
                d_grid_4.Refresh()

            Else

                Dim nThe As Int16 = CType(StateCounts(16), Int16)

                ' CType to String yields the number without the leading space that Str would add,
                ' so no trimming is needed here.
                CommandText = dgh(-353519157) +
                    CType(nThe, String) +
                    dgh(-353519347)

                Dim dt_npt As DataTable = FillDataTable(CommandText)
                CommandText = dgh(-353519305) +
                    CType(nThe, String) +
                    dgh(-353519511)

                Dim dt_npti As DataTable = FillDataTable(CommandText)

                mtb_main.SelectedIndex = 0
                d_grid_1.DataSource = dt_npt
                d_grid_2.DataSource = dt_npti
                ' ma_grid is hidden so that only the two freshly bound grids show on this page.
                ma_grid.Visible = False

                d_grid_1.Columns(2).DefaultCellStyle.Format = dgh(-354025613)
                d_grid_2.Columns(2).DefaultCellStyle.Format = dgh(-354025613)

                d_grid_1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                d_grid_2.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                d_grid_1.Width = _columnWidths(2)
                d_grid_2.Width = _columnWidths(2)
                d_grid_2.Left = _columnWidths(1)

                d_grid_1.Columns(0).Width = d_grid_1.Width * 20 / 100
                d_grid_1.Columns(1).Width = d_grid_1.Width * 55 / 100
                d_grid_1.Columns(2).Width = d_grid_1.Width * 25 / 100
                d_grid_2.Columns(0).Width = d_grid_2.Width * 20 / 100
                d_grid_2.Columns(1).Width = d_grid_2.Width * 55 / 100
                d_grid_2.Columns(2).Width = d_grid_2.Width * 25 / 100
                d_grid_1.Refresh()
                d_grid_2.Refresh()
            End If
        Else
            ' ri is a Byte, so a number in mcb_word1 outside 0 to 255 makes the assignment throw
            ' OverflowException.
            Dim ri As Byte
            If mcb_word1.Text = dgh(-354041232) Then
                ri = Val(mcb_word1.Text)
            Else
                ri = Val(mcb_word1.Text)
            End If
            CommandText = dgh(-353522028)
            ' FileSizeBytes is cleared before ReadFirstLong receives it. np is that value narrowed
            ' to Integer for splicing into the queries.
            FileSizeBytes = 0
            ReadFirstLong(CommandText, FileSizeBytes)
            Dim np As Integer = CType(FileSizeBytes, Integer)

            Dim dtt As New DataTable
            Dim dtt2 As New DataTable

            ' TimestampBuffer(16) chooses between two query pairs. Both pairs splice np and ri
            ' into several places and fill dtt first and dtt2 second.
            If TimestampBuffer(16) = 1 Then
                CommandText = dgh(-353522094) +
                    CType(np, String) +
                    dgh(-353522153) +
                    CType(np, String) +
                    dgh(-353522149) +
                    Trim(Str(ri)) + dgh(-353529405) +
                    Trim(Str(ri)) + dgh(-353529477) +
                    CType(np, String) + dgh(-353522153) +
                    CType(np, String) + dgh(-353529562) +
                    Trim(Str(ri)) + dgh(-353529544) +
                    CType(np, String) + dgh(-353522153) +
                    CType(np, String) + dgh(-353529562) +
                    Trim(Str(ri)) +
                    dgh(-354105510)
                dtt = FillDataTable(CommandText)
                Dim v As Integer = dtt.Rows.Count
                CommandText = dgh(-353529626) +
                      CType(np, String) + dgh(-353522153) +
                      CType(np, String) + dgh(-353522149) +
                      Trim(Str(ri)) +
                      dgh(-353529701) +
                      Trim(Str(ri)) + dgh(-353528878) +
                      CType(np, String) + dgh(-353522153) +
                      CType(np, String) + dgh(-353529562) +
                      Trim(Str(ri)) + dgh(-353528836) +
                      CType(np, String) + dgh(-353522153) +
                      CType(np, String) + dgh(-353529562) +
                      Trim(Str(ri)) +
                      dgh(-353528933)
                dtt2 = FillDataTable(CommandText)
                Dim w As Integer = dtt2.Rows.Count
            Else

                ' These two statements run before the reads below, so dtt and dtt2 reflect
                ' whatever changes they make.
                RunConditionalUpdate(dgh(-353528913))

                CommandText = dgh(-353529018)
                ExecuteNonQuery(CommandText)


                CommandText = dgh(-353529181) +
                    CType(np, String) + dgh(-353522153) +
                    CType(np, String) + dgh(-353529256) +
                    Trim(Str(ri)) + dgh(-353529231) +
                    Trim(Str(ri)) +
                     dgh(-353528413) +
                    CType(np, String) + dgh(-353522153) +
                    CType(np, String) + dgh(-353529256) +
                    Trim(Str(ri)) + dgh(-353528500) +
                    CType(np, String) + dgh(-353522153) +
                    CType(np, String) + dgh(-353529256) +
                    Trim(Str(ri)) +
                    dgh(-354105510)
                dtt = FillDataTable(CommandText)
                Dim v As Integer = dtt.Rows.Count

                CommandText = dgh(-353529181) +
                      CType(np, String) + dgh(-353522153) +
                      CType(np, String) + dgh(-353529256) +
                      Trim(Str(ri)) + dgh(-353529231) +
                      Trim(Str(ri)) +
                     dgh(-353528413) +
                      CType(np, String) + dgh(-353522153) +
                      CType(np, String) + dgh(-353529256) +
                      Trim(Str(ri)) + dgh(-353528470) +
                      CType(np, String) + dgh(-353522153) +
                      CType(np, String) + dgh(-353529256) +
                      Trim(Str(ri)) +
                      dgh(-353528933)
                dtt2 = FillDataTable(CommandText)
                Dim w As Integer = dtt2.Rows.Count
            End If

            mtb_main.SelectedIndex = 1

            ' The second query's table goes to d_grid_3 and the first query's table to d_grid_4,
            ' the reverse of the fetch order.
            d_grid_3.DataSource = dtt2
            d_grid_4.DataSource = dtt
            ' Column 1 of both grids gets the same value type, format and right alignment, so the
            ' two lists display their second column alike.
            d_grid_3.Columns(1).ValueType = Type.GetType(dgh(-354152292))
            d_grid_4.Columns(1).ValueType = Type.GetType(dgh(-354152292))
            d_grid_3.Columns(1).DefaultCellStyle.Format = dgh(-354025613)
            d_grid_4.Columns(1).DefaultCellStyle.Format = dgh(-354025613)
            d_grid_3.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            d_grid_4.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            d_grid_3.Width = _columnWidths(2)
            d_grid_4.Width = _columnWidths(2)
            d_grid_4.Left = _columnWidths(1)
            ' Only 90 percent of each grid's width is assigned; at 400 the two columns get 220 and
            ' 140.
            d_grid_3.Columns(0).Width = d_grid_3.Width * 55 / 100
            d_grid_3.Columns(1).Width = d_grid_3.Width * 35 / 100
            d_grid_4.Columns(0).Width = d_grid_4.Width * 55 / 100
            d_grid_4.Columns(1).Width = d_grid_4.Width * 35 / 100
            d_grid_3.Refresh()
            d_grid_4.Refresh()
        End If

        ' Runs after every branch, so the status text and label position are the same whichever
        ' query layout was chosen.
        _statusText = Messages(459)
        lbl_soggetto.Top = 40
        lbl_soggetto.Left = 5
        mcb_word1.Visible = True

    End Sub

End Class
