' Builds a two-column table of concepts and their sentences, then shows it in the grid in place of
' the chart. One query lists the codes, and a second query runs once per code: the first field of
' its first row gives the concept, and every row adds a lowercased sentence with its number.
Partial Friend NotInheritable Class ChartForm3
    Inherits System.Windows.Forms.Form

    Private Sub LoadGrid2()
        Dim T As New DataTable
        T.Columns.Add(rs_Concepts)    ' 0
        T.Columns.Add(rs_Sentences)


        AppUtilities.CommandText = rs_select_sentences_codes
        Dim CODES_Matrix As DataTable
        Dim row_custom_list As DataRow
        Dim CODES_Context As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        For _rowIndex = 0 To CODES_Context.Rows.Count - 1
            Dim ONE_Code As String = CODES_Context.Rows(_rowIndex)(0)
            ' The code is placed between the two query fragments to form that code's own query.
            AppUtilities.CommandText = rs_select_sentences_code & ONE_Code & rs_conclude
            CODES_Matrix = AppUtilities.FillDataTable(AppUtilities.CommandText)

            row_custom_list = T.NewRow
            ' This assumes each code returns at least one row, because an empty result makes
            ' Rows(0) throw.
            row_custom_list(rs_Concepts) = CODES_Matrix.Rows(0)(0)


            For _columnIndex = 0 To CODES_Matrix.Rows.Count - 1
                ' Each sentence gets its number padded on the left with spaces to five
                ' characters, e.g. 42 becomes "   42", followed by a blank line.
                row_custom_list(rs_Sentences) += LCase(CODES_Matrix.Rows(_columnIndex)(1)) & ": " & Format(CODES_Matrix.Rows(_columnIndex)(2), "0").PadLeft(5) & vbCrLf & vbCrLf
            Next

            T.Rows.Add(row_custom_list)

        Next

        ' Unbinding first lets Rows.Clear run, because a bound grid refuses to clear its rows.
        Me.DataGrid.DataSource = Nothing
        Me.DataGrid.Rows.Clear()
        Me.DataGrid.DataSource = T

        ' The grid's panel takes the chart's place on screen.
        Me.PrimaryChart.Visible = False
        Me.MarginPanel.Visible = True
    End Sub
End Class
