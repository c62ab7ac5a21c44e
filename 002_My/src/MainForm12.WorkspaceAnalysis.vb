' Runs the analysis behind Button16. It prepares the grid's DataTable and several database tables,
' and in one branch builds a matrix of existing values and a score vector. It passes all of this
' to StatisticsReport.RunAnalysis, shows MainForm9 as a modal dialog, and then restores the grid
' and clears the working tables. Branches and query text are carried through shared AppUtilities
' fields, mainly ColumnCount, CommandText and FileSizeBytes. Grid values are raised by one before
' the analysis in some cases, and the decrement at the end is tied to the same two conditions.
Imports Microsoft.VisualBasic.CompilerServices

Partial Friend NotInheritable Class MainForm12
    Inherits Form

    Private Sub RunAnalysis(sender As Object, e As EventArgs) Handles Button16.Click
        Call ReportExporter2.ShowCountWarning()
        ' A RetryCount of exactly 99999 makes this click do nothing except reset the counter to 0.
        If AppUtilities.RetryCount = 99999 Then
            AppUtilities.RetryCount = 0
        Else
            AppUtilities.RetryCount = 0 : AppUtilities.TopMargin = 13
            Cursor.Current = Cursors.WaitCursor
            Dim qTot As Integer
            Dim nomiRighe() As String = Nothing
            Dim matriceEsistente(,) As Single = Nothing
            Dim mlTotale As String
            Dim flagSorgente As Short = 0
            ' flagSorgente becomes 1 only when the named table exists, and it decides whether the
            ' existing-matrix branch runs later.
            mlTotale = EnvironmentProbe.GetString(-354066012)
            If AppUtilities.TableExists(mlTotale) Then flagSorgente = 1

            Dim dataB As New DataTable
            dataB = TryCast(DataGridView1.DataSource, DataTable)
            ' The header is compared with message 1160 minus its last character, a separator and
            ' message 1520 in upper case. A match forces flagSorgente to 0, so the matrix branch
            ' is skipped for grids with that first column.
            If dataB.Columns(0).ColumnName = Strings.Left(AppUtilities.Messages(1160), Len(AppUtilities.Messages(1160)) - 1) + EnvironmentProbe.GetString(-354052025) + UCase(AppUtilities.Messages(1520)) Then
                flagSorgente = 0
            End If

            ' When ColumnCount is 0, every value cell is raised by one. Column 0 holds row labels
            ' and is skipped. The block at the end lowers the cells again.
            If AppUtilities.ColumnCount = 0 Then
                For n As Integer = 0 To dataB.Rows.Count - 1
                    For _itemIndex = 1 To dataB.Columns.Count - 1
                        dataB.Rows(n).Item(_itemIndex) += 1
                    Next
                Next
            End If

            If AppUtilities.ColumnCount > 0 Then
                ' VB's And evaluates both sides. The branch needs the table flag set and
                ' ColumnCount different from 10, and the flag is then checked again against a
                ' second table.
                If flagSorgente = 1 And AppUtilities.ColumnCount <> 10 Then
                    flagSorgente = 0
                    mlTotale = EnvironmentProbe.GetString(-354067709)
                    If AppUtilities.TableExists(mlTotale) Then flagSorgente = 1

                    If flagSorgente = 1 Then
                        mlTotale = EnvironmentProbe.GetString(-353965472)
                        AppUtilities.RunConditionalUpdate(mlTotale)
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-353551215)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        mlTotale = EnvironmentProbe.GetString(-353971539)
                        AppUtilities.RunConditionalUpdate(mlTotale)
                        mlTotale = EnvironmentProbe.GetString(-353971646)
                        AppUtilities.RunConditionalUpdate(mlTotale)
                        mlTotale = EnvironmentProbe.GetString(-353971646)
                        AppUtilities.RunConditionalUpdate(mlTotale)
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-353971621)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-353971660)

                        ' The row count of this query becomes qTot, which later sizes nomiRighe,
                        ' matrNuova1 and the second dimension of matriceEsistente.
                        Dim dataBa As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        Dim riga As DataRow
                        Dim totRow As Integer = dataBa.Rows.Count : qTot = totRow
                        Dim righe As Integer
                        Dim dataC As New DataTable
                        dataC.Columns.Add(EnvironmentProbe.GetString(-354079288))
                        dataC.Columns.Add(EnvironmentProbe.GetString(-353970766))
                        ' The array gets qTot+1 slots because names are stored 1-based. With 3
                        ' query rows, indices 1 to 3 are filled and index 0 stays Nothing.
                        ReDim nomiRighe(qTot)
                        For righe = 0 To totRow - 1
                            ' The second column stores the same 1-based ordinal used as the
                            ' nomiRighe index, which keeps the database rows and the array
                            ' aligned.
                            riga = dataC.NewRow() : riga.Item(EnvironmentProbe.GetString(-354079288)) = dataBa.Rows(righe).Item(0) : riga.Item(EnvironmentProbe.GetString(-353970766)) = righe + 1
                            nomiRighe(righe + 1) = CStr(dataBa.Rows(righe).Item(0))

                            dataC.Rows.Add(riga)
                        Next

                        AppUtilities.BulkCopyValue(dataC, EnvironmentProbe.GetString(-353971539))
                    End If
                End If
            End If

            ' If the branch above did not run, qTot is still 0 and this vector has a single
            ' element.
            Dim matrNuova1(qTot) As Single
            mlTotale = EnvironmentProbe.GetString(-354134392)
            AppUtilities.RunConditionalUpdate(mlTotale)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353550418)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            Dim dataA As New DataTable
            dataA.Columns.Add(EnvironmentProbe.GetString(-354079288))
            dataA.Columns.Add(EnvironmentProbe.GetString(-354061972))
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353550476)
            Dim dataAa As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            Dim riga1 As DataRow
            Dim righe1 As Integer
            For righe1 = 0 To dataAa.Rows.Count - 1
                riga1 = dataA.NewRow()
                Dim argomenti() As Object = {dataAa.Rows(righe1).Item(0)}
                Dim copia() As Boolean = {True}
                ' A Strings member named by the fetched string is called through late binding. The
                ' True entry in copia lets a ByRef argument be copied back, and on return it tells
                ' whether that happened.
                Dim valore As Object = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetString(-354037125), argomenti, Nothing, Nothing, copia)
                ' Any value written back into the argument is stored into the source row.
                If copia(0) Then dataAa.Rows(righe1).Item(0) = argomenti(0)
                riga1.Item(EnvironmentProbe.GetString(-354079288)) = valore
                riga1.Item(EnvironmentProbe.GetString(-354061972)) = righe1 + 1
                dataA.Rows.Add(riga1)
            Next

            AppUtilities.BulkCopyValue(dataA, EnvironmentProbe.GetString(-354134392))

            Dim totaleRigheHC As Integer = dataB.Rows.Count
            AppUtilities.ApplicationTitle = EnvironmentProbe.GetString(-354135036)
            ' The array is sized to the column count minus one, and only indices from 1 are filled
            ' with value-column headers. Slot 0 is left empty because column 0 holds labels.
            ReDim AppUtilities.RowLabels(dataB.Columns.Count - 1)

            For col As Integer = 1 To dataB.Columns.Count - 1
                AppUtilities.RowLabels(col) = dataB.Columns(col).ColumnName
            Next

            If AppUtilities.ColumnCount > 0 Then
                If flagSorgente = 1 And AppUtilities.ColumnCount <> 10 Then
                    Dim dataC1 As DataTable
                    ' ColumnCount 1 selects one query, and any other positive value except 10
                    ' selects the other.
                    If AppUtilities.ColumnCount = 1 Then
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-353550552)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.GetString(-353558121)
                    End If
                    dataC1 = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    Dim totRow1 As Integer = dataC1.Rows.Count
                    ' Query columns 0 and 1 are used directly as matrix indices and column 2 as
                    ' the value. The matrix is sized (grid rows+1) by (qTot+1) so that 1-based
                    ' indices fit.
                    ReDim matriceEsistente(totaleRigheHC, qTot)
                    Dim start1 As Integer
                    For start1 = 0 To totRow1 - 1
                        matriceEsistente(dataC1.Rows(start1).Item(0), dataC1.Rows(start1).Item(1)) = dataC1.Rows(start1).Item(2)
                    Next
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353558521)
                    AppUtilities.FileSizeBytes = 0
                    ' FileSizeBytes is cleared, filled by CountRows for this query and then read
                    ' back as the start offset.
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    Dim start As Integer = CInt(AppUtilities.FileSizeBytes)
                    ReDim matrNuova1(qTot)

                    ' ComputeScores receives the name count, the grid row count, the freshly sized
                    ' vector, the existing matrix and the start offset.
                    Call Statistics.ComputeScores(qTot, totaleRigheHC, matrNuova1, matriceEsistente, start)
                    mlTotale = EnvironmentProbe.GetString(-353971539)
                    AppUtilities.RunConditionalUpdate(mlTotale)
                    mlTotale = EnvironmentProbe.GetString(-353971646)
                    AppUtilities.RunConditionalUpdate(mlTotale)
                    mlTotale = EnvironmentProbe.GetString(-353971646)
                    AppUtilities.RunConditionalUpdate(mlTotale)
                End If

            End If

            mlTotale = EnvironmentProbe.GetString(-354134401)
            AppUtilities.RunConditionalUpdate(mlTotale)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354134501)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ''RIGHE ESISTENTI NELLA MATRICE TUTTI 0 li mette a 1
            Dim contaRiga As Integer : Dim sgravaRighe As Boolean = False
            ' This check only applies to a square grid, where the number of rows equals the number
            ' of value columns.
            If dataB.Rows.Count = dataB.Columns.Count - 1 Then
                For n As Integer = 0 To dataB.Rows.Count - 1
                    For _itemIndex = 1 To dataB.Columns.Count - 1
                        If dataB.Rows(n).Item(_itemIndex) = 0 Then
                            contaRiga += 1
                        End If
                    Next
                Next
                ' A 4x4 grid has 16 cells, so 9 or more zeros trigger the increment. A 3x3 grid
                ' gives a threshold of 4.5, so 5 zeros are needed. sgravaRighe records this so the
                ' values can be lowered again afterwards.
                If contaRiga > dataB.Rows.Count * (dataB.Columns.Count - 1) / 2 Then
                    For n As Integer = 0 To dataB.Rows.Count - 1
                        For _itemIndex = 1 To dataB.Columns.Count - 1
                            dataB.Rows(n).Item(_itemIndex) += 1
                        Next
                    Next
                    sgravaRighe = True
                End If
            End If

            Dim fag_type As Integer = 1
            mlTotale = EnvironmentProbe.GetString(-354135036)
            ' The grid, the existing matrix, the 1-based names, type 1, the score vector and a
            ' report name are passed, with the last flag False.
            StatisticsReport.RunAnalysis(dataB, matriceEsistente, nomiRighe, fag_type, matrNuova1, mlTotale, False)

            AppUtilities.IsSorted = False
            ' IsUpdateAvailable is set only while the dialog is open and only when ColumnCount is
            ' non-zero, and it is cleared right after ShowDialog returns.
            If AppUtilities.ColumnCount <> 0 Then
                AppUtilities.IsUpdateAvailable = True
            End If
            Dim VosONW = New MainForm9()
            VosONW.ShowDialog()
            AppUtilities.IsUpdateAvailable = False
            ' When the main window is visible, it is minimized and removed from the taskbar, and
            ' this form is shown again with its layout recomputed.
            If My.Forms.MainWindow.Visible Then
                My.Forms.MainWindow.WindowState = FormWindowState.Minimized
                My.Forms.MainWindow.ShowInTaskbar = False
                Me.Visible = True
                HandleResize(Me, New System.EventArgs())
            End If

            ' This undoes the increments from the ColumnCount 0 case and from the zero-heavy
            ' square grid case, so the bound DataTable returns to its displayed values.
            If AppUtilities.ColumnCount = 0 Or sgravaRighe = True Then
                For n As Integer = 0 To dataB.Rows.Count - 1
                    For _itemIndex = 1 To dataB.Columns.Count - 1
                        dataB.Rows(n).Item(_itemIndex) -= 1
                    Next
                Next
            End If
            If AppUtilities.ColumnCount = 0 Then
                mlTotale = EnvironmentProbe.GetString(-354134392)
                AppUtilities.RunConditionalUpdate(mlTotale)
            End If

            mlTotale = EnvironmentProbe.GetString(-354134401)
            AppUtilities.RunConditionalUpdate(mlTotale)

            ' IsTrialMode is set on every completed run and never on the early RetryCount exit.
            AppUtilities.IsTrialMode = True
        End If
    End Sub
End Class
