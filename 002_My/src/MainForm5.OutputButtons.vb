' Handles the form's output buttons. Each click checks the level and warning state kept in
' AppUtilities, reads a row count into AppUtilities.FileSizeBytes, and rejects counts outside a
' range set per button. It then picks a mode through AppUtilities.LicenseFlags and calls a worker:
' GenerateReport, a modal DendrogramForm, Statistics.RunAnalysis or a DataTable display or export.
' The handlers share state through AppUtilities fields and _inDialog, so LicenseFlags and
' RetryCount must be set before the worker runs, and several handlers clear LicenseFlags, Labels
' entries or _inDialog afterwards. Messages and queries come from EnvironmentProbe.GetString by
' numeric key.
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class MainForm5
    Inherits Form

    ''' <summary>
    ''' Runs GenerateReport in mode 3 once the level gate and the 20 to 100 row-count range pass.
    ''' </summary>
    Private Sub OnRunClick(sender As Object, e As EventArgs) Handles poctangle3.Click
        ' VB's And does not short-circuit, so both fields are always read. The click is refused
        ' only when LevelIndex is 3 and InputLength is nonzero.
        If AppUtilities.LevelIndex = 3 And AppUtilities.InputLength <> 0 Then MsgBox(EnvironmentProbe.GetString(-354228225)) : Exit Sub

        Dim esito As Boolean
        esito = AppUtilities.TableExists(EnvironmentProbe.GetString(-354041672))
        ' In this single-line If, every colon-joined statement before Else belongs to the Then
        ' branch. FileSizeBytes is zeroed before the scalar query, and a missing table also leaves
        ' 0, so both cases fail the lower bound below.
        If esito = True Then AppUtilities.CommandText = EnvironmentProbe.GetString(-354194636) : AppUtilities.FileSizeBytes = 0 : AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes) Else AppUtilities.FileSizeBytes = 0

        ' Accepted range is 20 to 100 inclusive. For example, 15 shows the first message and 101
        ' shows the second, and both return before any mode is set.
        If AppUtilities.FileSizeBytes < 20 Then
            MsgBox(EnvironmentProbe.GetString(-354228297)) : Exit Sub
        ElseIf AppUtilities.FileSizeBytes > 100 Then
            MsgBox(EnvironmentProbe.GetString(-354228442)) : Exit Sub
        End If

        ' LicenseFlags must be set before GenerateReport, which runs in the mode it finds there;
        ' the other buttons use 2 and 4.
        AppUtilities.LicenseFlags = 3
        Cursor.Current = Cursors.WaitCursor
        GenerateReport()
    End Sub

    ''' <summary>
    ''' Has two paths. With ColumnCount 6 at level 3 it builds large in-memory tables and calls
    ''' ChartHelpers.WriteTransitionReport. Otherwise it runs GenerateReport in mode 2 under the
    ''' same gates as the other buttons.
    ''' </summary>
    Private Sub OnProcessClick(sender As Object, e As EventArgs) Handles poctangle2.Click
        If AppUtilities.LevelIndex = 3 And AppUtilities.InputLength <> 0 Then MsgBox(EnvironmentProbe.GetString(-354228225)) : Exit Sub

        If AppUtilities.ColumnCount = 6 And AppUtilities.LevelIndex = 3 Then
            Dim FRMT As Short
            ' DefaultButton2 makes No the default, so pressing Enter cancels. The MsgBoxResult is
            ' stored in a Short and compared to No below.
            FRMT = MsgBox(AppUtilities.Messages(1612) + EnvironmentProbe.GetString(-354026867) + AppUtilities.Messages(1613) + EnvironmentProbe.GetString(-354026867) + AppUtilities.Messages(1614) + EnvironmentProbe.GetString(-354037057) + AppUtilities.Messages(1615), MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2)
            If FRMT = MsgBoxResult.No Then Exit Sub ' NO
            ' Upper bound 100000 gives 100001 slots, and the row-count check below keeps the data
            ' within them. TENSORE alone holds 51 by 51 by 51 = 132651 integers.
            Dim PAROLE(100000) As String, VALORI1(100000) As Single, VALORI2(100000) As Single
            Dim FREQUENZE(50) As Integer, ETICHETTE(50) As String, MATRICE1(50, 50) As Double, MATRICE2(50, 50) As Integer, TENSORE(50, 50, 50) As Integer
            Dim FREQUENZE_DOCUMENTI(50) As Integer
            ' Only indexes 1 to the upper bound are set here; index 0 keeps its default value.
            For _rowIndex = 1 To 100000 : VALORI1(_rowIndex) = 0 : VALORI2(_rowIndex) = 0 : PAROLE(_rowIndex) = String.Empty : Next
            For _rowIndex = 1 To 50 : ETICHETTE(_rowIndex) = String.Empty : FREQUENZE(_rowIndex) = 0
                For P = 1 To 50 : MATRICE1(_rowIndex, P) = 0 : Next P
            Next
            Dim ESITO_indice As Boolean = False
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354136050) : AppUtilities.FileSizeBytes = 0 : AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            ' Refuses inputs whose count exceeds the 100000 bound of PAROLE, VALORI1 and VALORI2.
            If AppUtilities.FileSizeBytes > 100000 Then MsgBox(EnvironmentProbe.GetString(-354231255)) : Exit Sub
            ' CountRows writes its result into AppUtilities.FileIndex, which is then handed to
            ' WriteTransitionReport.
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354230290) : AppUtilities.FileIndex = 0 : AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileIndex)
            Dim NUM_PAROLE As Integer = 0, NUMERO_TESTI As Integer = 0
            ' The arrays and the two counters start empty or zero and are passed together.
            ' NUM_PAROLE and NUMERO_TESTI are not read again in this handler.
            ChartHelpers.WriteTransitionReport(ESITO_indice, ETICHETTE, PAROLE, VALORI1, VALORI2, AppUtilities.FileIndex, NUM_PAROLE, MATRICE1,
                             NUMERO_TESTI, MATRICE2, FREQUENZE_DOCUMENTI, TENSORE)
            ' Swapping in one-element arrays drops the references to the large buffers as soon as
            ' the report call returns.
            PAROLE = New String(0) {} : VALORI1 = New Single(0) {} : VALORI2 = New Single(0) {} : FREQUENZE = New Integer(0) {}
            MATRICE1 = New Double(0, 0) {} : MATRICE2 = New Integer(0, 0) {} : TENSORE = New Integer(0, 0, 0) {} : FREQUENZE_DOCUMENTI = New Integer(0) {}
        Else
            ' Proceeds when WarningCount is 8, 4, 0 or negative. For example, 2 reaches the
            ' message and returns.
            If Not AppUtilities.WarningCount = 8 Then
                If AppUtilities.WarningCount > 0 Then
                    If Not AppUtilities.WarningCount = 4 Then
                        MsgBox(EnvironmentProbe.GetString(-354230359)) : Exit Sub
                    End If
                End If
            End If
            Dim esito As Boolean
            esito = AppUtilities.TableExists(EnvironmentProbe.GetString(-354041672))
            If esito = True Then AppUtilities.CommandText = EnvironmentProbe.GetString(-354194636) : AppUtilities.FileSizeBytes = 0 : AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes) Else AppUtilities.FileSizeBytes = 0
            If AppUtilities.FileSizeBytes < 20 Then
                MsgBox(EnvironmentProbe.GetString(-354228297)) : Exit Sub
            ElseIf AppUtilities.FileSizeBytes > 100 Then
                MsgBox(EnvironmentProbe.GetString(-354228442)) : Exit Sub
            End If

            ' Mode 2 for GenerateReport; the range check above is identical to OnRunClick's 20 to
            ' 100.
            AppUtilities.LicenseFlags = 2
            Cursor.Current = Cursors.WaitCursor
            GenerateReport()
        End If
    End Sub

    ''' <summary>
    ''' Same gate and 20 to 100 range as OnRunClick, but selects mode 4.
    ''' </summary>
    Private Sub OnMode4Click(sender As Object, e As EventArgs) Handles poctangle4.Click
        If AppUtilities.LevelIndex = 3 And AppUtilities.InputLength <> 0 Then MsgBox(EnvironmentProbe.GetString(-354228225)) : Exit Sub

        Dim esito As Boolean
        esito = AppUtilities.TableExists(EnvironmentProbe.GetString(-354041672))
        If esito = True Then AppUtilities.CommandText = EnvironmentProbe.GetString(-354194636) : AppUtilities.FileSizeBytes = 0 : AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes) Else AppUtilities.FileSizeBytes = 0

        If AppUtilities.FileSizeBytes < 20 Then
            MsgBox(EnvironmentProbe.GetString(-354228297)) : Exit Sub
        ElseIf AppUtilities.FileSizeBytes > 100 Then
            MsgBox(EnvironmentProbe.GetString(-354228442)) : Exit Sub
        End If

        AppUtilities.LicenseFlags = 4
        Cursor.Current = Cursors.WaitCursor
        GenerateReport()
    End Sub

    ''' <summary>
    ''' Lowers the minimum to 10 rows, clears the selection lock, and routes by WarningCount to
    ''' OnExportClick or a modal DendrogramForm.
    ''' </summary>
    Private Sub OnSettingsClick(sender As Object, e As EventArgs) Handles PicBox_Tab_Skl.Click
        AppUtilities.Labels(0) = EnvironmentProbe.GetString(-354030486)
        AppUtilities.IsSelectionLocked = False

        Dim esito As Boolean
        esito = AppUtilities.TableExists(EnvironmentProbe.GetString(-354041672))
        If esito = True Then AppUtilities.CommandText = EnvironmentProbe.GetString(-354194636) : AppUtilities.FileSizeBytes = 0 : AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes) Else AppUtilities.FileSizeBytes = 0

        ' Accepted range here is 10 to 100, so 12 rows pass this check although they would fail
        ' the buttons that need 20.
        If AppUtilities.FileSizeBytes < 10 Then
            MsgBox(EnvironmentProbe.GetString(-354230432)) : Exit Sub
        ElseIf AppUtilities.FileSizeBytes > 100 Then
            MsgBox(EnvironmentProbe.GetString(-354228442)) : Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor

        ' With WarningCount 0, mode 3 is set and OnExportClick is called directly. LicenseFlags is
        ' not cleared on this path.
        If AppUtilities.WarningCount = 0 Then
            AppUtilities.LicenseFlags = 3
            OnExportClick(Me, New EventArgs) : Exit Sub
        End If

        If AppUtilities.WarningCount = 1 Then
            AppUtilities.LicenseFlags = 1
            ' ShowDialog blocks, so LicenseFlags stays 1 while the dendrogram form is open and is
            ' reset to 0 only after it closes.
            Dim FDM As New DendrogramForm : FDM.ShowDialog() : AppUtilities.LicenseFlags = 0 : Exit Sub
        Else
            ' Any WarningCount other than 0 or 1, including negatives, opens the dendrogram in
            ' mode 4.
            AppUtilities.LicenseFlags = 4
            Dim FDM As New DendrogramForm : FDM.ShowDialog() : AppUtilities.LicenseFlags = 0 : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Runs GenerateReport in mode 1, with an upper bound of 500 rows. Above 20 rows a logged-in
    ''' user first sees a SelectionDialog whose outcome, read from LastErrorCode, can close the
    ''' application.
    ''' </summary>
    Private Sub OnExportClick2(sender As Object, e As EventArgs) Handles poctangle1.Click
        Dim dlg As SelectionDialog
        Dim NUM_DFU As Integer
        ' The warning gate is skipped entirely at LevelIndex 5; otherwise only WarningCount 0,
        ' negative or 4 may continue.
        If Not AppUtilities.LevelIndex = 5 Then
            If AppUtilities.WarningCount > 0 Then
                If Not AppUtilities.WarningCount = 4 Then
                    MsgBox(EnvironmentProbe.GetString(-354230359)) : Exit Sub
                End If
            End If
        End If

        Dim esito As Boolean
        esito = AppUtilities.TableExists(EnvironmentProbe.GetString(-354041672))
        If esito = True Then AppUtilities.CommandText = EnvironmentProbe.GetString(-354194636) : AppUtilities.FileSizeBytes = 0 : AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes) Else AppUtilities.FileSizeBytes = 0

        ' LevelIndex 3 has no lower bound. For example, 5 rows at level 3 continue, and _inDialog
        ' stays False because the count is not above 20.
        If Not AppUtilities.LevelIndex = 3 Then
            If AppUtilities.FileSizeBytes < 10 Then MsgBox(EnvironmentProbe.GetString(-354230432)) : Exit Sub
        End If

        ' Both branches apply the same 500-row limit; levels 1 and 4 additionally set Labels(59)
        ' first.
        If AppUtilities.LevelIndex = 1 Or AppUtilities.LevelIndex = 4 Then
            AppUtilities.Labels(59) = EnvironmentProbe.GetString(-354037134)
            If AppUtilities.FileSizeBytes > 500 Then MsgBox(EnvironmentProbe.GetString(-354230404)) : Exit Sub
        Else
            If AppUtilities.FileSizeBytes > 500 Then MsgBox(EnvironmentProbe.GetString(-354230404)) : Exit Sub
        End If

        AppUtilities.LicenseFlags = 1
        NUM_DFU = 0
        ' Saves RetryCount and restores it just before GenerateReport, so any change made
        ' meanwhile is undone. A negative value is restored as 0.
        If AppUtilities.RetryCount > 0 Then NUM_DFU = AppUtilities.RetryCount

        If AppUtilities.FileSizeBytes > 20 Then
            If AppUtilities.IsLoggedIn Then
                dlg = New SelectionDialog
                dlg.Text = EnvironmentProbe.GetString(-354100017)
                dlg.HeadingLabel.Text = AppUtilities.Messages(911)
                dlg.HeadingLabel.Visible = True
                dlg.SubheadingLabel.Text = EnvironmentProbe.GetString(-354100000)
                dlg.SubheadingLabel.Visible = True
                dlg.DetailLabel.Text = EnvironmentProbe.GetString(-354100078)
                dlg.DetailLabel.Visible = True
                dlg.DismissButton.Text = EnvironmentProbe.GetString(-354100034)
                dlg.ApplyButton.Text = EnvironmentProbe.GetString(-354100158)
                dlg.ExtraButton.Text = AppUtilities.Messages(1255)
                dlg.DismissButton.Visible = True
                dlg.ApplyButton.Visible = True
                dlg.ExtraButton.Visible = True
                dlg.HelpIcon.Visible = True
                dlg.MarkerBox.Visible = False
                ' Modal. The dialog's outcome is read afterwards from AppUtilities.LastErrorCode
                ' rather than from a DialogResult.
                dlg.ShowDialog(Me)
                AppUtilities.TimeSourceName = EnvironmentProbe.GetString(-354100138)
                ' Code 3 closes the main window and this form and returns before GenerateReport
                ' runs.
                If AppUtilities.LastErrorCode = 3 Then
                    My.Forms.MainWindow.Close()
                    Close()
                    Exit Sub
                End If
                If AppUtilities.LastErrorCode = 2 Then
                    _inDialog = True
                    AppUtilities.Labels(0) = EnvironmentProbe.GetString(-354100121)
                Else
                    _inDialog = True
                End If
            Else
                _inDialog = True
            End If
        Else
            ' _inDialog is True for counts above 20 and False otherwise during GenerateReport,
            ' then reset to False once it returns.
            _inDialog = False
        End If

        AppUtilities.RetryCount = NUM_DFU
        Cursor.Current = Cursors.WaitCursor
        GenerateReport()
        _inDialog = False
        ' Labels(0) may have been set by the code-2 branch and is cleared after the report.
        AppUtilities.Labels(0) = String.Empty
    End Sub

    ''' <summary>
    ''' Runs with the selection locked. Routes by WarningCount to OnExportClick, or to a
    ''' DendrogramForm after reading RetryCount from the window title.
    ''' </summary>
    Private Sub OnParseClick(sender As Object, e As EventArgs) Handles PicBox_Tab_Str.Click
        AppUtilities.Labels(0) = EnvironmentProbe.GetString(-354030486)
        AppUtilities.IsSelectionLocked = True

        Dim esito As Boolean = True
        ' Level 4 is always refused. Level 3 is allowed only when the table checked on the next
        ' line does not exist. All other levels pass.
        If AppUtilities.LevelIndex = 3 Or AppUtilities.LevelIndex = 4 Then esito = False
        If Not AppUtilities.TableExists(EnvironmentProbe.GetString(-354062544)) And AppUtilities.LevelIndex = 3 Then esito = True
        If Not esito Then
            MsgBox(EnvironmentProbe.GetString(-354230519)) : Exit Sub
        End If

        esito = AppUtilities.TableExists(EnvironmentProbe.GetString(-354041672))
        If esito = True Then AppUtilities.CommandText = EnvironmentProbe.GetString(-354194636) : AppUtilities.FileSizeBytes = 0 : AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes) Else AppUtilities.FileSizeBytes = 0
        ' Same 10 to 100 range as OnSettingsClick.
        If AppUtilities.FileSizeBytes < 10 Then
            MsgBox(EnvironmentProbe.GetString(-354230432)) : Exit Sub
        ElseIf AppUtilities.FileSizeBytes > 100 Then
            MsgBox(EnvironmentProbe.GetString(-354228442)) : Exit Sub
        End If

        AppUtilities.IsSelectionLocked = True

        ' Labels(7) holds a marker while the chosen worker runs and is cleared once it returns.
        AppUtilities.Labels(7) = EnvironmentProbe.GetString(-354026392)
        If AppUtilities.WarningCount = 0 Then
            AppUtilities.LicenseFlags = 3
            OnExportClick(Me, New EventArgs)
        ElseIf AppUtilities.WarningCount = 1 Then
            AppUtilities.LicenseFlags = 1
            Dim M As Match
            ' If the title matches the pattern, capture group 1 is parsed as an Integer and
            ' becomes RetryCount. On no match, RetryCount keeps its previous value.
            M = Regex.Match(Me.Text, EnvironmentProbe.GetString(-354230540))
            If M.Success = True Then
                Dim N As Integer = Integer.Parse(M.Groups(1).Value)
                AppUtilities.RetryCount = N
            End If

            Dim FDM As New DendrogramForm : FDM.ShowDialog()
            AppUtilities.LicenseFlags = 0
        Else
            ' Any WarningCount other than 0 or 1 uses mode 4. The title lookup repeats so the
            ' dendrogram sees the same RetryCount either way.
            AppUtilities.LicenseFlags = 4
            Dim M As Match
            M = Regex.Match(Me.Text, EnvironmentProbe.GetString(-354230540))
            If M.Success = True Then
                Dim N As Integer = Integer.Parse(M.Groups(1).Value)
                AppUtilities.RetryCount = N
            End If

            Dim FDM As New DendrogramForm : FDM.ShowDialog()
            AppUtilities.LicenseFlags = 0
        End If
        AppUtilities.Labels(7) = String.Empty

        AppUtilities.IsSelectionLocked = False
    End Sub

    ''' <summary>
    ''' Branches on IsServerReachable. When it is False, the handler fills and shows a DataTable
    ''' from one of three queries. When it is True, it applies the OnParseClick gates and runs the
    ''' export or Statistics.RunAnalysis.
    ''' </summary>
    Private Sub OnLoadClick(sender As Object, e As EventArgs) Handles cmd_LoadExcel.Click
        AppUtilities.Labels(0) = EnvironmentProbe.GetString(-354026392)
        If Not AppUtilities.IsServerReachable Then
            Dim esito As Boolean
            esito = AppUtilities.TableExists(EnvironmentProbe.GetString(-354065724))
            If esito = True Then
                ' At level 3 the click is refused when this table exists, mirroring the
                ' InputLength test the other buttons use.
                If AppUtilities.LevelIndex = 3 Then
                    MsgBox(EnvironmentProbe.GetString(-354228225)) : Exit Sub
                End If
            End If

            esito = AppUtilities.TableExists(EnvironmentProbe.GetString(-354041672))
            If esito = True Then AppUtilities.CommandText = EnvironmentProbe.GetString(-354194636) : AppUtilities.FileSizeBytes = 0 : AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes) Else AppUtilities.FileSizeBytes = 0

            ' This path accepts as few as 3 rows, up to 100.
            If AppUtilities.FileSizeBytes < 3 Then
                MsgBox(EnvironmentProbe.GetString(-354230655)) : Exit Sub
            ElseIf AppUtilities.FileSizeBytes > 100 Then
                MsgBox(EnvironmentProbe.GetString(-354228442)) : Exit Sub
            End If

            ' The query depends on a column check and the level. If the column exists and the
            ' level is not 1, the first query is used. Otherwise level 4 gets the second query,
            ' and everything else falls back to the third.
            If AppUtilities.ColumnExists(EnvironmentProbe.GetString(-354041672), EnvironmentProbe.GetString(-354091615)) And Not AppUtilities.LevelIndex = 1 Then
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354230628)
            ElseIf AppUtilities.LevelIndex = 4 Then
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354230686)
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354238074)
            End If

            ' The filled table is passed straight to ShowDataTable together with a caption key.
            Dim DS As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            AppUtilities.ShowDataTable(DS, EnvironmentProbe.GetString(-354100680))

        Else
            AppUtilities.IsServerReachable = True

            Dim esito As Boolean
            esito = True
            ' Same level gate as OnParseClick: level 4 is refused, and level 3 only while the
            ' checked table is absent.
            If AppUtilities.LevelIndex = 3 Or AppUtilities.LevelIndex = 4 Then esito = False
            If Not AppUtilities.TableExists(EnvironmentProbe.GetString(-354062544)) And AppUtilities.LevelIndex = 3 Then esito = True

            If esito = False Then MsgBox(EnvironmentProbe.GetString(-354238164)) : Exit Sub

            esito = AppUtilities.TableExists(EnvironmentProbe.GetString(-354041672))
            If esito = True Then AppUtilities.CommandText = EnvironmentProbe.GetString(-354194636) : AppUtilities.FileSizeBytes = 0 : AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes) Else AppUtilities.FileSizeBytes = 0

            If AppUtilities.FileSizeBytes < 10 Then
                MsgBox(EnvironmentProbe.GetString(-354230432)) : Exit Sub
            ElseIf AppUtilities.FileSizeBytes > 100 Then
                MsgBox(EnvironmentProbe.GetString(-354228442)) : Exit Sub
            End If

            AppUtilities.IsSelectionLocked = True
            AppUtilities.Labels(7) = EnvironmentProbe.GetString(-354026392)
            If AppUtilities.WarningCount = 0 Then
                AppUtilities.LicenseFlags = 3
                AppUtilities.IsServerReachable = True
                OnExportClick(Me, New EventArgs)
            ElseIf AppUtilities.WarningCount = 1 Then
                ' RunAnalysis reads the mode from LicenseFlags, which is returned to 0 once it
                ' completes.
                AppUtilities.LicenseFlags = 1 : Statistics.RunAnalysis() : AppUtilities.LicenseFlags = 0
            Else
                AppUtilities.LicenseFlags = 4 : Statistics.RunAnalysis() : AppUtilities.LicenseFlags = 0
                ' When RunAnalysis leaves this marker in Labels(62), the marker is cleared and the
                ' handler returns. That path skips the Labels(7) reset below.
                If AppUtilities.Labels(62) = EnvironmentProbe.GetString(-354027394) Then
                    AppUtilities.Labels(62) = String.Empty : Exit Sub
                End If
            End If
            AppUtilities.Labels(7) = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Exports rather than displays. It uses the same level gate and 10 to 100 range as
    ''' OnParseClick, and picks from two queries by the column check.
    ''' </summary>
    Private Sub OnReportClick(sender As Object, e As EventArgs) Handles cmd_ExportExcel.Click
        Dim esito As Boolean
        esito = AppUtilities.TableExists(EnvironmentProbe.GetString(-354065724))
        If esito = True Then
            If AppUtilities.LevelIndex = 3 Then
                MsgBox(EnvironmentProbe.GetString(-354228225)) : Exit Sub
            End If
        End If

        esito = AppUtilities.TableExists(EnvironmentProbe.GetString(-354041672))
        If esito = True Then AppUtilities.CommandText = EnvironmentProbe.GetString(-354194636) : AppUtilities.FileSizeBytes = 0 : AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes) Else AppUtilities.FileSizeBytes = 0

        If AppUtilities.FileSizeBytes < 10 Then
            MsgBox(EnvironmentProbe.GetString(-354230432)) : Exit Sub
        ElseIf AppUtilities.FileSizeBytes > 100 Then
            MsgBox(EnvironmentProbe.GetString(-354228442)) : Exit Sub
        End If
        ' Unlike OnLoadClick, level 4 gets no separate query here; any case failing the column
        ' test uses the default query.
        If AppUtilities.ColumnExists(EnvironmentProbe.GetString(-354041672), EnvironmentProbe.GetString(-354091615)) And Not AppUtilities.LevelIndex = 1 Then
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354230628)
        Else
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354238074)
        End If

        Dim DS As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' The wait cursor is set only after the table is filled, so it covers the file export but
        ' not the query.
        Cursor.Current = Cursors.WaitCursor
        AppUtilities.ExportTableToFile(DS, EnvironmentProbe.GetString(-354100680))
    End Sub

End Class
