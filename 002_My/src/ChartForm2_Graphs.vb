' Scores items against categories in one of two ways, chosen by AppUtilities.IsDirty, and stores
' the results through AppUtilities. When IsDirty is False, a row's score for each category starts
' at the category average and is multiplied by the category shares of the rows linked to it. The
' top category and a margin label are then bulk-copied into a table, and after a Yes/No prompt the
' form switches to its result grid. When IsDirty is True, categories and documents become
' L2-normalized TF-IDF vectors; their dot products (cosine similarities) are stored, then rescaled
' into per-row shares with a winning category. AppUtilities.CommandText is reused as the query
' buffer before every fetch, and FileSizeBytes or TotalBytes is reset to 0 before each call whose
' result is then read back from it.
Option Strict Off
Option Explicit On
Imports System
Imports Microsoft.VisualBasic.Information

Partial Friend NotInheritable Class ChartForm2
    Inherits System.Windows.Forms.Form

    ''' ----------------------------------------------------------------------------------------
    ''' <summary>
    ''' Chi_Square or TF-IDF weighing function
    ''' </summary>
    ''' ----------------------------------------------------------------------------------------
    Private Sub RunAnalysis()

        Dim doc As Integer
        Dim r1 As Integer
        Dim mv As String
        Dim hw As String
        Dim i As Integer
        Dim s0 As String
        Dim tfreq As Double(,)
        Dim i1 As Integer
        Dim para As Integer
        Dim n_ctrl2 As Integer
        Dim riga As Integer
        Dim carat As String
        Dim tabnam As String

        ' IsDirty False selects the product-of-shares path, and True selects the TF-IDF path after
        ' the Else.
        If AppUtilities.IsDirty = False Then

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            '  Scrive alcune opzioni nel titolo della FORM
            My.Forms.WaitForm().Text = AppUtilities.Messages(1053)

            '  visualizza la finestra di attesa
            My.Forms.WaitForm().GetCaptionLabel().Text = AppUtilities.Messages(422)
            My.Forms.WaitForm().GetMessageLabel().Text = UCase(AppUtilities.Messages(219))
            My.Forms.WaitForm().GetCaptionLabel().Visible = True
            My.Forms.WaitForm().GetMessageLabel().Visible = True
            ' Only the caption, message and animation are shown; progress, percent, detail and
            ' both buttons stay hidden, so the wait window cannot be cancelled while the queries
            ' run.
            My.Forms.WaitForm().GetProgressBar().Visible = False
            My.Forms.WaitForm().GetPercentLabel().Visible = False
            My.Forms.WaitForm().GetCancelButton().Visible = False
            My.Forms.WaitForm().GetOkButton().Visible = False
            My.Forms.WaitForm().GetDetailLabel().Visible = False
            My.Forms.WaitForm().GetAnimationBox().Visible = True
            My.Forms.WaitForm().Show()
            ' Refresh paints the window now, because the UI thread stays busy with the blocking
            ' queries that follow.
            My.Forms.WaitForm().Refresh()

            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354397901)
            Dim evi As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            n_ctrl2 = evi.Rows.Count
            ' Columns 0 and 1 of evi are never read as counts; the remaining i1 columns hold one
            ' count per category, so i1 is the category count.
            i1 = evi.Columns.Count - 2

            ' carat ends with i1, so the query built below covers exactly that many categories.
            carat = EnvironmentProbe.DecodeString(-354025749) & Trim(CStr(i1))
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354398108) & carat & EnvironmentProbe.DecodeString(-354398204) & carat & EnvironmentProbe.DecodeString(-354342583) & carat & EnvironmentProbe.DecodeString(-354398171) & carat & EnvironmentProbe.DecodeString(-354397217) & carat
            ' Row para-1, column 1, of evir is the divisor for category para, so its rows must
            ' come back in category order.
            Dim evir As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354397190)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            ' r1 sizes tfreq and every per-row array below; slot 0 of each stays unused because
            ' rows are 1-based.
            r1 = AppUtilities.FileSizeBytes

            Dim colsu(i1) As Double
            ' tfreq(row, category) is 1-based on both axes; index 0 in either dimension is never
            ' filled and stays 0.
            ReDim tfreq(r1, i1)

            ' evirr repeats the evir query; its column 1 feeds colsu rather than oc.
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354398108) & carat & EnvironmentProbe.DecodeString(-354398204) & carat & EnvironmentProbe.DecodeString(-354342583) & carat & EnvironmentProbe.DecodeString(-354398171) & carat & EnvironmentProbe.DecodeString(-354397217) & carat
            Dim evirr As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            For _rowIndex = 1 To i1
                ' colsu(para) is category para's total averaged over the r1 rows, e.g. a total of
                ' 40 over r1 = 8 gives 5; it is every row's starting score for that category.
                colsu(_rowIndex) = evirr.Rows(_rowIndex - 1).Item(1) / r1
            Next

            ' oc is indexed (item row, category + 1), matching the evi column each value came
            ' from.
            Dim oc(n_ctrl2, i1 + 1) As Double
            For _rowIndex = 0 To n_ctrl2 - 1
                For para = 1 To i1
                    oc(_rowIndex, para + 1) = CType(evi.Rows(_rowIndex).Item(para + 1), Double)
                Next
            Next
            For _rowIndex = 0 To n_ctrl2 - 1
                For para = 1 To i1
                    ' Each count becomes the item's share of its category total: 6 out of a total
                    ' of 30 gives 0.2.
                    oc(_rowIndex, para + 1) = oc(_rowIndex, para + 1) / evir.Rows(para - 1).Item(1)
                Next para
            Next

            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354397430)
            Dim ta As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' ta holds links: column 0 is a tfreq row (1..r1), and column 1 is a 1-based evi row
            ' whose shares multiply into that row.
            i = ta.Rows.Count

            ' Every row starts at the category averages, so a row with no link in ta keeps colsu
            ' unchanged.
            For _rowIndex = 1 To r1
                For para = 1 To i1
                    tfreq(_rowIndex, para) = colsu(para)
                Next
            Next
            For _rowIndex = 0 To i - 1
                For para = 1 To i1
                    ' Each link multiplies the row's score by the linked item's share, so several
                    ' links form a product: a prior of 5 with shares 0.2 and 0.5 ends at 0.5.
                    tfreq(CInt(ta.Rows(_rowIndex).Item(0)), para) = tfreq(CInt(ta.Rows(_rowIndex).Item(0)), para) * oc(CInt(ta.Rows(_rowIndex).Item(1) - 1), para + 1)
                Next para
            Next

            ' Per row, Vmaxelem holds the best category, imaxelem the runner-up, rapportoelem the
            ' score sum and testi the label.
            Dim Vmaxelem(r1) As Integer
            Dim imaxelem(r1) As Integer
            Dim rapportoelem(r1) As Double
            Dim testi(r1) As String
            For _rowIndex = 1 To r1
                Dim maxelem As Double = 0.0#
                Dim rapportoelem1 As Double = 0.0#
                For para = 1 To i1
                    rapportoelem(_rowIndex) = rapportoelem(_rowIndex) + tfreq(_rowIndex, para)
                    ' Because the test is a strict > starting from 0, the lowest category wins a
                    ' tie, and a row whose scores are all 0 keeps Vmaxelem at 0, the unused column
                    ' of tfreq.
                    If tfreq(_rowIndex, para) > maxelem Then
                        maxelem = tfreq(_rowIndex, para)
                        Vmaxelem(_rowIndex) = para
                    End If
                Next
                For para = 1 To i1
                    ' The runner-up is the largest score in any other category; if none is above
                    ' 0, imaxelem stays 0 and its score reads as 0.
                    If (para <> Vmaxelem(_rowIndex)) And (tfreq(_rowIndex, para) > rapportoelem1) Then
                        rapportoelem1 = tfreq(_rowIndex, para)
                        imaxelem(_rowIndex) = para
                    End If
                Next
            Next

            ' Row r-1, column 0, of vetsecpar is compared with the best category of row r, so its
            ' rows must line up one to one with the r1 rows.
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354386287) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.DecodeString(-354397583)
            Dim vetsecpar As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            ' porcent is the minimum gap between the top share and the runner-up share needed for
            ' the second label.
            Dim porcent As Single = 0.5
            For _rowIndex = 1 To r1
                If rapportoelem(_rowIndex) > 0 Then
                    rapportoelem(_rowIndex) = rapportoelem(_rowIndex)
                Else
                    ' A zero or negative sum is replaced by 0.0001, so the share divisions below
                    ' and in the output table never divide by zero.
                    rapportoelem(_rowIndex) = 0.0001
                End If
                ' The first label is given when the best category disagrees with vetsecpar or the
                ' normalized gap is under 0.5. For example, shares of 0.6 and 0.3 give a gap of
                ' 0.3 and the first label, while 0.8 and 0.1 give 0.7 and the second label if the
                ' categories agree.
                If (Vmaxelem(_rowIndex) <> vetsecpar.Rows(_rowIndex - 1)(0)) Or (tfreq(_rowIndex, Vmaxelem(_rowIndex)) / rapportoelem(_rowIndex) - tfreq(_rowIndex, imaxelem(_rowIndex)) / rapportoelem(_rowIndex) < porcent) Then
                    testi(_rowIndex) = EnvironmentProbe.DecodeString(-354030486)
                Else
                    testi(_rowIndex) = EnvironmentProbe.DecodeString(-354026392)
                End If
            Next

            tabnam = EnvironmentProbe.DecodeString(-354066139)
            ' RunConditionalUpdate gets the same table name that the bulk copy below writes into,
            ' and it runs before that table is refilled.
            AppUtilities.RunConditionalUpdate(tabnam)

            ' mv holds FileIndex as a string; Option Strict Off lets mv - 1 and CDbl(mv) convert
            ' it back to a number.
            mv = CStr(AppUtilities.FileIndex)
            s0 = EnvironmentProbe.DecodeString(-354342127)
            ' One fragment is appended for each numbered column 1..mv-1, and the last column gets
            ' a different closing fragment, so the statement always has exactly mv numbered parts.
            For i = 1 To mv - 1
                s0 = s0 & EnvironmentProbe.DecodeString(-354025688) & Trim(Str(i)) & EnvironmentProbe.DecodeString(-354121043)
            Next i
            s0 = s0 & EnvironmentProbe.DecodeString(-354025688) & Trim(Str(CDbl(mv))) & EnvironmentProbe.DecodeString(-354121027)
            AppUtilities.ExecuteNonQuery(s0)

            ' tab has four fixed columns, then one numbered column per index 1..mv, named with the
            ' same fragments as the statement above.
            Dim tab As New DataTable
            tab.Columns.Add(EnvironmentProbe.DecodeString(-354121140))
            tab.Columns.Add(EnvironmentProbe.DecodeString(-354342161))
            tab.Columns.Add(EnvironmentProbe.DecodeString(-354121134))
            tab.Columns.Add(EnvironmentProbe.DecodeString(-354342159))

            For i = 1 To mv - 1
                tab.Columns.Add(EnvironmentProbe.DecodeString(-354025688) & Trim(Str(i)) & EnvironmentProbe.DecodeString(-354117844))
            Next i
            tab.Columns.Add(EnvironmentProbe.DecodeString(-354025688) & Trim(Str(CDbl(mv))) & EnvironmentProbe.DecodeString(-354117844))
            For _rowIndex = 1 To r1
                Dim rowt As DataRow = tab.NewRow
                rowt(EnvironmentProbe.DecodeString(-354121140)) = Val(CStr(_rowIndex))
                ' Every row is written with the constant 3 in the second fixed column.
                rowt(EnvironmentProbe.DecodeString(-354342161)) = 3
                rowt(EnvironmentProbe.DecodeString(-354121134)) = Vmaxelem(_rowIndex)
                rowt(EnvironmentProbe.DecodeString(-354342159)) = testi(_rowIndex)
                ' Each numbered column holds the row's share tfreq/sum, so the shares of a row add
                ' up to 1 when mv equals i1; because tfreq's second dimension is i1, mv may not
                ' exceed it.
                For i = 1 To mv - 1
                    rowt(EnvironmentProbe.DecodeString(-354025688) & Trim(Str(i)) & EnvironmentProbe.DecodeString(-354117844)) = (tfreq(_rowIndex, i) / rapportoelem(_rowIndex))
                Next i
                rowt(EnvironmentProbe.DecodeString(-354025688) & Trim(Str(CDbl(mv))) & EnvironmentProbe.DecodeString(-354117844)) = (tfreq(_rowIndex, CInt(mv)) / rapportoelem(_rowIndex))
                tab.Rows.Add(rowt)
            Next

            ' All r1 rows are written in a single bulk copy into the table prepared above.
            AppUtilities.BulkCopyValue(tab, EnvironmentProbe.DecodeString(-354066139))

            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354396707) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.DecodeString(-354396780) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.DecodeString(-354117844)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354342376)
            Dim dtam0 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' dtam0 must return at least one row; its first two columns are read as valmin and
            ' valmax.
            Dim valmin As Object = dtam0.Rows(0).Item(0)
            Dim valmax As Object = dtam0.Rows(0).Item(1)

            ' The wait window closes and ExportResults runs before either message box, so both
            ' outcomes export.
            My.Forms.WaitForm().Close()
            Call ExportResults()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            If valmin = valmax Then
                MsgBox(AppUtilities.Messages(1372))
                AppUtilities.TimestampBuffer(13) = 0
            Else
                ' The prompt reports valmin - valmax, the row count of vetsecpar and their ratio,
                ' formatted with one fragment replaced; the answer decides whether the result view
                ' opens.
                Dim mrigatemaempty As Short = MsgBox(Str(valmin - valmax) & EnvironmentProbe.DecodeString(-354025432) & Str(vetsecpar.Rows.Count) & EnvironmentProbe.DecodeString(-354044420) & Replace(Format((valmin - valmax) / vetsecpar.Rows.Count, EnvironmentProbe.DecodeString(-354341783)), EnvironmentProbe.DecodeString(-354028885), EnvironmentProbe.DecodeString(-354028877)) & EnvironmentProbe.DecodeString(-354341763) & LCase(AppUtilities.Messages(313)) & EnvironmentProbe.DecodeString(-354032587) & AppUtilities.Messages(1373) & EnvironmentProbe.DecodeString(-354037057) & AppUtilities.Messages(1519) & EnvironmentProbe.DecodeString(-354064331) & Str(valmax) & EnvironmentProbe.DecodeString(-354037057) & AppUtilities.Messages(920) & EnvironmentProbe.DecodeString(-354037057) & AppUtilities.Messages(1371), MsgBoxStyle.Question + MsgBoxStyle.YesNo)

                ' Answering No leaves TimestampBuffer(13) at 0 and skips the view switch, but the
                ' rows bulk-copied above stay written.
                If mrigatemaempty = MsgBoxResult.No Then
                    AppUtilities.TimestampBuffer(13) = 0
                    Exit Sub
                End If

                tabnam = EnvironmentProbe.DecodeString(-354341882)
                AppUtilities.RunConditionalUpdate(tabnam)

                AppUtilities.TimestampBuffer(13) = 3

                Call UpdateMenuState()

                ' The chart controls are hidden before ShowResultsView, which leaves the grid as
                ' the visible result.
                PrimaryButton2.Enabled = False
                GetGraphControl().Visible = False
                GetPepcoControl().Visible = False
                GetGraphSheet().Visible = False
                GetChartControl().Visible = False

                Call ShowResultsView()
                ' IsTrialMode is False while the combo is cleared and refilled, and it is set back
                ' to True at the end of this branch.
                AppUtilities.IsTrialMode = False
                GetAnalysisCombo().Items.Clear()
                GetAnalysisCombo().Items.Add(AppUtilities.Messages(266))
                GetAnalysisCombo().Items.Add(AppUtilities.Messages(1223))
                GetAnalysisCombo().Items.Add(AppUtilities.Messages(672))
                GetAnalysisCombo().Items.Add(AppUtilities.Messages(1248))
                tabnam = EnvironmentProbe.DecodeString(-354341860)
                AppUtilities.RunConditionalUpdate(tabnam)

                ' IsDirty is tested again here; the extra combo entry depends on a 3000-row limit,
                ' counted by a different query in each case.
                If AppUtilities.IsDirty = False Then
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354144532)
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    riga = AppUtilities.FileSizeBytes

                    ' Entry 308 is offered only for at most 3000 rows and only when Labels(1)
                    ' differs from the fixed string it is compared with.
                    If (riga <= 3000) And (AppUtilities.Labels(1) <> EnvironmentProbe.DecodeString(-354341835)) Then
                        GetAnalysisCombo().Items.Add(AppUtilities.Messages(308))
                    End If
                Else
                    AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354340924)
                    AppUtilities.TotalBytes = 0
                    Call AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.TotalBytes)
                    If (AppUtilities.TotalBytes <= 3000) Then
                        GetAnalysisCombo().Items.Add(AppUtilities.Messages(1360))
                    End If
                End If
                ' The combo shows its first entry, Messages(266), as the current choice.
                GetAnalysisCombo().Text = AppUtilities.Messages(266)

                ' Yellow marks the checked grid option and white the chart option, matching the
                ' grid view just shown.
                GetChartViewRadio().ForeColor = Color.White
                GetGridViewRadio().ForeColor = Color.Yellow
                GetGridViewRadio().Checked = True
                AppUtilities.IsTrialMode = True
            End If

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Else

            ' The TF-IDF path uses the same wait window, with Messages(1059) as its title.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            '  Scrive alcune opzioni nel titolo della FORM
            My.Forms.WaitForm().Text = AppUtilities.Messages(1059)

            '  visualizza la finestra di attesa
            My.Forms.WaitForm().GetCaptionLabel().Text = AppUtilities.Messages(422)
            My.Forms.WaitForm().GetMessageLabel().Text = UCase(AppUtilities.Messages(219))
            My.Forms.WaitForm().GetCaptionLabel().Visible = True
            My.Forms.WaitForm().GetMessageLabel().Visible = True
            My.Forms.WaitForm().GetProgressBar().Visible = False
            My.Forms.WaitForm().GetPercentLabel().Visible = False
            My.Forms.WaitForm().GetCancelButton().Visible = False
            My.Forms.WaitForm().GetOkButton().Visible = False
            My.Forms.WaitForm().GetDetailLabel().Visible = False
            My.Forms.WaitForm().GetAnimationBox().Visible = True
            My.Forms.WaitForm().Show()
            My.Forms.WaitForm().Refresh()

            Dim k As Integer
            Dim c As Integer
            Dim tema As Integer

            tabnam = EnvironmentProbe.DecodeString(-354040357)
            ' tem comes from one of two queries, chosen by whether the table exists; either way
            ' columns 0 and 1 are skipped, the rest are the i1 categories and each row is one
            ' term.
            If AppUtilities.TableExists(tabnam) = True Then
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354396901)
            Else
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354397105)
            End If
            Dim tem As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            n_ctrl2 = tem.Rows.Count
            i1 = tem.Columns.Count - 2

            ' iparsec1(category) receives each category's total from cta; slot 0 is unused.
            Dim iparsec1(i1) As Integer

            Dim pc As Integer = AppUtilities.FileIndex
            hw = EnvironmentProbe.DecodeString(-354396288)
            ' Fragments are appended for indexes 2..FileIndex-1, and after the loop doc is
            ' FileIndex, so the closing fragment uses that index. With FileIndex 4, doc takes 2
            ' and 3 and ends at 4; with FileIndex 2 or less the loop is skipped and doc stays 2.
            For doc = 2 To AppUtilities.FileIndex - 1
                hw = hw & EnvironmentProbe.DecodeString(-354396346) & Trim(Str(doc)) & EnvironmentProbe.DecodeString(-354396306) & Trim(Str(doc)) & EnvironmentProbe.DecodeString(-354028885)
            Next
            hw = hw & EnvironmentProbe.DecodeString(-354396346) & Trim(Str(doc)) & EnvironmentProbe.DecodeString(-354396306) & Trim(Str(doc)) & EnvironmentProbe.DecodeString(-354367896)
            Dim cta As DataTable = AppUtilities.FillDataTable(hw)

            ' Column j of cta's single row goes to category j+1, so cta may have at most i1
            ' columns.
            For _rowIndex = 0 To cta.Columns.Count - 1
                iparsec1(_rowIndex + 1) = CInt(cta.Rows(0).Item(_rowIndex))
            Next

            ' iparsec11(row+1) counts the categories in which the term is nonzero, which is its
            ' document frequency for the IDF factor.
            Dim iparsec11(n_ctrl2) As Integer
            For _rowIndex = 1 To i1
                For para = 0 To n_ctrl2 - 1
                    If tem.Rows(para).Item(_rowIndex + 1) <> 0 Then
                        iparsec11(para + 1) = iparsec11(para + 1) + 1
                    End If
                Next
            Next

            ' tfidf(category, term) is the count divided by the category total, times ln((i1 + 1)
            ' / frequency). A count of 5 out of 50, for a term found in 2 of 3 categories, gives
            ' 0.1 × ln 2 ≈ 0.069.
            Dim tfidf(i1, n_ctrl2) As Double
            Dim norma(i1) As Double
            For _rowIndex = 1 To i1
                For para = 0 To n_ctrl2 - 1
                    tfidf(_rowIndex, para + 1) = tfidf(_rowIndex, para + 1) + tem.Rows(para).Item(_rowIndex + 1) / iparsec1(_rowIndex) * Math.Log((i1 + 1) / iparsec11(para + 1))
                Next
            Next
            ' Each category's vector over all terms is scaled to length 1, so the later dot
            ' products are cosine similarities.
            For _rowIndex = 1 To i1
                For para = 1 To n_ctrl2
                    norma(_rowIndex) = norma(_rowIndex) + Math.Pow(tfidf(_rowIndex, para), 2)
                Next
            Next
            For _rowIndex = 1 To i1
                norma(_rowIndex) = Math.Sqrt(norma(_rowIndex))
            Next
            For _rowIndex = 1 To i1
                For para = 1 To n_ctrl2
                    tfidf(_rowIndex, para) = tfidf(_rowIndex, para) / norma(_rowIndex)
                Next
            Next

            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354396296)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' Each st1 row is a sparse entry: column 0 is a document id, column 1 a term id (a row
            ' of tem) and column 2 a count.
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354396465)
            Dim st1 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            Dim nrig As Integer = st1.Rows.Count
            Dim ncol As Integer = st1.Columns.Count
            ' fx copies st1 as Single, with column 2 reset to 0 after every copy so it can
            ' accumulate the weight; ids are converted back with CInt.
            Dim fx(ncol, nrig) As Single

            ' A conversion error is shown in a message box and the method continues with whatever
            ' was filled.
            Try
                For _rowIndex = 0 To nrig - 1
                    For para = 0 To ncol - 1
                        fx(para, _rowIndex) = CSng(st1.Rows(_rowIndex).Item(para))
                        fx(2, _rowIndex) = 0
                    Next
                Next
            Catch ex As System.Exception
                MessageBox.Show(ex.Message)
            End Try

            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354395660)
            Dim ty As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            Dim p As Integer = ty.Rows.Count
            ' d is the id in the last row of ty and is used as the largest document id, so ty must
            ' be sorted by that column.
            Dim d As Integer = CInt(ty.Rows(p - 1).Item(0))
            ' ReDim without Preserve drops the category totals; iparsec1 now holds per-document
            ' totals keyed by id.
            ReDim iparsec1(d)
            For _rowIndex = 1 To p
                iparsec1(CInt(ty.Rows(_rowIndex - 1).Item(0))) = CInt(ty.Rows(_rowIndex - 1).Item(1))
            Next

            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354395903)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            ' i2 is the value ReadFirstLong leaves in FileSizeBytes, and it sizes angracc, the
            ' per-document norms.
            Dim i2 As Integer = AppUtilities.FileSizeBytes

            Dim angracc(i2) As Double
            ' iparsec11 is cleared and recounted as the number of st1 entries per term, i.e. how
            ' many documents contain it.
            ReDim iparsec11(n_ctrl2)

            Try
                For _rowIndex = 0 To nrig - 1
                    iparsec11(CInt(st1.Rows(_rowIndex).Item(1))) = iparsec11(CInt(st1.Rows(_rowIndex).Item(1))) + 1
                Next
            Catch ex As System.Exception
                MessageBox.Show(ex.Message)
            End Try

            Try
                ' This is the same formula used for categories: the count divided by the document
                ' total, times ln((i2 + 1) / documents containing the term).
                For _rowIndex = 0 To nrig - 1
                    fx(2, _rowIndex) = fx(2, _rowIndex) + st1.Rows(_rowIndex).Item(2) / iparsec1(CInt(st1.Rows(_rowIndex).Item(0))) * Math.Log((i2 + 1) / iparsec11(CInt(st1.Rows(_rowIndex).Item(1))))
                Next
            Catch ex As System.Exception
                MessageBox.Show(ex.Message)
            End Try

            ' Squares are summed per document. A sum that is still 0 right after an addition
            ' becomes 0.001, so a document whose weights are all 0 gets a norm of about 0.0316
            ' rather than 0 in the division below.
            For _rowIndex = 0 To nrig - 1
                angracc(CInt(fx(0, _rowIndex))) = angracc(CInt(fx(0, _rowIndex))) + Math.Pow(fx(2, _rowIndex), 2)
                If angracc(CInt(fx(0, _rowIndex))) = 0 Then
                    angracc(CInt(fx(0, _rowIndex))) = 0.001
                End If
            Next
            For _rowIndex = 1 To i2
                angracc(_rowIndex) = Math.Sqrt(angracc(_rowIndex))
            Next
            For _rowIndex = 0 To nrig - 1
                fx(2, _rowIndex) = fx(2, _rowIndex) / angracc(CInt(fx(0, _rowIndex)))
            Next

            ' deco2i(category, document) is the dot product of the two unit vectors: the sum, over
            ' the document's entries, of its weight times the category's weight for that term.
            Dim deco2i(i1, i2) As Double
            For k = 1 To i1
                For _rowIndex = 0 To nrig - 1
                    deco2i(k, CInt(fx(0, _rowIndex))) = deco2i(k, CInt(fx(0, _rowIndex))) + fx(2, _rowIndex) * tfidf(k, CInt(fx(1, _rowIndex)))
                Next
            Next

            ' The same table name goes to RunConditionalUpdate here and later to the bulk copy of
            ' tb1.
            tabnam = EnvironmentProbe.DecodeString(-354355176)
            AppUtilities.RunConditionalUpdate(tabnam)
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354395966)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            Dim tb1 As New DataTable
            tb1.Columns.Add(EnvironmentProbe.DecodeString(-354356978))
            tb1.Columns.Add(EnvironmentProbe.DecodeString(-354396003))
            tb1.Columns.Add(EnvironmentProbe.DecodeString(-354062599))
            ' ta1 lists pairs of document id and category; each pair gets deco2i(category,
            ' document) as its score.
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354395988)
            Dim ta1 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

            ' i2 is reused as the ta1 row count and from here on counts rows, not document ids.
            i2 = ta1.Rows.Count
            Try
                For para = 0 To i2 - 1
                    Dim r1t As DataRow = tb1.NewRow
                    r1t(EnvironmentProbe.DecodeString(-354356978)) = ta1.Rows(para).Item(0)
                    r1t(EnvironmentProbe.DecodeString(-354396003)) = ta1.Rows(para).Item(1)
                    tema = CInt(ta1.Rows(para).Item(1))
                    r1t(EnvironmentProbe.DecodeString(-354062599)) = deco2i(tema, CInt(ta1.Rows(para).Item(0)))
                    tb1.Rows.Add(r1t)
                Next
            Catch ex As System.Exception
                MessageBox.Show(ex.Message)
            End Try

            AppUtilities.BulkCopyValue(tb1, EnvironmentProbe.DecodeString(-354355176))

            ' deco1 packs each category's positive scores to the left, so columns are positions
            ' rather than ids: scores 0, 0.4, 0, 0.2 fill columns 1 and 2 with 0.4 and 0.2.
            Dim deco1(i1, p) As Double
            For _rowIndex = 1 To i1
                c = 0
                For para = 1 To d
                    If deco2i(_rowIndex, para) > 0 Then
                        c = c + 1
                        deco1(_rowIndex, c) = deco2i(_rowIndex, para)
                    End If
                Next
            Next

            ' deco3(column) sums the packed scores over all categories for columns 1..i2.
            Dim deco3(p) As Double
            Dim Vmaxelem(p) As Integer
            For _rowIndex = 1 To i1
                For para = 1 To i2
                    deco3(para) = deco3(para) + deco1(_rowIndex, para)
                Next
            Next
            ' Positive entries of each column are divided by the column sum, turning them into
            ' shares: 0.3 and 0.1 become 0.75 and 0.25.
            For _rowIndex = 1 To i2
                For para = 1 To i1
                    If deco1(para, _rowIndex) > 0 Then
                        deco1(para, _rowIndex) = deco1(para, _rowIndex) / deco3(_rowIndex)
                    End If
                Next
            Next
            ' Vmaxelem(column) is the category with the largest share, the lowest index on ties,
            ' or 0 when no share is positive.
            For _rowIndex = 1 To i2
                Dim maxelem As Double = 0.0#
                For para = 1 To i1
                    If deco1(para, _rowIndex) > maxelem Then
                        maxelem = deco1(para, _rowIndex)
                        Vmaxelem(_rowIndex) = para
                    End If
                Next
            Next

            ' mv now holds the category count i1, so the statement and tb2 get one numbered column
            ' per category.
            mv = CStr(i1)
            tabnam = EnvironmentProbe.DecodeString(-354355145)
            AppUtilities.RunConditionalUpdate(tabnam)
            s0 = EnvironmentProbe.DecodeString(-354396118)
            ' As with hw, doc ends at mv after the loop (or at 1 if mv is 1), so the closing
            ' fragment names the last category.
            For doc = 1 To mv - 1
                s0 = s0 & EnvironmentProbe.DecodeString(-354395142) & Trim(Str(doc)) & EnvironmentProbe.DecodeString(-354121043)
            Next
            s0 = s0 & EnvironmentProbe.DecodeString(-354395142) & Trim(Str(doc)) & EnvironmentProbe.DecodeString(-354121027)
            AppUtilities.ExecuteNonQuery(s0)

            ' tb2 has three fixed columns, then one score column per category, named with the same
            ' prefix as tb1's score column.
            Dim tb2 As New DataTable
            tb2.Columns.Add(EnvironmentProbe.DecodeString(-354356978))
            tb2.Columns.Add(EnvironmentProbe.DecodeString(-354395255))
            tb2.Columns.Add(EnvironmentProbe.DecodeString(-354395240))
            For k = 1 To CDbl(mv)
                Dim col As New DataColumn
                col.ColumnName = EnvironmentProbe.DecodeString(-354062599) & Trim(Str(k))
                tb2.Columns.Add(col)
            Next

            ' ta2 runs the same query as ta1; its column 3 is the packed column index used to read
            ' deco1 and Vmaxelem.
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354395988)
            Dim ta2 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            i2 = ta2.Rows.Count
            Try
                For para = 0 To i2 - 1
                    Dim r2t As DataRow = tb2.NewRow
                    ' The fixed fields are reassigned with the same values on every category pass;
                    ' only the numbered column changes.
                    For _rowIndex = 1 To i1
                        r2t(EnvironmentProbe.DecodeString(-354356978)) = Val(ta2.Rows(para).Item(0))
                        r2t(EnvironmentProbe.DecodeString(-354395255)) = ta2.Rows(para).Item(1)
                        r2t(EnvironmentProbe.DecodeString(-354395240)) = Vmaxelem(CInt(ta2.Rows(para).Item(3)))
                        r2t(EnvironmentProbe.DecodeString(-354062599) & Trim(Str(_rowIndex))) = deco1(_rowIndex, CInt(ta2.Rows(para).Item(3)))
                    Next
                    tb2.Rows.Add(r2t)
                Next
            Catch ex As System.Exception
                MessageBox.Show(ex.Message)
            End Try

            ' tb2 is bulk-copied into the table prepared above.
            AppUtilities.BulkCopyValue(tb2, EnvironmentProbe.DecodeString(-354355145))

            ' A final statement runs only after both bulk copies have finished.
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354395219)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If
    End Sub

End Class
