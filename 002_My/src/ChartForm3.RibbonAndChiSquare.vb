' Holds the form's ribbon gallery item fields and two routines that read SQL Server tables through
' data adapters, compute per-row values and bulk-copy the results back into database tables.
' LoadMatrixTable copies a query's numeric columns into a 1-based matrix and passes it to
' Statistics.AnalyzeMatrix. It then stores the absolute value of the matrix's first column against
' each row number. ComputeChiSquare reads three counts into class fields, then for each fetched
' row builds a 2x2 contingency table and sums its four chi-square terms into b1x. Both routines
' share AppUtilities' CommandText, FileSizeBytes and Connection, setting CommandText before each
' call that reads it.
Partial Friend NotInheritable Class ChartForm3
    Inherits System.Windows.Forms.Form

#Region "Ribbon"

    ''' <summary>
    ''' Gallery items are declared WithEvents so handlers can bind to their events with Handles
    ''' clauses; each one must still be created and placed in a gallery before it can raise
    ''' anything.
    ''' </summary>
    Friend WithEvents galleryItem5 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem6 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem7 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem8 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem9 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem10 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem11 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem12 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem13 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem14 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem15 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem16 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem17 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem18 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem19 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem20 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem21 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem22 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem23 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem24 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem25 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem26 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem27 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem28 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem29 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem30 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem31 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem32 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem33 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem34 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem35 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem36 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem37 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem38 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem39 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem40 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem41 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem42 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem43 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem44 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem45 As Nevron.UI.WinForm.Controls.NGalleryItem

    Public WithEvents galleryMainPanel As Nevron.UI.WinForm.Controls.NGalleryPanel
    Friend WithEvents galleryItem46 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem47 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem48 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem49 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem50 As Nevron.UI.WinForm.Controls.NGalleryItem

    Friend WithEvents galleryMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents galleryItem51 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem52 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents galleryItem53 As Nevron.UI.WinForm.Controls.NGalleryItem
#End Region

    ''' <summary>
    ''' Copies the base creation parameters and ORs one extra extended-style bit into ExStyle, so
    ''' every style bit the base class set is kept.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property


#Region "Example"
    Private Sub LoadMatrixTable(ByRef b1x() As Integer)
        Dim datamatrix(,) As Single
        ReDim datamatrix(10000, 150)
        Dim totalw(,) As Single
        ReDim totalw(10000, 150)
        Dim correlation(,) As Single
        ReDim correlation(150, 150)
        Dim score(,,) As Single
        ReDim score(10000, 150, 4)
        Dim loading(,,) As Single
        ReDim loading(10000, 150, 4)

        Dim sourceTable As New DataTable
        Dim adapter As New SqlClient.SqlDataAdapter(EnvironmentProbe.GetString(-354061896), AppUtilities.Connection)

        adapter.Fill(sourceTable)
        ' The matrix is sized with inclusive upper bounds, giving index 0 plus 1..cols3 and
        ' 1..rows3; slot 0 on each axis is never filled. The last four source columns are left out
        ' of the count.
        Dim rows3 As Integer = sourceTable.Rows.Count
        Dim cols3 As Integer = sourceTable.Columns.Count - 4
        Dim matrix(,) As Single = New Single(cols3, rows3) {}

        Dim chbLoadRawMatrix As Boolean = True

        For _rowIndex = 0 To sourceTable.Rows.Count - 1
            For _columnIndex = 1 To cols3
                ' Source column 0 is skipped and rows shift by one. For example, with a 10-column
                ' result cols3 is 6, so source columns 1 to 6 of row 0 land in matrix(1..6, 1).
                matrix(_columnIndex, _rowIndex + 1) = CSng(sourceTable.Rows(_rowIndex).Item(_columnIndex))
            Next
        Next

        AppUtilities.LastErrorCode = 1911
        ' Arrays are passed by reference, so column 1 is read only after this call; whatever
        ' AnalyzeMatrix leaves in it is what gets stored.
        Statistics.AnalyzeMatrix(b1x, matrix, rows3, cols3, chbLoadRawMatrix)

        Dim table3 As New DataTable
        table3.Columns.Add(EnvironmentProbe.GetString(-354061972))
        table3.Columns.Add(EnvironmentProbe.GetString(-354061965))

        Try
            For _rowIndex = 1 To rows3
                ' This inner loop runs exactly once, so table3 gets one row per source row,
                ' numbered 1 to rows3.
                For _columnIndex = 1 To 1
                    Dim row4 As DataRow = table3.NewRow
                    row4(EnvironmentProbe.GetString(-354061972)) = _rowIndex
                    row4(EnvironmentProbe.GetString(-354061965)) = Math.Abs(matrix(1, _rowIndex))
                    table3.Rows.Add(row4)
                Next
            Next
        Catch ex As Exception
            ' The error is only shown, not rethrown, so any rows already added are still
            ' bulk-copied below.
            MessageBox.Show(ex.Message)
        End Try

        Dim Newtablename2 As String = "Ncoor_component"
        ' The target table is prepared and the follow-up command is run before the bulk copy, so
        ' the copy writes into that table.
        AppUtilities.RunConditionalUpdate(Newtablename2)
        AppUtilities.CommandText = "Newtable_idcols_name"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.BulkCopyValue(table3, "Ncoor_component")
        'rapidly push the datatable to new table in the current database

        Dim Ncoor(1, 1) As Single
        Dim localWcoor(1, 1) As Single
        Dim NLcoor(1, 1) As Single
        Dim ContxtVect(1, 1, 1) As Single
        Dim ContxtLoad As Single(,,) = New Single(1, 1, 1) {}

    End Sub

    Private Sub ComputeChiSquare(ByRef b1x() As Double)

        Dim newstr, newstr1 As String
        Dim datatable5 As DataTable
        Dim q1, q2, ds2, q222, n, n2, m1n, mn, m1n1, nn, d0, d1, d2, d3 As Single
        Dim b() As Double
        Dim adapter As SqlClient.SqlDataAdapter

        'select the first column of thesaurus (words)
        If AppUtilities.StateCodes(35) = 15 Then
            ' No topic was selected
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354062122)
            ' FileSizeBytes serves as the output buffer for ReadFirstLong and CountRows; it is
            ' reset to zero before each call so a stale count cannot leak into the field.
            AppUtilities.FileSizeBytes = 0
            AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            _seriesCount = CInt(AppUtilities.FileSizeBytes)
        Else
            If AppUtilities.Labels(1) = EnvironmentProbe.GetString(-354062089) Then
                If AppUtilities.Labels(2) <> EnvironmentProbe.GetString(-354029095) Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354062201)
                Else
                    'thesaurus
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-354062314)
                End If
            Else
                'list of words in the single column
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354061395)
            End If
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            _seriesCount = CInt(AppUtilities.FileSizeBytes)
        End If

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354061445)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        ' b is sized to _sampleCount + 1 elements because ReDim takes an upper bound, and it is
        ' indexed by the fetched row.
        _sampleCount = CInt(AppUtilities.FileSizeBytes)
        ReDim b(_sampleCount)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354061509)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        _pageIndex = CInt(AppUtilities.FileSizeBytes)

        AppUtilities.CommandText = EnvironmentProbe.GetString(-354061587)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        adapter = New SqlClient.SqlDataAdapter(EnvironmentProbe.GetString(-354061661), AppUtilities.Connection)
        datatable5 = New DataTable
        adapter.Fill(datatable5)

        For _rowIndex = 0 To datatable5.Rows.Count - 1

            ' When _pageIndex equals _seriesCount, no statistic is computed, and b1x keeps
            ' whatever value it already held for this row.
            If _pageIndex <> _seriesCount Then
                q1 = CSng(datatable5.Rows(_rowIndex).Item(2))
                q2 = CSng(datatable5.Rows(_rowIndex).Item(3) - q1)
                ds2 = CSng(datatable5.Rows(_rowIndex).Item(4) - q1)
                ' Treats _seriesCount as the grand total N. Column 2 is the joint count, columns 3
                ' and 4 are marginals from which the joint count is removed, and q222 is the
                ' remainder of the table.
                q222 = _seriesCount - (q1 + q2 + ds2)

                ' Rows whose joint count or remainder cell is zero are skipped, leaving b1x
                ' unchanged for that row.
                If q222 <> 0 And q1 <> 0 Then

                    _minValue = q1 + q2
                    _maxValue = ds2 + q222
                    n = q1 + ds2
                    n2 = q2 + q222

                    ' The expected count for each cell is its row total times its column total
                    ' divided by N, and each term below is (observed - expected)^2 / expected.
                    ' Worked example: N=100 with columns 10, 30 and 20 gives cells 10, 20, 10 and
                    ' 60. Row totals are 30 and 70, column totals 20 and 80, and the expected
                    ' counts are 6, 24, 14 and 56. The terms are 2.667, 0.667, 1.143 and 0.286,
                    ' summing to about 4.762.
                    m1n = _minValue * n / _seriesCount
                    mn = _minValue * n2 / _seriesCount
                    m1n1 = _maxValue * n / _seriesCount
                    nn = _maxValue * n2 / _seriesCount

                    d0 = CSng(Math.Pow((q1 - m1n), 2) / m1n)
                    d1 = CSng(Math.Pow((q2 - mn), 2) / mn)
                    d2 = CSng(Math.Pow((ds2 - m1n1), 2) / m1n1)
                    d3 = CSng(Math.Pow((q222 - nn), 2) / nn)
                    b1x(_rowIndex) = d0 + d1 + d2 + d3
                End If
            End If
            ' The result is stored back into a named column of the fetched row, then read from
            ' there into b, so b and that column hold the same values for every row, including
            ' skipped ones.
            datatable5.Rows(_rowIndex).Item(EnvironmentProbe.GetString(-354061723)) = b1x(_rowIndex)
            b(_rowIndex) = CDbl(datatable5.Rows(_rowIndex).Item(EnvironmentProbe.GetString(-354061723)))

        Next

        ' The same name is used for the conditional update and as the bulk-copy target. The
        ' command in between runs after the update and before datatable5, with its updated column,
        ' is copied.
        newstr = EnvironmentProbe.GetString(-354052725)
        AppUtilities.RunConditionalUpdate(newstr)
        AppUtilities.CommandText = EnvironmentProbe.GetString(-354061720)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        newstr1 = EnvironmentProbe.GetString(-354052725)
        AppUtilities.BulkCopyValue(datatable5, newstr1)
    End Sub
#End Region

End Class
