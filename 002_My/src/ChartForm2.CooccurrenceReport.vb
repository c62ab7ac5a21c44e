' Writes a square matrix report for the labelled items 1 to AppUtilities.FileIndex to a file the
' user picks, then opens it through the shell. The report has four parts: the raw Values with row
' totals, row proportions, a seven-class coding of each cell, and an optional legend. Modal
' dialogs hand their outcome back through AppUtilities.LastErrorCode, which the callers test right
' after ShowDialog. LoadDataGrid sets AppUtilities.IsHighlighted, which ShowRegistrationDialog and
' HandleMenuItemClick later read to choose their path. ClassifyValues separately turns one row of
' numbers into z-scores and sorts them into seven equal-width bands.
Imports System.Math

Partial Friend NotInheritable Class ChartForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on Button9 clicks. It reads the form's Values matrix and _labelNames, both used 1-based
    ''' from 1 to FileIndex, together with SelectionCombo.Text and ColumnCount. It then either opens
    ''' an existing document or builds a new report.
    ''' </summary>
    Private Sub ExportReport2(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button9.Click
        Dim cf As Integer
        Dim FileN As System.IO.StreamWriter
        Dim i As Integer
        Dim afWB() As Integer
        Dim itemCount As Integer

        ' The choice dialog appears only for larger data sets. With RecordCount = 40, Int(20) = 20
        ' and the dialog opens; with RecordCount = 39, Int(19.5) = 19, so the dialog is skipped
        ' and the code jumps straight to the existing-document path.
        If Int(RecordCount / 2) >= 20 Then

            My.Forms.ChoiceDialog.Text = AppUtilities.Messages(1053)
            ' FileTypeCode picks one of four label sets for the five options. Any other value
            ' matches no Case, so the radio buttons keep whatever text they already had.
            Select Case AppUtilities.FileTypeCode
                Case 1
                    My.Forms.ChoiceDialog.radoption1.Text = EnvironmentProbe.GetString(-354158714)
                    My.Forms.ChoiceDialog.radoption2.Text = EnvironmentProbe.GetString(-354158689)
                    My.Forms.ChoiceDialog.radoption3.Text = EnvironmentProbe.GetString(-354158777)
                    My.Forms.ChoiceDialog.radoption4.Text = EnvironmentProbe.GetString(-354158735)
                    My.Forms.ChoiceDialog.radoption5.Text = EnvironmentProbe.GetString(-354158845)
                Case 2
                    My.Forms.ChoiceDialog.radoption1.Text = EnvironmentProbe.GetString(-354158829)
                    My.Forms.ChoiceDialog.radoption2.Text = EnvironmentProbe.GetString(-354158793)
                    My.Forms.ChoiceDialog.radoption3.Text = EnvironmentProbe.GetString(-354158882)
                    My.Forms.ChoiceDialog.radoption4.Text = EnvironmentProbe.GetString(-354158966)
                    My.Forms.ChoiceDialog.radoption5.Text = EnvironmentProbe.GetString(-354158939)
                Case 3
                    My.Forms.ChoiceDialog.radoption1.Text = EnvironmentProbe.GetString(-354158922)
                    My.Forms.ChoiceDialog.radoption2.Text = UCase(EnvironmentProbe.GetString(-354159024))
                    My.Forms.ChoiceDialog.radoption3.Text = UCase(EnvironmentProbe.GetString(-354159092))
                    My.Forms.ChoiceDialog.radoption4.Text = EnvironmentProbe.GetString(-354159045)
                    My.Forms.ChoiceDialog.radoption5.Text = EnvironmentProbe.GetString(-354158128)
                Case 4
                    My.Forms.ChoiceDialog.radoption1.Text = EnvironmentProbe.GetString(-354158105)
                    My.Forms.ChoiceDialog.radoption2.Text = EnvironmentProbe.GetString(-354158208)
                    My.Forms.ChoiceDialog.radoption3.Text = UCase(EnvironmentProbe.GetString(-354158165))
                    My.Forms.ChoiceDialog.radoption4.Text = EnvironmentProbe.GetString(-354158239)
                    My.Forms.ChoiceDialog.radoption5.Text = EnvironmentProbe.GetString(-354158211)
            End Select

            My.Forms.ChoiceDialog.lblQuestion1.Text = AppUtilities.Messages(1255)

            My.Forms.ChoiceDialog.radoption1.Visible = True
            My.Forms.ChoiceDialog.radoption3.Visible = True
            My.Forms.ChoiceDialog.radoption2.Visible = True
            My.Forms.ChoiceDialog.radoption5.Visible = True
            My.Forms.ChoiceDialog.radoption4.Visible = True
            My.Forms.ChoiceDialog.lblQuestion1.Visible = True
            ' The dialog is modal, so LastErrorCode is read only after the user has closed it.
            My.Forms.ChoiceDialog.ShowDialog()
            ' Code 3 means the dialog was cancelled, so the method closes it and ends without
            ' writing anything.
            If AppUtilities.LastErrorCode = 3 Then
                My.Forms.ChoiceDialog.Close()
                Exit Sub
            End If

        Else
            ' Small data sets force code 1, which leads to the branch that opens the existing
            ' document.
            AppUtilities.LastErrorCode = 1
        End If


        ' Code 1 opens a document whose path is NetworkTimeText followed by a fixed suffix. Any
        ' other code builds a fresh report through the save dialog.
        If AppUtilities.LastErrorCode = 1 Then

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Try
                Dim strReportName As String
                strReportName = AppUtilities.NetworkTimeText + EnvironmentProbe.GetString(-354415912)
                ' Process.Start opens the path with the program the shell links to it. Any
                ' exception, such as a missing file, is caught and shown as a message box.
                System.Diagnostics.Process.Start(strReportName)
            Catch
                MsgBox(EnvironmentProbe.GetString(-353940141))
            End Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Else

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            Dim Spick As String

            ' This becomes the suggested file name in the save dialog, built from the same
            ' NetworkTimeText prefix as the open path above.
            Spick = AppUtilities.NetworkTimeText + EnvironmentProbe.GetString(-354158323)

            Dim oSaveFileDialog1 As Windows.Forms.SaveFileDialog = New Windows.Forms.SaveFileDialog

            oSaveFileDialog1.FileName = Spick
            oSaveFileDialog1.Filter = EnvironmentProbe.GetString(-354109448)
            oSaveFileDialog1.Title = EnvironmentProbe.GetString(-354109545)
            oSaveFileDialog1.InitialDirectory = AppUtilities.DataFolderPath

            ' Or evaluates both sides. If the dialog is cancelled or the name is empty, the method
            ' returns before any file is created.
            If oSaveFileDialog1.ShowDialog() <> DialogResult.OK Or oSaveFileDialog1.FileName = String.Empty Then
                Exit Sub
            End If
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' The second argument False means overwrite. Saving over an existing file replaces its
            ' old content with this report.
            FileN = New System.IO.StreamWriter(oSaveFileDialog1.FileName, False)

            Try
                ' This header block records the current SelectionCombo text and the range 1 to
                ' ColumnCount. Str puts a leading space before non-negative numbers, so 1 is
                ' written as " 1".
                FileN.WriteLine(EnvironmentProbe.GetString(-354110589))
                FileN.WriteLine(EnvironmentProbe.GetString(-354158286))
                FileN.WriteLine(EnvironmentProbe.GetString(-354158355) & SelectionCombo.Text & EnvironmentProbe.GetString(-354030526))
                FileN.WriteLine(EnvironmentProbe.GetString(-354110956))
                FileN.WriteLine(EnvironmentProbe.GetString(-354158436) & Str(1) & EnvironmentProbe.GetString(-354158515) & Str(ColumnCount) & EnvironmentProbe.GetString(-354030526))
                FileN.WriteLine(EnvironmentProbe.GetString(-354110956))
                FileN.WriteLine(EnvironmentProbe.GetString(-354158512))
                FileN.WriteLine(EnvironmentProbe.GetString(-354111763))
                FileN.WriteLine(EnvironmentProbe.GetString(-354157619))
                FileN.WriteLine(EnvironmentProbe.GetString(-354110956))
                FileN.WriteLine(EnvironmentProbe.GetString(-354157692))
                FileN.WriteLine(EnvironmentProbe.GetString(-354110956))
                FileN.WriteLine(EnvironmentProbe.GetString(-354157636))
                FileN.WriteLine(EnvironmentProbe.GetString(-354111763))
                FileN.WriteLine(EnvironmentProbe.GetString(-354114162))
                FileN.WriteLine(EnvironmentProbe.GetString(-353982730))
                FileN.WriteLine(EnvironmentProbe.GetString(-354157704))
                ' First table header: one cell per label, in the same 1-based order that the data
                ' rows use below.
                For _rowIndex = 1 To AppUtilities.FileIndex
                    FileN.WriteLine(EnvironmentProbe.GetString(-354157812) & _labelNames(_rowIndex) & EnvironmentProbe.GetString(-354157801))
                Next _rowIndex

                FileN.WriteLine(EnvironmentProbe.GetString(-354157788))
                FileN.WriteLine(EnvironmentProbe.GetString(-354157775))

                ' afWB holds the row totals of the first table so the second table can divide by
                ' them; index 0 is never used.
                ReDim afWB(AppUtilities.FileIndex)

                ' MaxValue is a form-level field. Starting it at -9999 lets the first cell replace
                ' it, so after the loops it holds the largest cell in the whole matrix, provided
                ' every cell is above -9999.
                MaxValue = -9999

                For _rowIndex = 1 To AppUtilities.FileIndex

                    FileN.WriteLine(EnvironmentProbe.GetString(-354157812) & _labelNames(_rowIndex) & EnvironmentProbe.GetString(-354157801))

                    ' cf is reset for each row, so it sums only that row's FileIndex cells.
                    cf = 0
                    For i = 1 To AppUtilities.FileIndex
                        FileN.WriteLine(EnvironmentProbe.GetString(-353986569) & Str(Values(_rowIndex, i)) & EnvironmentProbe.GetString(-354114389))
                        Values(_rowIndex, i) = Values(_rowIndex, i)
                        cf = cf + Values(_rowIndex, i)
                        If Values(_rowIndex, i) > MaxValue Then MaxValue = Values(_rowIndex, i)
                    Next i
                    ' The row total is written as an extra last column. For a row of 2, 3 and 5,
                    ' the cells are followed by 10.
                    FileN.WriteLine(EnvironmentProbe.GetString(-353986569) & Str(cf) & EnvironmentProbe.GetString(-354114389))
                    FileN.WriteLine(EnvironmentProbe.GetString(-354157775))
                    afWB(_rowIndex) = cf

                Next _rowIndex

                FileN.WriteLine(EnvironmentProbe.GetString(-354113641))
                FileN.WriteLine(EnvironmentProbe.GetString(-354110956))
                FileN.WriteLine(EnvironmentProbe.GetString(-354157883))
                FileN.WriteLine(EnvironmentProbe.GetString(-354110956))
                FileN.WriteLine(EnvironmentProbe.GetString(-354114162))
                FileN.WriteLine(EnvironmentProbe.GetString(-353982730))
                FileN.WriteLine(EnvironmentProbe.GetString(-354157704))
                For _rowIndex = 1 To AppUtilities.FileIndex
                    FileN.WriteLine(EnvironmentProbe.GetString(-354157812) & _labelNames(_rowIndex) & EnvironmentProbe.GetString(-354157801))
                Next _rowIndex
                FileN.WriteLine(EnvironmentProbe.GetString(-354157788))
                FileN.WriteLine(EnvironmentProbe.GetString(-354157775))

                ' Second table: each cell divided by its row total, with the same labels and
                ' layout as the first.
                For _rowIndex = 1 To AppUtilities.FileIndex
                    FileN.WriteLine(EnvironmentProbe.GetString(-354117011))

                    FileN.WriteLine(EnvironmentProbe.GetString(-354157812) & _labelNames(_rowIndex) & EnvironmentProbe.GetString(-354157801))
                    For i = 1 To AppUtilities.FileIndex

                        ' The guard avoids dividing by zero. For the row 2, 3, 5 with total 10, it
                        ' writes 0.2, 0.3 and 0.5, each rounded by the format pattern and turned
                        ' back into a number before Str.
                        If afWB(_rowIndex) > 0 Then
                            FileN.WriteLine(EnvironmentProbe.GetString(-353986569) & Str(CDbl(Format(Values(_rowIndex, i) / afWB(_rowIndex), EnvironmentProbe.GetString(-354028962)))) & EnvironmentProbe.GetString(-354114389))
                        Else
                            ' Rows whose total is zero or negative are written unscaled, after the
                            ' same rounding.
                            FileN.WriteLine(EnvironmentProbe.GetString(-353986569) & Str(CDbl(Format(Values(_rowIndex, i), EnvironmentProbe.GetString(-354028962)))) & EnvironmentProbe.GetString(-354114389))
                        End If

                    Next i
                    ' The last column is always written as 1, not recomputed from the rounded
                    ' cells, so the shown cells may not add up to exactly 1.
                    FileN.WriteLine(EnvironmentProbe.GetString(-353986569) & Str(1) & EnvironmentProbe.GetString(-354114389))
                    FileN.WriteLine(EnvironmentProbe.GetString(-354157775))
                Next _rowIndex
                FileN.WriteLine(EnvironmentProbe.GetString(-354113641))

                ' Work arrays for the classification. classCount = 7 gives the limit arrays
                ' indices 0 to 7, and cellCodes starts with every cell at 0.
                Dim bMVS As Double
                bMVS = 0
                Dim zMatrix(AppUtilities.FileIndex, AppUtilities.FileIndex) As Double
                Dim classCount As Short
                classCount = 7
                Dim upperLimits(classCount) As Double
                Dim lowerLimits(classCount) As Double
                Dim cellCodes(AppUtilities.FileIndex, AppUtilities.FileIndex) As Short

                FileN.WriteLine(EnvironmentProbe.GetString(-354110956))
                FileN.WriteLine(EnvironmentProbe.GetString(-354157840))
                ' These arrays go to Statistics.ClassifyMatrix. Afterwards this method reads back
                ' only cellCodes; zMatrix, the limit arrays and bMVS are not used again here.
                Statistics.ClassifyMatrix(Values, itemCount, zMatrix, classCount, upperLimits, lowerLimits, cellCodes, bMVS)
                FileN.WriteLine(EnvironmentProbe.GetString(-354114162))
                FileN.WriteLine(EnvironmentProbe.GetString(-353982730))
                FileN.WriteLine(EnvironmentProbe.GetString(-354157704))

                For _rowIndex = 1 To AppUtilities.FileIndex
                    FileN.WriteLine(EnvironmentProbe.GetString(-354157812) & _labelNames(_rowIndex) & EnvironmentProbe.GetString(-354157801))
                Next _rowIndex
                FileN.WriteLine(EnvironmentProbe.GetString(-354157775))

                For _rowIndex = 1 To AppUtilities.FileIndex
                    FileN.WriteLine(EnvironmentProbe.GetString(-354157812) & _labelNames(_rowIndex) & EnvironmentProbe.GetString(-354157801))
                    cf = 0

                    ' Codes 1 to 7 each write one fixed fragment. A cell whose code is 0 or
                    ' outside 1 to 7 writes nothing, so that row comes out with fewer cells.
                    For i = 1 To AppUtilities.FileIndex
                        If cellCodes(_rowIndex, i) = 1 Then FileN.WriteLine(EnvironmentProbe.GetString(-354157946))
                        If cellCodes(_rowIndex, i) = 2 Then FileN.WriteLine(EnvironmentProbe.GetString(-354158013))
                        If cellCodes(_rowIndex, i) = 3 Then FileN.WriteLine(EnvironmentProbe.GetString(-354158072))
                        If cellCodes(_rowIndex, i) = 4 Then FileN.WriteLine(EnvironmentProbe.GetString(-354157099))
                        If cellCodes(_rowIndex, i) = 5 Then FileN.WriteLine(EnvironmentProbe.GetString(-354157166))
                        If cellCodes(_rowIndex, i) = 6 Then FileN.WriteLine(EnvironmentProbe.GetString(-354157217))
                        If cellCodes(_rowIndex, i) = 7 Then FileN.WriteLine(EnvironmentProbe.GetString(-354157276))
                    Next i

                    FileN.WriteLine(EnvironmentProbe.GetString(-354157775))

                Next _rowIndex
                FileN.WriteLine(EnvironmentProbe.GetString(-354113641))
                FileN.WriteLine(EnvironmentProbe.GetString(-354110956))

                ' The legend block is written only when there are at least three items.
                If AppUtilities.FileIndex >= 3 Then

                    FileN.WriteLine(EnvironmentProbe.GetString(-354110956))
                    FileN.WriteLine(EnvironmentProbe.GetString(-354157342))

                    FileN.WriteLine(EnvironmentProbe.GetString(-354157432))
                    FileN.WriteLine(EnvironmentProbe.GetString(-354157432))
                    FileN.WriteLine(EnvironmentProbe.GetString(-354157405))
                    FileN.WriteLine(EnvironmentProbe.GetString(-354157405))
                    FileN.WriteLine(EnvironmentProbe.GetString(-354157405))
                    FileN.WriteLine(EnvironmentProbe.GetString(-354157405))
                    FileN.WriteLine(EnvironmentProbe.GetString(-354157405))
                    FileN.WriteLine(EnvironmentProbe.GetString(-354157405))
                    FileN.WriteLine(EnvironmentProbe.GetString(-354157405))
                    FileN.WriteLine(EnvironmentProbe.GetString(-354157497))
                    FileN.WriteLine(EnvironmentProbe.GetString(-354157465))
                    FileN.WriteLine(EnvironmentProbe.GetString(-354157523))
                    FileN.WriteLine(EnvironmentProbe.GetString(-354156565))
                    FileN.WriteLine(EnvironmentProbe.GetString(-354156623))
                    FileN.WriteLine(EnvironmentProbe.GetString(-354156673))
                    FileN.WriteLine(EnvironmentProbe.GetString(-354156859))
                    FileN.WriteLine(EnvironmentProbe.GetString(-354156925))
                    FileN.WriteLine(EnvironmentProbe.GetString(-354156982))
                    FileN.WriteLine(EnvironmentProbe.GetString(-354157775))
                    FileN.WriteLine(EnvironmentProbe.GetString(-354110956))
                    FileN.WriteLine(EnvironmentProbe.GetString(-354113641))
                End If

                FileN.WriteLine(EnvironmentProbe.GetString(-354110956))
                FileN.WriteLine(EnvironmentProbe.GetString(-354110956))
                FileN.WriteLine(EnvironmentProbe.GetString(-354113626))

            Finally
                ' Dispose runs even if a write throws, which closes the file. This must happen
                ' before Process.Start below, so the shell opens a complete file that is no longer
                ' held open by the writer.
                FileN.Dispose()
            End Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' Opens the saved report with the shell. A failure shows the same message as the
            ' existing-document path.
            Try
                Dim strFileName As String
                strFileName = oSaveFileDialog1.FileName
                System.Diagnostics.Process.Start(strFileName)
            Catch
                MsgBox(EnvironmentProbe.GetString(-353940141))
            End Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Computes z-scores for Arow(2) to Arow(npl) around zT and assigns each one a band code from 1
    ''' to 7. The results come back only through the ByRef arrays zval, zvalup, zvaldo and zcodechi.
    ''' Index 1 of Arow, zval and zcodechi is never touched, and zvalup and zvaldo need indices up
    ''' to 7. The seven bands are hard-coded, while num sets only their width.
    ''' </summary>
    Public Function ClassifyValues( _
        ByRef Arow As Double(), _
        ByRef npl As Double, _
        ByRef zval As Double(), _
        ByRef num As Short, _
        ByRef zvalup As Double(), _
        ByRef zvaldo As Double(), _
        ByRef zcodechi As Integer(), _
        ByRef zT As Double)


        Dim il As Integer
        Dim Σ As Double
        Dim zvalmax As Double
        Dim zvalmin As Double
        Dim zvalrange As Double
        Dim zvalstep As Double
        Σ = 0
        ' The squared deviations are divided by npl, not by the npl-1 terms that are summed. For
        ' npl = 3, Arow(2) = 4, Arow(3) = 8 and zT = 6: (4 + 4) / 3 = 2.667, whose square root is
        ' 1.633, so the z-values are -1.22 and 1.22.
        For il = 2 To npl
            Σ = Σ + ((Arow(il) - zT) ^ 2)
        Next il
        Σ = Σ / (npl)
        Σ = Sqrt(Σ)
        For il = 2 To npl
            zval(il) = (Arow(il) - zT) / Σ
        Next il
        ' These sentinels assume every z-value lies strictly between -999999 and 999999.
        zvalmax = -999999
        zvalmin = 999999
        For il = 2 To npl
            If zval(il) > zvalmax Then zvalmax = zval(il)
            If zval(il) < zvalmin Then zvalmin = zval(il)
        Next il
        ' Adding the absolute values equals zvalmax - zvalmin only when zvalmin <= 0 <= zvalmax.
        zvalrange = Abs(zvalmin) + Abs(zvalmax)
        zvalstep = zvalrange / num

        ' Band k runs from zvalmin + (k-1)*step to that value plus step, and the top of band 7 is
        ' pinned to zvalmax. With min -1.5, max 2.0 and num 7, the step is 0.5 and the bands are
        ' -1.5 to -1.0, -1.0 to -0.5, and so on up to 1.5 to 2.0.
        zvaldo(1) = zvalmin
        zvalup(1) = zvalmin + zvalstep
        zvaldo(2) = zvaldo(1) + zvalstep
        zvalup(2) = zvalup(1) + zvalstep
        zvaldo(3) = zvaldo(2) + zvalstep
        zvalup(3) = zvalup(2) + zvalstep
        zvaldo(4) = zvaldo(3) + zvalstep
        zvalup(4) = zvalup(3) + zvalstep
        zvaldo(5) = zvaldo(4) + zvalstep
        zvalup(5) = zvalup(4) + zvalstep
        zvaldo(6) = zvaldo(5) + zvalstep
        zvalup(6) = zvalup(5) + zvalstep
        zvaldo(7) = zvaldo(6) + zvalstep
        zvalup(7) = zvalmax

        ' The tests run from band 7 down to band 1, and each later match overwrites the earlier
        ' one. A value on a shared edge therefore gets the lower code: z = -1.0 matches bands 2
        ' and 1 and ends as 1. A value that falls in no band keeps its previous zcodechi.
        For il = 2 To npl
            If zval(il) <= zvalmax And zval(il) >= zvaldo(7) Then zcodechi(il) = 7
            If zval(il) <= zvalup(6) And zval(il) >= zvaldo(6) Then zcodechi(il) = 6
            If zval(il) <= zvalup(5) And zval(il) >= zvaldo(5) Then zcodechi(il) = 5
            If zval(il) <= zvalup(4) And zval(il) >= zvaldo(4) Then zcodechi(il) = 4
            If zval(il) <= zvalup(3) And zval(il) >= zvaldo(3) Then zcodechi(il) = 3
            If zval(il) <= zvalup(2) And zval(il) >= zvaldo(2) Then zcodechi(il) = 2
            If zval(il) <= zvalup(1) And zval(il) >= zvaldo(1) Then zcodechi(il) = 1

        Next il

    End Function

    ''' <summary>
    ''' Rebuilds the export table and shows it in the grid, styled in pairs of text and number
    ''' columns. It hides the chart views and leaves only the buttons that apply to the grid
    ''' enabled.
    ''' </summary>
    Private Sub LoadDataGrid()

        Dim k As Integer
        ' Setting IsHighlighted tells ShowRegistrationDialog and HandleMenuItemClick that the grid
        ' view is active.
        AppUtilities.IsHighlighted = True
        Call ReportExporter2.BuildExportTable(2)
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354118737)

        Dim ik As System.Data.DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim Ask As Integer = 1
        ' Each column whose first five characters match the fixed prefix is renamed to fixed text
        ' followed by Str(Ask). Because Str adds a leading space, the counter appears as " 1", "
        ' 2" and so on, in column order.
        For _rowIndex = 0 To ik.Columns.Count - 1
            If Strings.Left(ik.Columns(_rowIndex).ColumnName, 5) = EnvironmentProbe.GetString(-354118817) Then
                ik.Columns(_rowIndex).ColumnName = EnvironmentProbe.GetString(-353986236) & Str(Ask)
                Ask = Ask + 1
            End If
        Next

        ' The grid is unbound before Rows.Clear, because DataGridView does not allow the rows of a
        ' data-bound grid to be cleared in code.
        GetDataGridView1().DataSource = Nothing
        GetDataGridView1().Rows.Clear()
        GetDataGridView1().DataSource = ik

        ' Odd-indexed columns get the number format, grey back color, right alignment and width
        ' 70. Even-indexed columns are 180 wide, white when IsAnimated is set and light yellow
        ' otherwise.
        For _rowIndex = 0 To GetDataGridView1().Columns.Count - 1

            If IsOddIndex(_rowIndex) Then

                GetDataGridView1().Columns(_rowIndex).DefaultCellStyle.Format = EnvironmentProbe.GetString(-354025613)
                GetDataGridView1().Columns(_rowIndex).DefaultCellStyle.BackColor = Color.LightGray
                GetDataGridView1().Columns(_rowIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                GetDataGridView1().Columns(_rowIndex).Width = 70
            Else
                If AppUtilities.IsAnimated Then
                    GetDataGridView1().Columns(_rowIndex).DefaultCellStyle.BackColor = Color.White
                Else
                    GetDataGridView1().Columns(_rowIndex).DefaultCellStyle.BackColor = Color.LightYellow
                End If
                GetDataGridView1().Columns(_rowIndex).Width = 180

            End If
        Next _rowIndex

        ' In the number columns, cells equal to 0 get the same fore and back color, which hides
        ' the zero.
        For _rowIndex = 0 To GetDataGridView1().RowCount - 1
            For k = 0 To GetDataGridView1().Columns.Count - 1
                If IsOddIndex(k) Then
                    If GetDataGridView1().Rows(_rowIndex).Cells(k).Value = Convert.ToDouble(0) Then
                        GetDataGridView1().Rows(_rowIndex).Cells(k).Style = New DataGridViewCellStyle With
                        {
                            .ForeColor = Color.LightGray,
                            .BackColor = Color.LightGray
                        }
                    End If

                End If
            Next k
        Next _rowIndex


        ' Sorting is turned off for every column.
        For Each Column As DataGridViewColumn In GetDataGridView1().Columns
            Column.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        GetDataGridView1().Refresh()
        GetButton17().Enabled = False
        GetButton15().Enabled = False
        SecondaryButton.Enabled = False
        GetButton17().Enabled = False
        GetButton18().Enabled = False
        GetButton19().Enabled = False
        TertiaryButton.Enabled = False
        PrimaryButton2.Enabled = True
        GetDataGridView1().Visible = True
        GetGraphSheet().Visible = False
        GetGraphControl().Visible = False
        GetChartControl().Visible = False
        GetResultsPanel().Visible = False

        PrimaryButton.Enabled = True
        PrimaryButton.Focus()

    End Sub

    ''' <summary>
    ''' Shows frmSelect and handles its cancel code. Otherwise it builds a message from the domain
    ''' name and the labels, then refreshes either the export table or the grid, depending on
    ''' IsHighlighted.
    ''' </summary>
    Private Sub ShowRegistrationDialog(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        My.Forms.frmSelect.Text = EnvironmentProbe.GetString(-354136880)
        My.Forms.frmSelect.ShowDialog()
        ' Code 3 is reset to 0 so later checks do not see it again. The registry value is then
        ' stored as the string " 1", with the leading space that Str adds.
        If AppUtilities.LastErrorCode = 3 Then
            AppUtilities.LastErrorCode = 0

            My.Computer.Registry.SetValue(EnvironmentProbe.GetString(-353903253), EnvironmentProbe.GetString(-354356255), Str(1), Microsoft.Win32.RegistryValueKind.String)
            Exit Sub
        End If

        AppUtilities.Labels(1) = AppUtilities.Labels(1)
        ' When Labels(1) is empty, the message leaves out Labels(3); otherwise Labels(3) is
        ' inserted between the domain name and the closing text.
        If AppUtilities.Labels(1) = String.Empty Then
            AppUtilities.LastError = EnvironmentProbe.GetString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-354156950)
        Else
            AppUtilities.LastError = EnvironmentProbe.GetString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-354029097) & AppUtilities.Labels(3) & EnvironmentProbe.GetString(-354156950)
        End If

        Dim k As Integer = 2

        ' When IsHighlighted is True, LoadDataGrid runs, and it calls BuildExportTable(2) itself
        ' before refilling the grid.
        If AppUtilities.IsHighlighted = False Then
            Call ReportExporter2.BuildExportTable(k)
        Else
            LoadDataGrid()

        End If


    End Sub

    ''' <summary>
    ''' Returns True when num has a nonzero remainder mod 2. Negative numbers work as well: -3 Mod 2
    ''' is -1, which is nonzero, so the result is True.
    ''' </summary>
    Public Shared Function IsOddIndex(ByVal num As Integer) As Boolean

        Dim oddeven As Integer
        oddeven = num Mod 2
        IsOddIndex = (oddeven <> 0)
    End Function

    ''' <summary>
    ''' Runs on clicks in the gallery context menu. Select Case compares the clicked item's text
    ''' with each Case in order, and only the first match runs. It sets IncludeTotals before any
    ''' branch.
    ''' </summary>
    Private Sub HandleMenuItemClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles GalleryContextMenu.ItemClicked

        Dim by As DataGridView = Nothing

        GetGalleryContextMenu().Hide()

        AppUtilities.IncludeTotals = True

        Dim s As String = eventArgs.ClickedItem.ToString
        by = GetDataGridView1()
        Dim exFilename As String = EnvironmentProbe.GetString(-354046209)

        Select Case s

            Case GetGalleryContextMenu().Items(0).Text
                ' Item 0 toggles between two views, chosen by the header of grid column 0. If the
                ' header matches neither expected text, the click does nothing.
                If GetDataGridView1().Columns(0).HeaderCell.Value = EnvironmentProbe.GetString(-354053229) Or GetDataGridView1().Columns(0).HeaderCell.Value = EnvironmentProbe.GetString(-354084212) Then
                    If GetDataGridView1().Columns(0).HeaderCell.Value = EnvironmentProbe.GetString(-354053229) Then

                        ' The item's text is changed first so the menu offers the other view next
                        ' time.
                        GetGalleryContextMenu().Items(0).Text = EnvironmentProbe.GetString(-354157043)

                        RefreshResultsGrid(Me, New System.EventArgs())

                    Else

                        GetGalleryContextMenu().Items(0).Text = AppUtilities.Messages(1743)
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-354157018)
                        Dim x1 As System.Data.DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        ' The grid is unbound before Rows.Clear for the same data-binding reason
                        ' as in LoadDataGrid.
                        GetDataGridView1().DataSource = Nothing
                        GetDataGridView1().Rows.Clear()
                        GetDataGridView1().DataSource = x1

                        GetDataGridView1().Columns(2).HeaderText = EnvironmentProbe.GetString(-354164372)


                        ' When a column has no font of its own, the grid's default font is used.
                        ' Combining its style with Bold keeps flags such as italic that were
                        ' already set.
                        Dim cellStyle0 As DataGridViewCellStyle = GetDataGridView1().Columns(0).DefaultCellStyle
                        Dim fnt0 As Font = cellStyle0.Font
                        If fnt0 Is Nothing Then
                            fnt0 = GetDataGridView1().DefaultCellStyle.Font
                        End If
                        cellStyle0.Font = New Font(fnt0, fnt0.Style Or FontStyle.Bold)
                        cellStyle0 = Nothing

                        Dim cellStyle1 As DataGridViewCellStyle = GetDataGridView1().Columns(1).DefaultCellStyle
                        Dim fnt1 As Font = cellStyle1.Font
                        If fnt1 Is Nothing Then
                            fnt1 = GetDataGridView1().DefaultCellStyle.Font
                        End If
                        cellStyle1.Font = New Font(fnt1, fnt1.Style Or FontStyle.Bold)
                        cellStyle1 = Nothing
                        Dim cellStyle2 As DataGridViewCellStyle = GetDataGridView1().Columns(2).DefaultCellStyle
                        Dim fnt2 As Font = cellStyle2.Font
                        If fnt2 Is Nothing Then
                            fnt2 = GetDataGridView1().DefaultCellStyle.Font
                        End If
                        cellStyle2.Font = New Font(fnt2, fnt2.Style Or FontStyle.Bold)
                        cellStyle2 = Nothing


                        With GetDataGridView1()
                            .Columns(0).DefaultCellStyle.Format = EnvironmentProbe.GetString(-354164464)
                            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                            .RowsDefaultCellStyle.BackColor = Color.WhiteSmoke
                            .AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.Lavender


                        End With

                        GetDataGridView1().Columns(0).Width = 120
                        GetDataGridView1().Columns(1).Width = 250
                        GetDataGridView1().Columns(2).Width = 1500


                        GetGraphSheet().Visible = False
                        GetGraphControl().Visible = False
                        GetChartControl().Visible = False
                        GetDataGridView1().Visible = True
                        GetDataGridView1().Refresh()
                        PrimaryButton.Enabled = True
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

                    End If
                End If

            ' Exports the grid to Excel through AppUtilities under the fixed file name.
            Case AppUtilities.Messages(1735)
                If AppUtilities.IsHighlighted = True Then exFilename = EnvironmentProbe.GetString(-354046209)

                AppUtilities.ExportGridToExcel(by, exFilename)


            ' Exports the grid as a delimited text file under its own fixed name.
            Case AppUtilities.Messages(1734)
                Dim exxFilename As String = EnvironmentProbe.GetString(-353939631)
                AppUtilities.ExportGridToDelimited(by, exxFilename)

            Case EnvironmentProbe.GetString(-354064971)

                ' This reads row index 1, column 1, so the grid needs at least two rows and a
                ' non-null value in that cell. If either of the two fixed texts appears in it, Fnd
                ' becomes False and the other message is chosen.
                Dim SalCel2 As String = GetDataGridView1().Rows(1).Cells(1).Value.ToString
                Dim Fnd As Boolean = True
                If SalCel2.Contains(EnvironmentProbe.GetString(-354028885)) Then Fnd = False
                If SalCel2.Contains(EnvironmentProbe.GetString(-354028877)) Then Fnd = False
                If Fnd Then

                    AppUtilities.LastError = EnvironmentProbe.GetString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-354164454)
                Else

                    AppUtilities.LastError = EnvironmentProbe.GetString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetString(-354164535)

                End If

                ' This step runs only while the form is visible. TryCast gives Nothing when the
                ' grid's DataSource is not a DataTable, and that value is what RemoveQuotes
                ' receives.
                If Me.Visible Then
                    Dim rDataGridView1 As DataGridView
                    rDataGridView1 = GetDataGridView1()
                    Dim x1 As New DataTable
                    x1 = TryCast(rDataGridView1.DataSource, DataTable)
                    Dim resultText As String = Nothing

                    Call Statistics.RemoveQuotes(x1, resultText)


                End If

        End Select

    End Sub

End Class
