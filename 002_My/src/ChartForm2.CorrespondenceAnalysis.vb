' Runs a correspondence and similarity analysis from the chart form and exports its results. The
' button handlers open modal dialogs and coordinate with them through shared AppUtilities fields
' such as Labels(12), StateNames(5), StateCounts and EndIndex. IsTrialMode acts as a gate: the
' handlers return at once while it is False, and OnSubmitClick clears it around the dialog and the
' combo refill, then sets it again. OnRunClick is the only caller of OnSubmitClick shown, and it
' sets StateCounts(9) only for the length of that call. ExportResults writes a queried table to a
' worksheet file, and ComputeDistances turns query rows into pairwise similarities that it
' bulk-copies into a table.
Imports System.IO
Imports System.Runtime.InteropServices
Imports VB = Microsoft.VisualBasic
Imports Micro = Microsoft.VisualBasic
Imports System.Text.Encoding
Imports System.Data.OleDb
Imports Gigasoft.ProEssentials.Enums
Imports Syncfusion.Licensing
Imports System.Drawing.Drawing2D

Partial Friend NotInheritable Class ChartForm2
    Inherits System.Windows.Forms.Form

    '**************************************************************************************************************************
    'ANALISI DI CORRISPONDENZE

    Private Sub OnOptionsClick(sender As Object, e As EventArgs) Handles Button6.Click

        ' Labels(12) is set before the dialog opens, so it is in place while the dialog is shown.
        AppUtilities.Labels(12) = EnvironmentProbe.DecodeString(-354061025) ' AC

        If AppUtilities.IsDirty = False Then
            Dim form As New ChartForm
            form.ShowDialog()
        Else
            ' StateNames(5) is filled only while the dialog is open and is cleared again at once
            ' after it closes.
            AppUtilities.StateNames(5) = EnvironmentProbe.DecodeString(-354347460)
            Dim form As New ChartForm
            form.ShowDialog()
            AppUtilities.StateNames(5) = String.Empty
        End If

        ' EndIndex is set to 3 after either branch, once the dialog has closed.
        AppUtilities.EndIndex = 3

    End Sub

    Private Sub OnRunClick(sender As Object, e As EventArgs) Handles RunButton.Click

        ' When TimestampBuffer(13) is 3, a message is shown, Button8 is disabled and nothing runs.
        ' OnSubmitClick ends with the same check.
        If AppUtilities.TimestampBuffer(13) = 3 Then
            MsgBox(EnvironmentProbe.DecodeString(-354347313))
            GetButton8().Enabled = False
            Exit Sub
        End If

        ' StateCounts(9) holds 2 only during the call below and goes back to 0 afterwards.
        ' OnSubmitClick has no Handles clause, so this is how it runs, with ComboBox2 as its
        ' sender.
        AppUtilities.StateCounts(9) = 2

        OnSubmitClick(GetComboBox2(), New System.EventArgs)
        AppUtilities.StateCounts(9) = 0

    End Sub

    Private Sub OnSubmitClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' This gate lets the handler run only while IsTrialMode is True.
        If AppUtilities.IsTrialMode = False Then Exit Sub
        Dim searchText As String

        searchText = Trim(GetComboBox2().Text)
        ' Blank or all-space input returns before any shared state is changed.
        If searchText = String.Empty Then Return ' insert a word in the text box

        AppUtilities.StateCounts(17) = AppUtilities.FileIndex
        ' Val reads the leading number in the text, so "5 words" gives 5 and text with no leading
        ' digits gives 0.
        AppUtilities.StateCounts(16) = Val(GetComboBox2().Text) ' window for baseys sentence

        AppUtilities.Labels(12) = EnvironmentProbe.DecodeString(-354346553)
        If AppUtilities.IsDirty = False Then
            AppUtilities.StateNames(5) = String.Empty
        Else
            AppUtilities.StateNames(5) = EnvironmentProbe.DecodeString(-354347460)
        End If

        ' If you activate the search button you remain at the textbook level -- text
        AppUtilities.IsTrialMode = False

        Using form As New ExportForm
            form.ShowDialog()
        End Using

        AppUtilities.IsTrialMode = True

        AppUtilities.EndIndex = 3 ' = in cai sono al livello "tema" ed esco normalmente anche da levello testo

        ' Labels(12) is tested after the dialog closes, so this branch depends on what the dialog
        ' left in it.
        If AppUtilities.Labels(12) = EnvironmentProbe.DecodeString(-353940119) Then '  "search in sentence windows"

            AppUtilities.IsTrialMode = False

            ConfirmAndClear() ' analisi di similitudine 

            ' The flag is set to False again after ConfirmAndClear, so it is False while the combo
            ' is rebuilt, whatever that call left.
            AppUtilities.IsTrialMode = False ' to prevent a bug
            ' The level list is rebuilt with four fixed entries. A fifth is added below only when
            ' the row count is small enough.
            GetLevelComboBox().Items.Clear()
            GetLevelComboBox().Items.Add(AppUtilities.Messages(266))
            GetLevelComboBox().Items.Add(AppUtilities.Messages(1223))
            GetLevelComboBox().Items.Add(AppUtilities.Messages(672))
            GetLevelComboBox().Items.Add(AppUtilities.Messages(1248))

            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354341860)) ' Seleziona un tema nel quale cercare
            If AppUtilities.IsDirty = False Then
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354144532) ' "SELECT DISTINCT theme from tableGroupsDocumentsLSA where numerogruppi <=4;"
                ' The value is reset first so that a figure from an earlier run is not tested.
                AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                ' The extra entry needs a result of at most 3000 and Labels(1) different from the
                ' given string. And evaluates both sides.
                If CInt(AppUtilities.FileSizeBytes) <= 3000 And AppUtilities.Labels(1) <> EnvironmentProbe.DecodeString(-354341835) Then GetLevelComboBox().Items.Add(AppUtilities.Messages(308)) ' Frammenti testuali
            Else
                AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354340924) ' "SELECT DISTINCTROW theme  from tableGroupsDocumentsLSA  where numerogruppi <=4 order by theme;"
                AppUtilities.TotalBytes = 0
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.TotalBytes)
                ' TotalBytes holds the row count from CountRows, so the entry appears only for
                ' 3000 rows or fewer.
                If AppUtilities.TotalBytes <= 3000 Then GetLevelComboBox().Items.Add(AppUtilities.Messages(1360)) 'Unità testuali
            End If

            ' The first entry is selected and the grid view radio is shown checked and
            ' highlighted.
            GetLevelComboBox().Text = AppUtilities.Messages(266) 'temi
            GetTableViewRadio().ForeColor = Color.White
            GetGridViewRadio().ForeColor = Color.Yellow
            GetGridViewRadio().Checked = True

            AppUtilities.IsTrialMode = True

        End If ' fine analisi di SIMILITUDINE per USER

        ' The shared labels are cleared so the next handler starts from empty values.
        AppUtilities.Labels(12) = String.Empty
        AppUtilities.StateNames(5) = String.Empty

        AppUtilities.LastErrorCode = 216

        ' The dirty state decides whether Button7 or ActionButton is enabled next to Button8.
        If AppUtilities.IsDirty = False Then
            GetButton8().Enabled = True
            GetButton7().Enabled = True
        Else
            GetButton8().Enabled = True
            GetActionButton().Enabled = True
        End If

        ' This override comes after the enabling above, so Button8 ends up disabled whenever
        ' TimestampBuffer(13) is 3.
        If AppUtilities.TimestampBuffer(13) = 3 Then ' tabelle, se esco qui senza eseguire non ho più tabelle
            GetButton8().Enabled = False
            GetTableButton().Enabled = True
            GetButton4().Enabled = False
            GetButton10().Enabled = False
        End If

    End Sub

    Private Sub OnResetClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewComboBox.SelectedIndexChanged

        If AppUtilities.IsTrialMode = False Then Exit Sub

        ' _isAnimating is set to True here and is never cleared in this handler.
        _isAnimating = True

        GetButton17().Enabled = False
        SecondaryButton.Enabled = False
        TertiaryButton.Enabled = False

        ' Clearing Labels(13) makes the chart reset run only once for each time the label is set.
        If AppUtilities.Labels(13) = EnvironmentProbe.DecodeString(-354346537) Then  ' GV
            ' Statistical Correspondence Analysis  Text
            AppUtilities.Labels(13) = String.Empty
            GetChartControl().PeFunction.Reinitialize()

            GetChartControl().PeFunction.ReinitializeResetImage() ' use pefunction.reset to reset the image 

            GetChartControl().PeFunction.Reset()
            GetChartControl().PeAnnotation.Graph.OnSurfaces = False
            GetChartControl().PeUserInterface.Menu.AnnotationControl = False ' permette di nascondere il pulsante[annotazioni]
            GetChartControl().Visible = False
            UpdateChartData()

        End If

        _isDirty = False

        ' The chart is redrawn only when the level is not already the first entry.
        If GetLevelComboBox().Text <> AppUtilities.Messages(266) Then
            GetLevelComboBox().Text = AppUtilities.Messages(266) 'temi
            RenderChart()
        End If

        ' UpdateChartData runs on every pass, so it runs twice when the reset block above has run.
        UpdateChartData()

        GetButton16().Enabled = True
        GetButton17().Enabled = False

    End Sub

    Private Sub ExportResults()

        ' SALVA TABELLA IN EXCEL
        Dim file_excel As String

        Dim dataGridView As System.Data.DataTable
        If AppUtilities.IsDirty = False Then
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354069576))
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354346535)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354346561)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354346750)
        Else
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354346819))
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354346941)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354341441)
        End If
        dataGridView = AppUtilities.FillDataTable(AppUtilities.CommandText)

        file_excel = EnvironmentProbe.DecodeString(-354346031)
        file_excel += EnvironmentProbe.DecodeString(-354083876)

        Dim svf_excel As New SaveFileDialog
        svf_excel.FileName = file_excel
        svf_excel.Filter = EnvironmentProbe.DecodeString(-354069714)
        svf_excel.Title = EnvironmentProbe.DecodeString(-354069819)
        svf_excel.InitialDirectory = AppUtilities.DataFolderPath
        ' Or evaluates both tests. A cancelled dialog or an empty name restores the cursor and
        ' exits without writing.
        If svf_excel.ShowDialog <> Windows.Forms.DialogResult.OK Or svf_excel.FileName = String.Empty Then
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Exit Sub
        End If

        Dim psw, message As String
        psw = EnvironmentProbe.DecodeString(-354069972)
        message = AppUtilities.Messages(1744) & EnvironmentProbe.DecodeString(-354069966) '  File Excel creato
        ' A True result shows the not-saved message, and False shows the created message.
        If AppUtilities.WriteWorksheetFile(svf_excel.FileName, dataGridView, psw, message) Then
            MsgBox(AppUtilities.Messages(1709))  'Salvataggio non eseguito.
        Else
            MsgBox(AppUtilities.Messages(1744) & EnvironmentProbe.DecodeString(-354069966))  '  File Excel creato
        End If

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    Private Sub ComputeDistances()

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim k, imax As Integer

        Dim m(,) As Double

        Dim dataGridView As System.Data.DataTable
        Dim sql_lsa As String
        Dim cns As Short

        Dim max As Single

        ' Every distance is zero or more, so the first distance computed replaces this starting
        ' value.
        max = -99999

        ' cns is FileIndex capped at 10, so FileIndex 12 gives cns 10.
        If AppUtilities.FileIndex <= 10 Then
            cns = AppUtilities.FileIndex
        Else
            cns = 10
        End If

        sql_lsa = String.Empty
        sql_lsa = EnvironmentProbe.DecodeString(-354346006)
        ' The loop adds one segment for each of columns 1 to cns-2, and the last column cns-1 gets
        ' the closing segment. With cns 4 that gives columns 1, 2 and 3.
        For _rowIndex = 1 To cns - 2
            sql_lsa = sql_lsa & EnvironmentProbe.DecodeString(-354346096) & LTrim(Str(_rowIndex)) & EnvironmentProbe.DecodeString(-354346058) & LTrim(Str(_rowIndex)) & EnvironmentProbe.DecodeString(-354033120)
        Next
        sql_lsa = sql_lsa & EnvironmentProbe.DecodeString(-354346096) & LTrim(Str(cns - 1)) & EnvironmentProbe.DecodeString(-354346058) & LTrim(Str(cns - 1)) & EnvironmentProbe.DecodeString(-354346162)

        dataGridView = AppUtilities.FillDataTable(sql_lsa)

        imax = dataGridView.Rows.Count

        ' cpp numeric columns are read at indices 1 to cpp. Column 0 is not part of the distance.
        Dim cpp As Integer = cns - 1

        ' The array is sized 0 to imax and used 1-based. Row and column 0 are never filled.
        ReDim m(imax, imax)

        ' Only the upper triangle (j greater than i) is computed. The diagonal and lower cells
        ' stay 0.
        For _rowIndex = 1 To imax - 1
            For j = _rowIndex + 1 To imax
                m(_rowIndex, j) = 0
                For k = 1 To cpp
                    ' Squared differences are summed over the columns. Rows (1,2) and (4,6) give
                    ' 9+16=25, and the square root gives a distance of 5.
                    m(_rowIndex, j) = m(_rowIndex, j) + (dataGridView.Rows(_rowIndex - 1)(k) - dataGridView.Rows(j - 1)(k)) ^ 2
                Next k
                m(_rowIndex, j) = Math.Sqrt(m(_rowIndex, j))
                If m(_rowIndex, j) > max Then max = m(_rowIndex, j)
            Next j
        Next

        ' max is the largest distance over all pairs, found before any pair is scaled. If
        ' every distance is 0, 0/0 yields NaN, which fails the 0.09 test below.
        For _rowIndex = 1 To imax - 1
            For j = _rowIndex + 1 To imax
                ' Distances become similarities between 0 and 1. With max 5, a distance of 1 gives
                ' 0.8, and the farthest pair gives 0.
                m(_rowIndex, j) = 1 - (m(_rowIndex, j) / max)
            Next j
        Next

        ' info uses the same 1-based positions as m, so info(i) labels row i of the matrix by
        ' position.
        Dim info(imax) As String

        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354346379)
        dataGridView = AppUtilities.FillDataTable(AppUtilities.CommandText)

        For _rowIndex = 1 To imax
            info(_rowIndex) = dataGridView.Rows(_rowIndex - 1)(0)
        Next

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354026382)) ' Similarity Analysis Text Sentence
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354345526)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)


        Dim adr_lsa As New System.Data.DataTable

        adr_lsa.Columns.Add(EnvironmentProbe.DecodeString(-354025644)) ' FONTE
        adr_lsa.Columns.Add(EnvironmentProbe.DecodeString(-354025640)) ' PERIODO
        adr_lsa.Columns.Add(EnvironmentProbe.DecodeString(-354025618)) ' Correlation


        For _rowIndex = 1 To imax
            ' j starts at 2, so diagonal and lower cells are visited too. They hold 0 and fail the
            ' 0.09 test, so each pair is written at most once.
            For j = 2 To imax
                If m(_rowIndex, j) >= 0.09 Then
                    Dim row_adr_lsa As System.Data.DataRow = adr_lsa.NewRow()

                    row_adr_lsa(EnvironmentProbe.DecodeString(-354025644)) = Trim(info(_rowIndex))
                    row_adr_lsa(EnvironmentProbe.DecodeString(-354025640)) = Trim(info(j))
                    ' The similarity is stored as formatted text, not as a number.
                    row_adr_lsa(EnvironmentProbe.DecodeString(-354025618)) = Trim(Format(m(_rowIndex, j), EnvironmentProbe.DecodeString(-354025613)))

                    adr_lsa.Rows.Add(row_adr_lsa)

                End If
            Next j
        Next

        AppUtilities.BulkCopyValue(adr_lsa, EnvironmentProbe.DecodeString(-354026382))

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

End Class
