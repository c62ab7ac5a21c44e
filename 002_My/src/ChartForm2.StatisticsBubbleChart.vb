' Builds the data for a bubble chart from a database query and shows it in a modal
' BubbleChartForm. Each routine checks the two numbers typed in GetComboBox7 and txtOutVr_Al
' against AppUtilities.ZoomLevel. It then fills a query into a DataTable and copies the rows into
' shared AppUtilities arrays: MeanValues, DeviationValues, MinimumValues and ReportHeaders use
' slots 1 to n, while MaximumValues and CategoryNames use 0 to n-1. Those arrays, ExportTemplate,
' ImportTemplate and ProcessedCount are set before the chart form opens. After it closes they are
' shrunk back to one element and cleared. RunAnalysis2 splices the typed numbers into its query
' text, while RunAnalysisWithOptions reads them as column positions and computes MaximumValues
' from a second query.
Partial Friend NotInheritable Class ChartForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Proceeds only when ZoomLevel is at least 3 and the typed numbers satisfy 1 &lt;= from &lt;
    ''' to &lt; ZoomLevel; any failed check shows a message and returns before a query runs or a
    ''' shared array is resized.
    ''' </summary>
    Private Sub RunAnalysis2()

        pnlParameters.Visible = False
        ' ZoomLevel is the upper bound for both typed numbers, and below 3 no pair can satisfy
        ' from >= 1, to > from and to < ZoomLevel.
        If AppUtilities.ZoomLevel < 3 Then
            MsgBox(EnvironmentProbe.dgh(-353943523))
            Exit Sub
        End If
        ' Val reads leading digits and gives 0 for non-numeric text, so two empty boxes (0 >= 0)
        ' are stopped here, before the range checks.
        If Val(Trim(GetComboBox7().Text)) >= Val(Trim(txtOutVr_Al.Text)) Then
            MsgBox(EnvironmentProbe.dgh(-354052382))
            Exit Sub
        End If
        ' Together with the range check below, rejecting an upper value equal to ZoomLevel keeps
        ' nextValue, one above it, no larger than ZoomLevel.
        If txtOutVr_Al.Text = AppUtilities.ZoomLevel Then
            MsgBox(EnvironmentProbe.dgh(-354052469) & Str(AppUtilities.ZoomLevel))
            Exit Sub
        End If

        Dim totalCount As Integer
        Dim fromValue As Short
        Dim toValue As Short
        Dim nextValue As Short
        Dim resultTable As DataTable
        Dim meanColumn As Short
        Dim deviationColumn As Short
        Dim minimumColumn As Short
        Dim rowCount As Integer
        Dim firstIndex As Short
        Dim lastIndex As Integer

        totalCount = AppUtilities.ZoomLevel

        ' Text such as "abc" gives Val 0 and fails the lower bound; FileClose(2) closes file
        ' number 2 before leaving.
        If Val(Trim(GetComboBox7().Text)) < 1 Or Val(Trim(GetComboBox7().Text)) > totalCount Then
            MsgBox(AppUtilities.Messages(835))
            GetComboBox7().Focus()
            FileClose(2)
            Exit Sub
        End If
        If Val(Trim(txtOutVr_Al.Text)) < 1 Or Val(Trim(txtOutVr_Al.Text)) > totalCount Then
            MsgBox(AppUtilities.Messages(919))
            txtOutVr_Al.Focus()
            FileClose(2)
            Exit Sub
        End If

        If AppUtilities.IsDirty = False Then
            AppUtilities.Labels(13) = EnvironmentProbe.dgh(-354346537)
        End If

        ' Example: 2 in the combo and 5 in the text box give fromValue 2, toValue 5 and nextValue
        ' 6; storing Val's Double in a Short rounds any fraction.
        fromValue = Val(Trim(GetComboBox7().Text))
        toValue = Val(Trim(txtOutVr_Al.Text))
        nextValue = Val(Trim(txtOutVr_Al.Text)) + 1

        ' The three values are spliced into the query twice, in the same order each time; only the
        ' fixed text around them depends on IsLocked.
        If AppUtilities.IsLocked Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354398473) &
     Trim(Str(fromValue)) & EnvironmentProbe.dgh(-354039223) &
     Trim(Str(toValue)) & EnvironmentProbe.dgh(-354039223) &
     Trim(Str(nextValue)) & EnvironmentProbe.dgh(-354398652) &
     Trim(Str(fromValue)) & EnvironmentProbe.dgh(-354039223) &
     Trim(Str(toValue)) & EnvironmentProbe.dgh(-354039223) &
     Trim(Str(nextValue)) &
      EnvironmentProbe.dgh(-354405939)
        Else
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354405892) & Trim(Str(fromValue)) & EnvironmentProbe.dgh(-354037834) & Trim(Str(toValue)) & EnvironmentProbe.dgh(-354037834) & Trim(Str(nextValue)) & EnvironmentProbe.dgh(-354406068) & Trim(Str(fromValue)) & EnvironmentProbe.dgh(-354037834) & Trim(Str(toValue)) & EnvironmentProbe.dgh(-354037834) & Trim(Str(nextValue)) & EnvironmentProbe.dgh(-354406178)
        End If
        resultTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        ' CategoryNames is zero-based with one entry per result row, made from a fixed prefix and
        ' the trimmed text of column 0.
        ReDim AppUtilities.CategoryNames(resultTable.Rows.Count - 1)
        For _rowIndex = 0 To resultTable.Rows.Count - 1
            Dim firstCellText As String = resultTable.Rows(_rowIndex)(0)
            AppUtilities.CategoryNames(_rowIndex) = EnvironmentProbe.dgh(-354029601) & Trim(Str(resultTable.Rows(_rowIndex)(0)))
        Next _rowIndex

        ' These four arrays get rowCount + 1 slots and are filled from index 1, leaving slot 0
        ' unused, while MaximumValues gets rowCount slots filled from index 0.
        rowCount = resultTable.Rows.Count
        ReDim AppUtilities.MeanValues(rowCount)
        ReDim AppUtilities.DeviationValues(rowCount)
        ReDim AppUtilities.ReportHeaders(rowCount)
        ReDim AppUtilities.MinimumValues(rowCount)
        ReDim AppUtilities.MaximumValues(rowCount - 1)

        ' Column layout the loops rely on: 1 header, 2 mean, 3 deviation, 4 minimum, and 5
        ' maximum.
        meanColumn = 2
        deviationColumn = 3
        minimumColumn = 4

        ' Table row r lands in array slot r + 1.
        For _rowIndex = 1 To resultTable.Rows.Count
            AppUtilities.MeanValues(_rowIndex) = resultTable.Rows(_rowIndex - 1)(meanColumn)
            AppUtilities.DeviationValues(_rowIndex) = resultTable.Rows(_rowIndex - 1)(deviationColumn)
            AppUtilities.MinimumValues(_rowIndex) = resultTable.Rows(_rowIndex - 1)(minimumColumn)
            AppUtilities.ReportHeaders(_rowIndex) = resultTable.Rows(_rowIndex - 1)(1)
            ' A zero read from the table is stored as 0.001, so none of these three arrays holds
            ' an exact zero.
            If AppUtilities.MeanValues(_rowIndex) = 0 Then
                AppUtilities.MeanValues(_rowIndex) = 0.001
            End If
            If AppUtilities.DeviationValues(_rowIndex) = 0 Then
                AppUtilities.DeviationValues(_rowIndex) = 0.001
            End If
            If AppUtilities.MinimumValues(_rowIndex) = 0 Then
                AppUtilities.MinimumValues(_rowIndex) = 0.001
            End If
        Next _rowIndex

        If AppUtilities.IsReadOnly = False Then lastIndex = _rowIndex - 1

        ' After the loop _rowIndex is Rows.Count + 1 (1 for an empty result), so 100 or more rows
        ' stop here without the chart being shown.
        If _rowIndex > 100 Then
            MsgBox(AppUtilities.Messages(1745))
            FileClose(2)
            Exit Sub
        End If

        firstIndex = 1
        ' lastIndex becomes Rows.Count, the number of MaximumValues entries to fill from column 5.
        lastIndex = _rowIndex - 1
        If lastIndex > 100 Then
            MsgBox(AppUtilities.Messages(1745) & EnvironmentProbe.dgh(-354048942) &
            Str(lastIndex) & EnvironmentProbe.dgh(-354048928))
        End If

        For _rowIndex = 0 To lastIndex - 1
            AppUtilities.MaximumValues(_rowIndex) = resultTable.Rows(_rowIndex)(5)
        Next

        AppUtilities.ExportTemplate = AppUtilities.Messages(1151) & EnvironmentProbe.dgh(-353943204)
        ' Str puts a leading space before non-negative numbers, so the values appear as " 2", " 5"
        ' and " 6".
        AppUtilities.ImportTemplate = EnvironmentProbe.dgh(-354039756) & Str(fromValue) & EnvironmentProbe.dgh(-354038844) & Str(toValue) & EnvironmentProbe.dgh(-354048911) & Str(nextValue)
        ' ProcessedCount and IsTemplateLoaded are set before the chart form opens and are reset
        ' after it closes.
        AppUtilities.ProcessedCount = 1
        AppUtilities.IsTemplateLoaded = False

        GetGraphSheet().Visible = True
        GetGraphSheet().Refresh()
        ' ShowDialog blocks until the chart form closes, so the reset below only runs afterward.
        Dim chartForm As New BubbleChartForm
        chartForm.ShowDialog()
        GetGraphSheet().Visible = True
        GetGraphSheet().Refresh()
        ' The arrays go back to a single element, not to Nothing.
        ReDim AppUtilities.ReportHeaders(0)
        ReDim AppUtilities.MeanValues(0)
        ReDim AppUtilities.DeviationValues(0)
        ReDim AppUtilities.MinimumValues(0)
        ReDim AppUtilities.MaximumValues(0)
        ReDim AppUtilities.CategoryNames(0)

        'REMOVE THE VARIABLES
        AppUtilities.ProcessedCount = 0
        AppUtilities.ExportTemplate = Nothing
        AppUtilities.ImportTemplate = Nothing
        AppUtilities.LastErrorCode = 0
    End Sub

    ''' <summary>
    ''' Works like RunAnalysis2, except the query depends on IsLocked, on whether a table exists and
    ''' on the SelectionCombo choice. The chosen values pick columns, not rows, and MaximumValues
    ''' comes from a second query built on FileIndex.
    ''' </summary>
    Public Sub RunAnalysisWithOptions()
        Dim sourceFlag As Short
        Dim totalCount As Integer
        Dim trialState As Short
        Dim firstRow As Integer
        Dim startFlag As Short
        Dim lastIndex As Integer
        Dim sortOrder As String
        Dim optionFlag As Short
        Dim resultTable As DataTable
        Dim rowCount As Integer
        Dim fromColumn As Short
        Dim toColumn As Short
        Dim nextColumn As Short
        Dim meanColumn As Short
        Dim deviationColumn As Short
        Dim minimumColumn As Short
        Dim valuesTable As DataTable
        Dim selectedVariables As Integer
        Dim resultRow As Integer
        ' Same ZoomLevel rule as RunAnalysis2: below 3 there is no room for from < to < ZoomLevel.
        If AppUtilities.ZoomLevel < 3 Then
            MsgBox(EnvironmentProbe.dgh(-354406258))
            Exit Sub
        End If
        If Val(Trim(GetComboBox7().Text)) >= Val(Trim(txtOutVr_Al.Text)) Then
            MsgBox(EnvironmentProbe.dgh(-354052382))
            Exit Sub
        End If
        If txtOutVr_Al.Text = AppUtilities.ZoomLevel Then
            MsgBox(EnvironmentProbe.dgh(-354052469) & Str(AppUtilities.ZoomLevel))
            Exit Sub
        End If

        sourceFlag = 0
        If AppUtilities.TableExists(EnvironmentProbe.dgh(-354110357)) Then sourceFlag = 1

        totalCount = AppUtilities.ZoomLevel

        If Val(Trim(GetComboBox7().Text)) < 1 Or Val(Trim(GetComboBox7().Text)) > totalCount Then
            MsgBox(AppUtilities.Messages(835))
            GetComboBox7().Focus()
            FileClose(2)
            Exit Sub
        End If
        If Val(Trim(txtOutVr_Al.Text)) < 1 Or Val(Trim(txtOutVr_Al.Text)) > totalCount Then
            MsgBox(AppUtilities.Messages(919))
            txtOutVr_Al.Focus()
            FileClose(2)
            Exit Sub
        End If

        If AppUtilities.IsDirty = False Then
            AppUtilities.Labels(13) = EnvironmentProbe.dgh(-354346537)
        End If
        AppUtilities.CheckTrialState(trialState)

        optionFlag = 0
        ' The query is one of six fixed texts. When this table exists, only IsLocked decides;
        ' otherwise a SelectionCombo matching Messages(1223) picks the alternative.
        If AppUtilities.TableExists(EnvironmentProbe.dgh(-354041154)) Then optionFlag = 1
        If AppUtilities.IsLocked Then
            If optionFlag <> 1 Then
                If SelectionCombo.Text = AppUtilities.Messages(1223) Then
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354406295)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354405423)
                End If
            Else
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354405455)
            End If
        Else
            If optionFlag <> 1 Then
                If SelectionCombo.Text = AppUtilities.Messages(1223) Then
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354405674)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354405817)
                End If
            Else
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354405848)
            End If

        End If
        resultTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        rowCount = resultTable.Rows.Count
        ' Same sizing as RunAnalysis2: these four arrays are 1-based, and MaximumValues is
        ' 0-based.
        ReDim AppUtilities.MeanValues(rowCount)
        ReDim AppUtilities.DeviationValues(rowCount)
        ReDim AppUtilities.ReportHeaders(rowCount)
        ReDim AppUtilities.MinimumValues(rowCount)
        ReDim AppUtilities.MaximumValues(rowCount - 1)

        ' CategoryNames is emptied here and rebuilt from ReportHeaders after the second query.
        ReDim AppUtilities.CategoryNames(0)

        ' Column 0 holds the row header, so each typed number is shifted by one; e.g. 2 and 5 give
        ' columns 3, 6 and 7.
        fromColumn = Val(Trim(GetComboBox7().Text)) + 1
        toColumn = Val(Trim(txtOutVr_Al.Text)) + 1
        nextColumn = Val(Trim(txtOutVr_Al.Text)) + 2
        ' IsTemplateLoaded stays True from here until the CategoryNames step below, where both
        ' branches set it back to False.
        If resultTable.Rows.Count > AppUtilities.FileIndex Then AppUtilities.IsTemplateLoaded = True

        ' If a row fails, its message is shown and the analysis stops before the chart opens.
        ' The arrays are then only partly filled.
        Try

            For _rowIndex = 1 To resultTable.Rows.Count
                ' These equal fromColumn, toColumn and nextColumn and are recomputed for each row.
                meanColumn = Val(Trim(GetComboBox7().Text)) + 1
                deviationColumn = Val(Trim(txtOutVr_Al.Text)) + 1
                minimumColumn = Val(Trim(txtOutVr_Al.Text)) + 2

                AppUtilities.MeanValues(_rowIndex) = resultTable.Rows(_rowIndex - 1)(meanColumn)
                AppUtilities.DeviationValues(_rowIndex) = resultTable.Rows(_rowIndex - 1)(deviationColumn)
                AppUtilities.MinimumValues(_rowIndex) = resultTable.Rows(_rowIndex - 1)(minimumColumn)
                AppUtilities.ReportHeaders(_rowIndex) = resultTable.Rows(_rowIndex - 1)(0)

                ' As in RunAnalysis2, a zero is stored as 0.001.
                If AppUtilities.MeanValues(_rowIndex) = 0 Then
                    AppUtilities.MeanValues(_rowIndex) = 0.001
                End If
                If AppUtilities.DeviationValues(_rowIndex) = 0 Then
                    AppUtilities.DeviationValues(_rowIndex) = 0.001
                End If
                If AppUtilities.MinimumValues(_rowIndex) = 0 Then
                    AppUtilities.MinimumValues(_rowIndex) = 0.001
                End If
            Next _rowIndex

        Catch ex As Exception

            MessageBox.Show(ex.Message)
            Exit Sub
        Finally

        End Try

        ' _rowIndex ends at Rows.Count + 1, so 100 or more rows stop here without the chart being
        ' shown.
        lastIndex = _rowIndex - 1
        If _rowIndex > 100 Then
            MsgBox(AppUtilities.Messages(1745))
            FileClose(2)
            Exit Sub
        End If

        firstRow = _rowIndex
        startFlag = 1
        lastIndex = _rowIndex - 1

        If Not AppUtilities.IsDirty Then

            sortOrder = EnvironmentProbe.dgh(-354405039)

        Else
            sortOrder = EnvironmentProbe.dgh(-354405020)
        End If

        ' RunConditionalUpdate is called with the same argument before the second query and again
        ' after its rows are read.
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354405015))

        selectedVariables = 0
        ' FileSizeBytes is zeroed, passed to CountRows, and read back as selectedVariables, the
        ' divisor for MaximumValues below.
        If AppUtilities.IsDirty = False Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354037662)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            selectedVariables = AppUtilities.FileSizeBytes
            ' This statement is spliced with FileIndex six times; its fixed text depends on
            ' IsDirty and on optionFlag from the first table check.
            If optionFlag = 1 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354386287) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354386253) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354386338) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354404994) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354400883) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354386389) & Trim(Str(AppUtilities.FileIndex)) Else AppUtilities.CommandText = EnvironmentProbe.dgh(-354386287) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354386253) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354386338) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354405226) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354386389) & Trim(Str(AppUtilities.FileIndex))

        Else

            AppUtilities.CommandText = EnvironmentProbe.dgh(-354401240)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            selectedVariables = AppUtilities.FileSizeBytes


            If optionFlag = 1 Then AppUtilities.CommandText = EnvironmentProbe.dgh(-354342013) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354390659) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354386338) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354405282) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354400481) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354400522) & Trim(Str(AppUtilities.FileIndex)) Else AppUtilities.CommandText = EnvironmentProbe.dgh(-354342013) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354390659) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354386338) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354404451) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354400522) & Trim(Str(AppUtilities.FileIndex))
        End If

        ' optionFlag is reused. The statement already built keeps the earlier choice, while the
        ' new value, from a table chosen by IsDirty, picks the read query below.
        optionFlag = 0
        If AppUtilities.IsDirty = False Then
            If AppUtilities.TableExists(EnvironmentProbe.dgh(-354131812)) Then optionFlag = 1
        Else
            If AppUtilities.TableExists(EnvironmentProbe.dgh(-354347481)) Then optionFlag = 1
        End If

        ' The statement is executed before the read query is built and filled.
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        If optionFlag = 1 Then
            If AppUtilities.IsDirty = False Then
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354404511) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354404583) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354404655)
            Else
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354404701) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354404763) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354404833)
            End If
        Else

            AppUtilities.CommandText = EnvironmentProbe.dgh(-354403851) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354403963) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354403949) & Trim(Str(AppUtilities.FileIndex))
        End If
        valuesTable = AppUtilities.FillDataTable(AppUtilities.CommandText)


        ' Each entry is column 1 divided by selectedVariables; e.g. 30 with 10 gives 3. Filling
        ' starts at index 0, matching RunAnalysis2's MaximumValues.
        For resultRow = 0 To valuesTable.Rows.Count - 1
            AppUtilities.MaximumValues(resultRow) = valuesTable.Rows(resultRow)(1) / selectedVariables
        Next resultRow
        valuesTable.Dispose()

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354405015))
        AppUtilities.ExportTemplate = AppUtilities.Messages(1151) & EnvironmentProbe.dgh(-353941863)

        ' Subtracting 1 undoes the column shift, so ImportTemplate shows the typed numbers, as in
        ' RunAnalysis2.
        AppUtilities.ImportTemplate = EnvironmentProbe.dgh(-354039756) & Str(fromColumn - 1) & EnvironmentProbe.dgh(-354038844) & Str(toColumn - 1) & EnvironmentProbe.dgh(-354048911) & Str(nextColumn - 1)

        ' UBound(ReportHeaders) equals rowCount. Above FileIndex rows, each name is its header up
        ' to the first underscore, so "Age_3" gives "Age" and a header without one stays whole;
        ' otherwise headers are copied unchanged.
        If UBound(AppUtilities.ReportHeaders) > AppUtilities.FileIndex Then
            AppUtilities.IsTemplateLoaded = False

            ReDim AppUtilities.CategoryNames(UBound(AppUtilities.ReportHeaders) - 1)
            For _rowIndex = 1 To UBound(AppUtilities.ReportHeaders)
                Dim headerText As String = AppUtilities.ReportHeaders(_rowIndex)
                AppUtilities.CategoryNames(_rowIndex - 1) = headerText.Split("_"c)(0)
            Next _rowIndex
        Else
            ReDim AppUtilities.CategoryNames(UBound(AppUtilities.ReportHeaders) - 1)
            For _rowIndex = 1 To UBound(AppUtilities.ReportHeaders)
                AppUtilities.CategoryNames(_rowIndex - 1) = AppUtilities.ReportHeaders(_rowIndex)
            Next _rowIndex
            AppUtilities.IsTemplateLoaded = False
        End If


        ' ConnectFailureCode is 11 only while the chart form is open and is set back to 0 after it
        ' closes.
        AppUtilities.ConnectFailureCode = 11

        AppUtilities.ProcessedCount = 1
        GetGraphSheet().Visible = True
        GetGraphSheet().Refresh()

        Dim chartForm As New BubbleChartForm
        ' ShowDialog blocks, so the reset below runs only after the chart form closes.
        chartForm.ShowDialog()
        GetGraphSheet().Visible = True
        GetGraphSheet().Refresh()
        'REMOVE THE VARIABLES
        ReDim AppUtilities.ReportHeaders(0)
        ' Besides the arrays and templates, this reset also clears IsTemplateLoaded and
        ' ConnectFailureCode, which RunAnalysis2 does not.
        ReDim AppUtilities.MeanValues(0)
        ReDim AppUtilities.DeviationValues(0)
        ReDim AppUtilities.MinimumValues(0)
        ReDim AppUtilities.MaximumValues(0)

        AppUtilities.ProcessedCount = 0
        AppUtilities.ExportTemplate = Nothing
        AppUtilities.ImportTemplate = Nothing

        ReDim AppUtilities.CategoryNames(0)
        AppUtilities.LastErrorCode = 0
        AppUtilities.IsTemplateLoaded = False
        AppUtilities.ConnectFailureCode = 0
    End Sub

End Class
