' Writes keyword-marked text reports and checks that a record count falls within limits.
' ShowCountWarning runs a scalar count query, shows a message when the count is above 30000 or
' below 30, and in either case leaves 99999 in AppUtilities.RetryCount. The two export routines
' share one flow: load a term list, ask for a save path, run preparatory SQL, write header lines,
' then write each record with every matched term wrapped in marker strings, run a closing update
' and open the file. AppUtilities.CommandText and AppUtilities.FileSizeBytes serve as scratch
' state for every query, so each statement must be assigned immediately before the call that uses
' it.
Imports System.IO

Partial Module ReportExporter2

#Region "KEYWORDS ASSOCIATIONS"

    Public Sub ShowCountWarning()
        ' FileSizeBytes is cleared before the scalar call, so if the call writes no result the
        ' count reads as 0 and falls into the below-30 branch. CInt raises an overflow error if
        ' the value exceeds the Integer range.
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353817236) : AppUtilities.FileSizeBytes = 0 : AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes) : AppUtilities.RetryCount = CInt(AppUtilities.FileSizeBytes)
        ' A count of exactly 30000 or exactly 30 passes both checks and stays in RetryCount
        ' unchanged. A count of 45000 shows a message and then becomes 99999.
        If AppUtilities.RetryCount > 30000 Then
            ' FileTypeCode picks one of four message texts. Any other code shows nothing but still
            ' sets the 99999 result and exits.
            Select Case AppUtilities.FileTypeCode
                Case 1 : MsgBox(EnvironmentProbe.dgh(-353817336) + LCase(AppUtilities.Messages(630)) + Str(AppUtilities.RetryCount) + EnvironmentProbe.dgh(-353817405) + LCase(AppUtilities.Messages(1380)) + EnvironmentProbe.dgh(-353817386))
                Case 2 : MsgBox(EnvironmentProbe.dgh(-353817358) + LCase(AppUtilities.Messages(630)) + Str(AppUtilities.RetryCount) + EnvironmentProbe.dgh(-353817405) + LCase(AppUtilities.Messages(1380)) + EnvironmentProbe.dgh(-353817430))
                Case 3 : MsgBox(EnvironmentProbe.dgh(-353817518) + LCase(AppUtilities.Messages(630)) + Str(AppUtilities.RetryCount) + EnvironmentProbe.dgh(-353817405) + LCase(AppUtilities.Messages(1380)) + EnvironmentProbe.dgh(-353817578))
                Case 4 : MsgBox(EnvironmentProbe.dgh(-353817545) + LCase(AppUtilities.Messages(630)) + Str(AppUtilities.RetryCount) + EnvironmentProbe.dgh(-353817405) + LCase(AppUtilities.Messages(1380)) + EnvironmentProbe.dgh(-353816588))
            End Select : AppUtilities.RetryCount = 99999 : Exit Sub
        End If
        ' The low-count message also names the uppercased DomainName. For example, a count of 12
        ' ends with RetryCount = 99999.
        If AppUtilities.RetryCount < 30 Then
            Select Case AppUtilities.FileTypeCode
                Case 1 : MsgBox(EnvironmentProbe.dgh(-353816693) + UCase(AppUtilities.DomainName) + EnvironmentProbe.dgh(-354109800) + LCase(AppUtilities.Messages(630)) + Str(AppUtilities.RetryCount) + EnvironmentProbe.dgh(-353817405) + LCase(AppUtilities.Messages(1380)) + EnvironmentProbe.dgh(-353817386))
                Case 2 : MsgBox(EnvironmentProbe.dgh(-353816744) + UCase(AppUtilities.DomainName) + EnvironmentProbe.dgh(-354109800) + LCase(AppUtilities.Messages(630)) + Str(AppUtilities.RetryCount) + EnvironmentProbe.dgh(-353817405) + LCase(AppUtilities.Messages(1380)) + EnvironmentProbe.dgh(-353817430))
                Case 3 : MsgBox(EnvironmentProbe.dgh(-353816789) + UCase(AppUtilities.DomainName) + EnvironmentProbe.dgh(-354109800) + LCase(AppUtilities.Messages(630)) + Str(AppUtilities.RetryCount) + EnvironmentProbe.dgh(-353817405) + LCase(AppUtilities.Messages(1380)) + EnvironmentProbe.dgh(-353817578))
                Case 4 : MsgBox(EnvironmentProbe.dgh(-353816834) + UCase(AppUtilities.DomainName) + EnvironmentProbe.dgh(-354109800) + LCase(AppUtilities.Messages(630)) + Str(AppUtilities.RetryCount) + EnvironmentProbe.dgh(-353817405) + LCase(AppUtilities.Messages(1380)) + EnvironmentProbe.dgh(-353816588))
            End Select : AppUtilities.RetryCount = 99999 : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Only qui_context is read here, and it is used both in the default file name and in the SQL
    ''' run before writing.
    ''' </summary>
    Public Sub ExportTableToFile(ByRef execution As String, ByRef qui_context As String, ByRef cod As Integer)
        Dim zz As String : zz = UCase(AppUtilities.Labels(4)) : Dim zz_label As String = AppUtilities.Labels(4) : Dim j, i As Integer : Dim dcm As String = Nothing : Dim dv As Integer = Nothing
        ' Column 0 of each tab1a row is one term to mark. Every record is scanned against all
        ' terms in table order.
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353817011) + AppUtilities.Labels(4) + EnvironmentProbe.dgh(-354110522) : Dim tab1a As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText) : Dim n_dct As Integer
        Dim dcm_t As String : Dim dcd_t As String : Dim lang_t As Integer : Dim k_dcm As Integer : Dim n_rows As Integer : Dim k_row As Integer
        Dim n_dcm As Integer = tab1a.Rows.Count : zz = qui_context + EnvironmentProbe.dgh(-354029368) + zz + EnvironmentProbe.dgh(-353824273)
        Dim file_rep As String : file_rep = zz + EnvironmentProbe.dgh(-354110465)
        Dim dialog As New SaveFileDialog : dialog.FileName = file_rep : dialog.Filter = EnvironmentProbe.dgh(-354109448)
        dialog.Title = EnvironmentProbe.dgh(-354109545) : dialog.InitialDirectory = AppUtilities.DataFolderPath
        ' VB's Or evaluates both sides. A cancel exits before any SQL runs, so the database is
        ' left untouched.
        If dialog.ShowDialog <> DialogResult.OK Or dialog.FileName = String.Empty Then Exit Sub
        ' The column is added only when it is absent, so repeated exports do not try to create it
        ' twice.
        If Not AppUtilities.ColumnExists(EnvironmentProbe.dgh(-354040427), EnvironmentProbe.dgh(-354020199)) Then AppUtilities.CommandText = EnvironmentProbe.dgh(-353824271) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        dcd_t = EnvironmentProbe.dgh(-353824324) : AppUtilities.RunConditionalUpdate(dcd_t) : AppUtilities.CommandText = EnvironmentProbe.dgh(-353824448) + qui_context + EnvironmentProbe.dgh(-353824536) + AppUtilities.Labels(4) + EnvironmentProbe.dgh(-353824631) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        ' The writer below opens in append mode. Without this delete, a new report would be added
        ' after the old file's contents.
        Dim file_path As String = dialog.FileName : AppUtilities.DeleteFileIfExists(file_path)
        Using sw As New StreamWriter(dialog.FileName, True)
            Cursor.Current = Cursors.Default
            sw.WriteLine(EnvironmentProbe.dgh(-354110589)) : sw.WriteLine(EnvironmentProbe.dgh(-353503134) + file_rep + EnvironmentProbe.dgh(-353824589))
            sw.WriteLine(String.Empty) : sw.WriteLine(String.Empty)
            sw.WriteLine(EnvironmentProbe.dgh(-354110874) + CStr(Today) + EnvironmentProbe.dgh(-354052025) + CStr(TimeOfDay))
            sw.WriteLine(EnvironmentProbe.dgh(-354110956)) : sw.WriteLine(EnvironmentProbe.dgh(-353824681) + qui_context + EnvironmentProbe.dgh(-354110256)) : sw.WriteLine(EnvironmentProbe.dgh(-354110956))
            sw.WriteLine(EnvironmentProbe.dgh(-353824738) + UCase(AppUtilities.Labels(4)) + EnvironmentProbe.dgh(-354117164)) : sw.WriteLine(EnvironmentProbe.dgh(-354110956)) : sw.WriteLine(EnvironmentProbe.dgh(-354110956))
            sw.WriteLine(EnvironmentProbe.dgh(-353823762)) : sw.WriteLine(EnvironmentProbe.dgh(-354110956))
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353823862) : Dim tab2a As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText) : n_rows = tab2a.Rows.Count
            ' The upper bound of a VB For loop is evaluated once. Reassigning n_rows inside the
            ' body for the detail query does not change how many records are written.
            For k_dcm = 0 To n_rows - 1 : dcm = tab2a.Rows(k_dcm)(1)
                sw.WriteLine(EnvironmentProbe.dgh(-354110956))
                For n_dct = 0 To n_dcm - 1
                    Do
                        ' Both sides are uppercased, so a binary compare still matches regardless
                        ' of case. Padding the text and the term with the same delimiter D makes a
                        ' match at j put the term at position j of the unpadded text. Example:
                        ' text "car" and term "car" give j = 1, Left(dcm, 0) = "" and Mid(dcm, 1,
                        ' 3) = "car".
                        j = InStr(1, EnvironmentProbe.dgh(-354032587) + UCase(dcm) + EnvironmentProbe.dgh(-354032587), EnvironmentProbe.dgh(-354032587) + UCase(tab1a.Rows(n_dct).Item(0)) + EnvironmentProbe.dgh(-354032587), CompareMethod.Binary)
                        ' The loop repeats until no unmarked occurrence remains. It ends only
                        ' because the inserted markers stop D+term+D from matching the wrapped
                        ' term again.
                        If j > 0 Then dcm = Left(dcm, j - 1) + EnvironmentProbe.dgh(-354110160) + Mid(dcm, j, Len(tab1a.Rows(n_dct).Item(0))) + EnvironmentProbe.dgh(-354110256) + Mid(dcm, j + Len(tab1a.Rows(n_dct).Item(0)))
                    Loop Until j = 0
                Next
                AppUtilities.CleanText(dcm) : dv = tab2a.Rows(k_dcm)(0)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354110229) + CStr(dv) : Dim dt As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText) : n_rows = dt.Rows.Count
                ' dcm_t is reset to Nothing for each record. When the scalar is 1 or less,
                ' WriteLine(Nothing) writes an empty line in place of the prefix line. The table
                ' check is repeated on every record.
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354108881) : AppUtilities.FileSizeBytes = 0 : AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes) : lang_t = AppUtilities.FileSizeBytes : dcm_t = Nothing : i = 0 : dcd_t = EnvironmentProbe.dgh(-354110357)
                If AppUtilities.TableExists(dcd_t) Then i = 1
                If lang_t > 1 Then
                    dcm_t = EnvironmentProbe.dgh(-354110398)
                    ' The record id is added to the prefix only when the checked table exists.
                    If i = 1 Then dcm_t = dcm_t + EnvironmentProbe.dgh(-354110337) + Trim(CStr(dv)) + EnvironmentProbe.dgh(-354110421)
                    For k_row = 0 To n_rows - 1
                        ' The first column of every detail row for this id is appended with its
                        ' separators.
                        dcm_t = dcm_t + EnvironmentProbe.dgh(-354110406) + dt.Rows(k_row).Item(0) + EnvironmentProbe.dgh(-354032587) + EnvironmentProbe.dgh(-354030526)
                    Next k_row
                End If
                ' Each record yields four lines: prefix, separator, marked text, separator.
                sw.WriteLine(dcm_t) : sw.WriteLine(EnvironmentProbe.dgh(-354110956)) : sw.WriteLine(dcm) : sw.WriteLine(EnvironmentProbe.dgh(-354110956))
            Next k_dcm
            ' The closing update runs before the final line is written. It therefore runs only
            ' when every record has been written without error.
            sw.WriteLine(EnvironmentProbe.dgh(-354110956)) : dcd_t = EnvironmentProbe.dgh(-354069012) : AppUtilities.RunConditionalUpdate(dcd_t) : sw.WriteLine(EnvironmentProbe.dgh(-354119672))
            sw.Close() : Cursor.Current = Cursors.Default : Process.Start(dialog.FileName)
        End Using : Exit Sub
    End Sub

    ''' <summary>
    ''' Unlike ExportTableToFile, the preparatory SQL here depends on execution, cod and FileIndex.
    ''' That SQL runs before the save dialog is shown.
    ''' </summary>
    Public Sub ExportRecordsToFile(ByRef execution As String, ByRef qui_context As String, ByRef cod As Integer)
        Dim dcd_t As String = EnvironmentProbe.dgh(-354069012) : AppUtilities.RunConditionalUpdate(dcd_t)
        dcd_t = EnvironmentProbe.dgh(-353823988) : AppUtilities.RunConditionalUpdate(dcd_t) : Dim zz As String = AppUtilities.Labels(4) : Dim lang_t As Long : Dim controllo As String
        ' prima is evaluated once, before any SQL runs. Records later use it when PendingFiles has
        ' one entry or fewer.
        Dim cont_dct, n_rows As Long : Dim m As Integer : Dim j, k_dct, k_dcm, k_row As Long : Dim dcm_t As String : dcd_t = EnvironmentProbe.dgh(-354110357) : Dim prima As Integer = 0
        If AppUtilities.TableExists(dcd_t) Then prima = 1
        ' The first case builds a statement from FileIndex and cod. The second builds nothing, so
        ' the call after the Select executes whatever CommandText already holds.
        Select Case execution
            Case EnvironmentProbe.dgh(-354346553)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353823972) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.dgh(-354349024) + CStr(cod) + EnvironmentProbe.dgh(-353824234) + AppUtilities.Labels(4) + EnvironmentProbe.dgh(-353824206)
            Case EnvironmentProbe.dgh(-353928914)
            Case Else
                ' The two Labels(1) values choose only between two statement prefixes. The rest of
                ' the statement is identical.
                If AppUtilities.Labels(1) = EnvironmentProbe.dgh(-353956447) Or AppUtilities.Labels(1) = EnvironmentProbe.dgh(-353956874) Then
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353823342) + AppUtilities.Labels(4) + EnvironmentProbe.dgh(-353823675) + AppUtilities.Labels(2) + EnvironmentProbe.dgh(-353963303) + AppUtilities.Labels(2) + EnvironmentProbe.dgh(-353963267) + qui_context + EnvironmentProbe.dgh(-353823733)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353823694) + AppUtilities.Labels(4) + EnvironmentProbe.dgh(-353823675) + AppUtilities.Labels(2) + EnvironmentProbe.dgh(-353963303) + AppUtilities.Labels(2) + EnvironmentProbe.dgh(-353963267) + qui_context + EnvironmentProbe.dgh(-353823733)
                End If
        End Select
        ' The built statement runs first, then a fixed follow-up statement.
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText) : AppUtilities.CommandText = EnvironmentProbe.dgh(-353823026) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        dcd_t = EnvironmentProbe.dgh(-353823988) : AppUtilities.RunConditionalUpdate(dcd_t) : zz = UCase(AppUtilities.Labels(4)) : Dim zz_label As String = AppUtilities.Labels(4) : AppUtilities.CommandText = EnvironmentProbe.dgh(-353817011) + AppUtilities.Labels(4) + EnvironmentProbe.dgh(-354110522)
        Dim tab1a As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText) : cont_dct = tab1a.Rows.Count : zz = qui_context + EnvironmentProbe.dgh(-354029368) + zz + EnvironmentProbe.dgh(-353824273)
        Dim file_rep As String : file_rep = zz + EnvironmentProbe.dgh(-354110465) : Dim dialog As New SaveFileDialog : dialog.FileName = file_rep
        dialog.Filter = EnvironmentProbe.dgh(-354109448) : dialog.Title = EnvironmentProbe.dgh(-354109545) : dialog.InitialDirectory = AppUtilities.DataFolderPath
        ' In a single-line If, every statement after Then belongs to the condition. A cancel
        ' therefore runs the closing update before exiting, but the statements already executed
        ' above are not undone.
        If dialog.ShowDialog <> DialogResult.OK Or dialog.FileName = String.Empty Then dcd_t = EnvironmentProbe.dgh(-354069012) : AppUtilities.RunConditionalUpdate(dcd_t) : Exit Sub
        ' The file is deleted because the writer appends, as in ExportTableToFile.
        Dim file_path As String = dialog.FileName : AppUtilities.DeleteFileIfExists(file_path)
        Using sw As New StreamWriter(dialog.FileName, True)
            Cursor.Current = Cursors.Default
            sw.WriteLine(EnvironmentProbe.dgh(-354110589)) : sw.WriteLine(EnvironmentProbe.dgh(-353503134) + file_rep + EnvironmentProbe.dgh(-353824589))
            sw.WriteLine(String.Empty) : sw.WriteLine(String.Empty)
            sw.WriteLine(EnvironmentProbe.dgh(-354110874) + CStr(Today) + EnvironmentProbe.dgh(-354052025) + CStr(TimeOfDay))
            sw.WriteLine(EnvironmentProbe.dgh(-354110956)) : sw.WriteLine(EnvironmentProbe.dgh(-353824681) + qui_context + EnvironmentProbe.dgh(-354110256))
            sw.WriteLine(EnvironmentProbe.dgh(-354110956)) : sw.WriteLine(EnvironmentProbe.dgh(-353824738) + UCase(AppUtilities.Labels(4)) + EnvironmentProbe.dgh(-354117164))
            sw.WriteLine(EnvironmentProbe.dgh(-354110956)) : sw.WriteLine(EnvironmentProbe.dgh(-354110956)) : sw.WriteLine(EnvironmentProbe.dgh(-353823762)) : sw.WriteLine(EnvironmentProbe.dgh(-354110956))
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353823229) : Dim tab2a As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText) : n_rows = tab2a.Rows.Count
            ' As above, the loop bound is fixed at entry, and the inner term loop applies the same
            ' padded marking to controllo.
            For k_dcm = 0 To n_rows - 1 : controllo = tab2a.Rows(k_dcm)(1) : sw.WriteLine(EnvironmentProbe.dgh(-354110956)) : For k_dct = 0 To cont_dct - 1
                    Do
                        j = InStr(1, EnvironmentProbe.dgh(-354032587) + UCase(controllo) + EnvironmentProbe.dgh(-354032587), EnvironmentProbe.dgh(-354032587) + UCase(tab1a.Rows(k_dct).Item(0)) + EnvironmentProbe.dgh(-354032587), CompareMethod.Binary)
                        If j > 0 Then controllo = Left(controllo, j - 1) + EnvironmentProbe.dgh(-354110160) + Mid(controllo, j, Len(tab1a.Rows(k_dct).Item(0))) + EnvironmentProbe.dgh(-354110256) + Mid(controllo, j + Len(tab1a.Rows(k_dct).Item(0)))
                    Loop Until j = 0
                Next k_dct : AppUtilities.CleanText(controllo) : m = CInt(tab2a.Rows(k_dcm)(0)) : AppUtilities.CommandText = EnvironmentProbe.dgh(-354110229) + CStr(m) : Dim dt As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                n_rows = dt.Rows.Count : AppUtilities.CommandText = EnvironmentProbe.dgh(-354108881) : AppUtilities.FileSizeBytes = 0 : AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes) : lang_t = AppUtilities.FileSizeBytes : dcm_t = Nothing
                If lang_t > 1 Then
                    dcm_t = EnvironmentProbe.dgh(-354110398)
                    ' When PendingFiles has more than one entry it takes precedence over prima. m
                    ' is used as a 1-based index, so m = 3 reads PendingFiles(2) and must lie
                    ' between 1 and the entry count.
                    If AppUtilities.PendingFiles.Count > 1 Then
                        dcm_t = dcm_t + EnvironmentProbe.dgh(-353513482) + Trim(AppUtilities.PendingFiles(m - 1).ToString) + EnvironmentProbe.dgh(-354110421)
                    ElseIf prima = 1 Then
                        ' The id itself is used only when PendingFiles has one entry or fewer and
                        ' the table existed at the start.
                        dcm_t = dcm_t + EnvironmentProbe.dgh(-354110337) + Trim(CStr(m)) + EnvironmentProbe.dgh(-354110421)
                    End If
                    ' Detail rows are appended exactly as in ExportTableToFile.
                    For k_row = 0 To n_rows - 1 : dcm_t = dcm_t + EnvironmentProbe.dgh(-354110406) + dt.Rows(k_row).Item(0) + EnvironmentProbe.dgh(-354032587) + EnvironmentProbe.dgh(-354030526) : Next
                End If
                sw.WriteLine(dcm_t) : sw.WriteLine(EnvironmentProbe.dgh(-354110956)) : sw.WriteLine(controllo) : sw.WriteLine(EnvironmentProbe.dgh(-354110956))
            Next : sw.WriteLine(EnvironmentProbe.dgh(-354110956)) : dcd_t = EnvironmentProbe.dgh(-354069012) : AppUtilities.RunConditionalUpdate(dcd_t) : sw.WriteLine(EnvironmentProbe.dgh(-354119672))
            ' Close flushes the file before Process.Start opens it by its path. The later Dispose
            ' from Using then has nothing left to do.
            sw.Close() : Cursor.Current = Cursors.Default : Process.Start(dialog.FileName)
        End Using : Exit Sub
    End Sub

#End Region

End Module
