' Provides shared module helpers for validating input files, probing file sizes and text
' encodings, colouring a results grid, and converting between JSON, XML and DataTable. The
' validation routines read and write module-wide state (IsDebugMode, LicenseChecked,
' DatabaseFilePath, LeftMargin, FileTypeCode, LastErrorCode), so their outcome depends on what
' earlier calls left behind. VerifyLicenseState drives the sequence: it checks a token derived
' from the machine, may end the application, and falls back to ValidateSourceFile when debug mode
' is on. The JSON and XML readers all produce a DataTable. ParseJsonToTable and ReadXmlTable
' report failure through LastErrorCode 97 instead of throwing.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Web.Script.Serialization

Partial Module AppUtilities

#Region " CHECK_EXTENSION_&_DIMENSIONS files_TXT_&_JSON "

    ''' <summary>
    ''' Matches the end of filePath against a table of suffixes and runs ValidateImportFile for the
    ''' first match. The result is True only when that validation passes and the extra checks done
    ''' in debug mode do not reject the file. filePath is passed ByRef but never reassigned here.
    ''' </summary>
    Public Function ValidateSourceFile(ByRef filePath As String) As Boolean
        Dim enn_extend As String = Nothing
        Dim lng_tb_extnds As Integer = 30
        Dim lng_tb_xm As Integer = 4
        Dim id_rsp_err As Integer = Nothing
        Dim id_dx As Integer = Nothing
        ' Only the [i,0,0] slots for i from 1 to 27 are filled. The other two dimensions are not
        ' read anywhere in this method.
        Dim Çtb_extnds(lng_tb_extnds, lng_tb_xm, 2) As String
        Çtb_extnds(1, 0, 0) = EnvironmentProbe.DecodeString(-354175363)
        Çtb_extnds(2, 0, 0) = EnvironmentProbe.DecodeString(-354175479)
        Çtb_extnds(3, 0, 0) = EnvironmentProbe.DecodeString(-354175461)
        Çtb_extnds(4, 0, 0) = EnvironmentProbe.DecodeString(-354175437)
        Çtb_extnds(5, 0, 0) = EnvironmentProbe.DecodeString(-354174519)
        Çtb_extnds(6, 0, 0) = EnvironmentProbe.DecodeString(-354174503)
        Çtb_extnds(7, 0, 0) = EnvironmentProbe.DecodeString(-354174473)
        Çtb_extnds(8, 0, 0) = EnvironmentProbe.DecodeString(-354174577)
        Çtb_extnds(9, 0, 0) = EnvironmentProbe.DecodeString(-354174565)
        Çtb_extnds(10, 0, 0) = EnvironmentProbe.DecodeString(-354174549)
        Çtb_extnds(11, 0, 0) = EnvironmentProbe.DecodeString(-354174651)
        Çtb_extnds(12, 0, 0) = EnvironmentProbe.DecodeString(-354174635)
        Çtb_extnds(13, 0, 0) = EnvironmentProbe.DecodeString(-354174620)
        Çtb_extnds(14, 0, 0) = EnvironmentProbe.DecodeString(-354174608)
        Çtb_extnds(15, 0, 0) = EnvironmentProbe.DecodeString(-354174708)
        Çtb_extnds(16, 0, 0) = EnvironmentProbe.DecodeString(-354174695)
        Çtb_extnds(17, 0, 0) = EnvironmentProbe.DecodeString(-354174668)
        Çtb_extnds(18, 0, 0) = EnvironmentProbe.DecodeString(-354174781)
        Çtb_extnds(19, 0, 0) = EnvironmentProbe.DecodeString(-354174758)
        Çtb_extnds(20, 0, 0) = EnvironmentProbe.DecodeString(-353605691)
        Çtb_extnds(21, 0, 0) = EnvironmentProbe.DecodeString(-353610844)
        Çtb_extnds(22, 0, 0) = EnvironmentProbe.DecodeString(-353611080)
        Çtb_extnds(23, 0, 0) = EnvironmentProbe.DecodeString(-353610397)
        Çtb_extnds(24, 0, 0) = EnvironmentProbe.DecodeString(-353609748)
        Çtb_extnds(25, 0, 0) = EnvironmentProbe.DecodeString(-353609935)
        Çtb_extnds(26, 0, 0) = EnvironmentProbe.DecodeString(-353609243)
        Çtb_extnds(27, 0, 0) = EnvironmentProbe.DecodeString(-353609505)

        id_rsp_err = 0
        ' Suffixes are tried in table order and the loop stops at the first hit. An earlier,
        ' shorter suffix therefore takes priority over a later, longer one that ends the same way.
        For id_dx = 1 To lng_tb_extnds
            enn_extend = UCase(Çtb_extnds(id_dx, 0, 0))
            ' The comparison is case-insensitive and length-driven. For a five-character entry,
            ' the last five characters of the path are uppercased and compared with the uppercased
            ' entry.
            If enn_extend = UCase(Right(filePath, Len(Çtb_extnds(id_dx, 0, 0)))) Then
                ' Stores the matched suffix and the path in shared fields before
                ' ValidateImportFile is called, so that routine can work on this file.
                Fields(3) = UCase(Çtb_extnds(id_dx, 0, 0))
                DatabaseFilePath = filePath
                If ValidateImportFile() = True Then
                    id_rsp_err = 1
                    ' The value 58 marks a successful validation. The size check further down
                    ' skips its limit when it sees this value, and because the field is shared,
                    ' the mark stays set after this call returns.
                    LeftMargin = 58
                Else
                    id_rsp_err = 0
                End If
                Exit For
            End If
        Next
        ' Closes VB file number 2 whether or not any suffix matched.
        FileClose(2)

        ' This extra gate runs only in debug mode with a non-empty DomainName. It can only turn a
        ' success into a failure, never the reverse.
        If IsDebugMode And DomainName <> String.Empty Then
            CommandText = EnvironmentProbe.DecodeString(-354321535)

            FileSizeBytes = Nothing
            ' FileSizeBytes is cleared first so the count written back by CountRows starts from
            ' zero.
            CountRows(CommandText, FileSizeBytes)
            ' When the counted value passes the decoded threshold, the import file is validated
            ' again, and a failure here aborts with message 516.
            If FileSizeBytes > Val(EnvironmentProbe.DecodeString(-354169332)) Then
                If ValidateImportFile() = False Then
                    id_rsp_err = 0
                    OutputPath2 = String.Empty
                    MsgBox(Messages(516), MsgBoxStyle.OkOnly)
                    ValidateSourceFile = False
                    Exit Function
                End If
            End If

            Dim FromFile As New IO.FileInfo(DatabaseFilePath)
            Dim FromSize As Long = FromFile.Length
            ' Converts the size to kilobytes by dividing by 1000, not 1024. For example, a
            ' 2,500,000-byte file gives Ram = 2500.
            Dim Ram As Double = FromSize / 1000

            ' The size limit applies only when the earlier validation did not set LeftMargin to
            ' 58.
            If Ram > Val(EnvironmentProbe.DecodeString(-354174802)) And LeftMargin <> 58 Then
                id_rsp_err = 0
                OutputPath2 = String.Empty
                MsgBox(Messages(516), MsgBoxStyle.OkOnly)
                ValidateSourceFile = False
                Exit Function
            End If
        End If
        ' id_rsp_err is 1 only after a successful ValidateImportFile, so every other path returns
        ' False.
        Select Case id_rsp_err
            Case 0 : ValidateSourceFile = False
            Case 1 : ValidateSourceFile = True
        End Select
    End Function

#End Region

#Region " CONTROLS ON APPLICATION_DATA "

    ''' <summary>
    ''' Checks the licence state in three stages: a token comparison in normal mode, an
    ''' offline-permission check, and a file validation in debug mode. Each failing stage clears a
    ''' file under ApplicationData and sets IsDebugMode before asking the application to exit.
    ''' </summary>
    Public Sub VerifyLicenseState()
        ' With auto-refresh on, the method marks the licence as checked and skips every other
        ' check.
        If IsAutoRefresh = True Then
            LicenseChecked = True
            Exit Sub
        End If
        Try
            'begin executation
            '----------------------------------------------------------------------------------
            If IsDebugMode = False And LicenseChecked = True Then
                Dim Ç As String = ""
                Ç = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & EnvironmentProbe.DecodeString(-353903278)
                If System.IO.File.Exists(Ç) = True Then
                    Dim Çrd_Lcnz As New IniFile(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & EnvironmentProbe.DecodeString(-353903278))
                    ' The expected value is a checksum of ErrorMessages(0) under a decoded key. It
                    ' is compared with a token derived from a machine key, so a licence file
                    ' copied to another machine gives a different token.
                    Dim liDevTeam As String = ChecksumHelper.ComputeChecksum(ErrorMessages(0), EnvironmentProbe.DecodeString(-353903197))
                    BackupPath = MachineKeyProvider.ReadKey(EnvironmentProbe.DecodeString(-353904405))
                    ExpectedToken = MachineKeyProvider.DeriveToken(BackupPath)
                    '----------------------------------------------------------------------------------
                    'begin controls
                    '----------------------------------------------------------------------------------
                    If ExpectedToken = liDevTeam Then
                        '----------------------------------------------------------------------------------
                        'conforme
                        '----------------------------------------------------------------------------------
                        LicenseChecked = True
                        ' A passing check sets IsDebugMode to False, which keeps the later
                        ' debug-only validation from running.
                        IsVerbose = False
                        IsDebugMode = False   'license is ok
                    Else
                        'failed control
                        '----------------------------------------------------------------------------------
                        MsgBox(EnvironmentProbe.DecodeString(-353609626), MsgBoxStyle.Critical, EnvironmentProbe.DecodeString(-354033533))

                        Dim LicenzaGallefen As String = ""
                        ' Rebuilds the same ApplicationData path as the existence check above, so
                        ' the file that failed the check is the one removed.
                        LicenzaGallefen = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & EnvironmentProbe.DecodeString(-353903278)
                        If System.IO.File.Exists(LicenzaGallefen) = True Then
                            DeleteFileIfExists(LicenzaGallefen)
                        End If
                        IsDebugMode = True  'license is NOT ok, must end GALLEFEN
                        ' Application.Exit returns to this method rather than stopping it. Since
                        ' IsDebugMode is now True, execution continues into the debug-mode block
                        ' below.
                        Application.Exit()
                    End If
                End If
            End If

            ' A second gate for the verbose state: if offline use is not allowed, it deletes a
            ' different ApplicationData file and exits the same way.
            If IsDebugMode = False And IsVerbose = True Then
                If IsOfflineAllowed = False Then
                    MsgBox(EnvironmentProbe.DecodeString(-353609701), MsgBoxStyle.Critical, EnvironmentProbe.DecodeString(-354033533))

                    Dim liLibMnl As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & EnvironmentProbe.DecodeString(-353903172)
                    If System.IO.File.Exists(liLibMnl) = True Then
                        DeleteFileIfExists(liLibMnl)
                    End If
                    IsDebugMode = True  'license is NOT ok, must end GALLEFEN
                    Application.Exit()
                End If
            End If
            '----------------------------------------------------------------------------------
            If IsDebugMode = True Then
                ' In debug mode the current DatabaseFilePath must pass ValidateSourceFile,
                ' otherwise all open forms are closed.
                If ValidateSourceFile(DatabaseFilePath) = False Then
                    CloseOpenForms()
                    IsDebugMode = True  'license is NOT ok, must end GALLEFEN
                End If
            End If
            '----------------------------------------------------------------------------------
        Catch ex As Exception
            ' Any exception from file access or key derivation is shown to the user and swallowed,
            ' so the caller continues normally.
            MessageBox.Show(ex.Message)
            '----------------------------------------------------------------------------------
        End Try
    End Sub

    ''' <summary>
    ''' Rejects files larger than 93,500,000 bytes. The message names the file type chosen by
    ''' FileTypeCode, where an unknown code falls back to the label for type 1.
    ''' </summary>
    Public Function CheckFileSizeLimit(ByRef filePath As String) As Boolean
        Dim FromFile As New IO.FileInfo(filePath)
        Dim FromSize As Long = FromFile.Length
        Dim Pla_txt As String = Nothing
        Select Case FileTypeCode
            Case 1 : Pla_txt = EnvironmentProbe.DecodeString(-353608734)
            Case 2 : Pla_txt = EnvironmentProbe.DecodeString(-353608825)
            Case 3 : Pla_txt = EnvironmentProbe.DecodeString(-353608797)
            Case 4 : Pla_txt = EnvironmentProbe.DecodeString(-353608884)
            Case Else : Pla_txt = EnvironmentProbe.DecodeString(-353608734)
        End Select

        '*** file too big! ***
        If FromSize > 93500000 Then
            ' Str(93.5) produces " 93.5" with a leading space for the sign, so the limit appears
            ' in millions of bytes.
            MsgBox(Pla_txt + EnvironmentProbe.DecodeString(-354177887) + Str(93.5) + EnvironmentProbe.DecodeString(-353608856) + Messages(674), MsgBoxStyle.OkOnly)
            Return False
        End If

        ' A file of exactly 93,500,000 bytes passes, because the test is strictly greater-than.
        Return True
    End Function

    ''' <summary>
    ''' Applies a size limit that depends on the mode. In debug mode any file over 1000 bytes is
    ''' refused. Otherwise the limit is 30,000,000 bytes.
    ''' </summary>
    Public Function CheckFileSizeLimitByPlan(ByRef filePath As String) As Boolean
        Dim Pla_txt As String = Nothing
        Dim Sz_Sz_mgr As Long = 30000000       '30M     max size for texts (file)
        Dim min_dmns_BffR As Long = 1000000    '1M
        Dim FromFile As New IO.FileInfo(filePath)
        Dim FromSize As Long = FromFile.Length

        Select Case FileTypeCode
            Case 1 : Pla_txt = EnvironmentProbe.DecodeString(-353608734)
            Case 2 : Pla_txt = EnvironmentProbe.DecodeString(-353608825)
            Case 3 : Pla_txt = EnvironmentProbe.DecodeString(-353608797)
            Case 4 : Pla_txt = EnvironmentProbe.DecodeString(-353608884)
            Case Else : Pla_txt = EnvironmentProbe.DecodeString(-353608734)
        End Select

        '------------------------------------------------
        If IsDebugMode = True And FromSize > 1000 Then
            ' The message shows min_dmns_BffR / 1000000, which is 1, while the comparison above
            ' uses 1000 bytes.
            MsgBox(EnvironmentProbe.DecodeString(-353608833) + Pla_txt + EnvironmentProbe.DecodeString(-354177887) + Str(min_dmns_BffR / 1000000) + EnvironmentProbe.DecodeString(-353608856) + Messages(674), MsgBoxStyle.OkOnly)
            '------------------------------------------------
            Return False
        Else
            ' Outside debug mode, a 30,000,001-byte file fails and the message shows Str(30000000
            ' / 1000000) = " 30".
            If FromSize > Sz_Sz_mgr Then
                MsgBox(Pla_txt + EnvironmentProbe.DecodeString(-354177887) + Str(Sz_Sz_mgr / 1000000) + EnvironmentProbe.DecodeString(-353608856) + Messages(674), MsgBoxStyle.OkOnly)
                Return False
            End If
        End If
        Return True
    End Function
    '---------------------------------------------------------------------

    Public Function CheckSizeLimit(ByRef fileSize As Long) As Boolean
        ' Does the same 93,500,000-byte test as CheckFileSizeLimit, but takes a size that is
        ' already known, so the file is not opened.
        Dim Sz_Sz_mgr As Long
        Dim Pla_txt As String = Nothing

        Select Case FileTypeCode
            Case 1 : Pla_txt = EnvironmentProbe.DecodeString(-353608734)
            Case 2 : Pla_txt = EnvironmentProbe.DecodeString(-353608825)
            Case 3 : Pla_txt = EnvironmentProbe.DecodeString(-353608797)
            Case 4 : Pla_txt = EnvironmentProbe.DecodeString(-353608884)
            Case Else : Pla_txt = EnvironmentProbe.DecodeString(-353608734)
        End Select

        '------------------------------------------------
        Sz_Sz_mgr = 93500000
        ' Exactly 93,500,000 returns True. Anything larger shows the type-labelled message and
        ' returns False.
        If fileSize > Sz_Sz_mgr Then
            MsgBox(Pla_txt + EnvironmentProbe.DecodeString(-354177887) + Str(93.5) + EnvironmentProbe.DecodeString(-353608856) + Messages(674), MsgBoxStyle.OkOnly)
            CheckSizeLimit = False
        Else
            CheckSizeLimit = True
        End If
    End Function

    '----------------------------------------------------------------------------------
    '*** check encoding UTF8 & UNICODE 
    '----------------------------------------------------------------------------------
    Public Function DetectFileEncoding(ByVal filePath As String) As System.Text.Encoding
        ' Returns Encoding.Default when no byte-order mark is recognised.
        Dim enc As System.Text.Encoding = System.Text.Encoding.Default
        Dim bom(4) As Byte
        ' FileMode.Open throws if the file does not exist. The stream is closed right after the
        ' five-byte read.
        Dim file As New System.IO.FileStream(filePath, System.IO.FileMode.Open)
        file.Read(bom, 0, 5)
        file.Close()

        ' The marks are tested in order. UTF-32 little-endian (FF FE 00 00) is checked before the
        ' plain FF FE test, so a UTF-32 file is not reported as UTF-16.
        If bom(0) = &HEF AndAlso bom(1) = &HBB AndAlso bom(2) = &HBF Then
            enc = System.Text.Encoding.UTF8
        ElseIf bom(0) = &HFE AndAlso bom(1) = &HFF Then
            enc = System.Text.Encoding.BigEndianUnicode
        ElseIf bom(0) = 0 AndAlso bom(1) = 0 AndAlso bom(2) = &HFE AndAlso bom(3) = &HFF Then
            ' This gives UTF-32 big-endian with a byte-order mark.
            enc = New System.Text.UTF32Encoding(True, True)
        ElseIf bom(0) = &H2B AndAlso bom(1) = &H2F AndAlso bom(2) = &H76 Then
            enc = System.Text.Encoding.UTF7
        ElseIf bom(0) = &HFE AndAlso bom(1) = &HFF Then
            enc = System.Text.Encoding.GetEncoding(1201)
        ElseIf bom(0) = &HFF AndAlso bom(1) = &HFE AndAlso bom(2) = 0 AndAlso bom(3) = 0 Then
            enc = System.Text.Encoding.UTF32
        ElseIf bom(0) = &HFF AndAlso bom(1) = &HFE Then
            ' Code page 1200 is UTF-16 little-endian. For example, bytes FF FE 41 00 fail the
            ' UTF-32 test because the third byte is not zero, and end up here.
            enc = System.Text.Encoding.GetEncoding(1200)
        End If

        Return enc
    End Function

    ''' <summary>
    ''' Returns the first encoding from the system list whose non-empty preamble is a prefix of
    ''' bytes, or Nothing when none matches.
    ''' </summary>
    Public Function GetEncodingByPreamble(ByVal bytes As Byte()) As System.Text.Encoding

        Dim Èncdng As System.Text.Encoding = Nothing

        Dim Infrmtns_ncdnd() As System.Text.EncodingInfo
        Infrmtns_ncdnd = System.Text.Encoding.GetEncodings()

        Dim Ri As Integer = Nothing
        ' Encodings are tried in the order GetEncodings lists them. Since FF FE is a prefix of FF
        ' FE 00 00, the result for UTF-32 little-endian input depends on whether UTF-16
        ' little-endian comes earlier in that list.
        For Ri = 0 To Infrmtns_ncdnd.Length - 1

            Dim Infrmtn_ncdg As System.Text.EncodingInfo = Infrmtns_ncdnd(Ri)

            Dim ncdng As System.Text.Encoding = Infrmtn_ncdg.GetEncoding()

            Dim Prmbl() As Byte = ncdng.GetPreamble()
            Dim By_prmbl_mtch As Boolean = True
            ' An encoding with no preamble, or a preamble longer than the input, never counts as a
            ' match.
            If (Prmbl.Length > 0) And (Prmbl.Length <= bytes.Length) Then
                Dim X As Integer = Nothing
                For X = 0 To Prmbl.Length - 1
                    If (Prmbl(X) <> bytes(X)) Then
                        By_prmbl_mtch = False
                        Exit For
                    End If
                Next
            Else
                By_prmbl_mtch = False
            End If

            If By_prmbl_mtch = True Then
                Èncdng = ncdng
                Exit For
            End If
        Next
        Return Èncdng
    End Function
    '---------------------------------------------------------------------

#End Region

#Region " EXTERNAL_DATA LOADING_TO GRID "

    Public Sub AdvanceProgressBar()
        ' Steps the bar by 10 and wraps back to 10 after reaching 100. Starting from 0, ten calls
        ' reach 100 and the eleventh sets 10.
        If My.Forms.ProgressForm.ImportProgressBar.Value < 100 Then My.Forms.ProgressForm.ImportProgressBar.Value += 10 Else My.Forms.ProgressForm.ImportProgressBar.Value = 10
        My.Forms.ProgressForm.ImportProgressBar.Refresh()
    End Sub

#End Region

#Region " CHECKS NON-FINANCIAL INDICATORS "

    ''' <summary>
    ''' Rescales values(0) to values(count-1) in place onto the range newMin to newMax by min-max
    ''' scaling.
    ''' </summary>
    Public Sub NormalizeValuesZeroBased(ByRef count As Integer,
                   ByRef newMax As Double,
                   ByRef newMin As Double,
                   ByRef values As Double())

        Dim rsp As Double = 0
        Dim Ñxx As Double = -999999
        Dim Ñx As Double = 999999

        For i = 0 To count - 1
            If values(i) > Ñxx Then Ñxx = values(i)
            If values(i) < Ñx Then Ñx = values(i)
        Next

        ' For values 2, 4 and 6 with newMin 0 and newMax 1, the factor is 1/4 and the values
        ' become 0, 0.5 and 1. If all values are equal the divisor is zero, and Double division
        ' gives NaN rather than raising an exception.
        rsp = ((newMax - newMin) / (Ñxx - Ñx))
        For i = 0 To count - 1
            values(i) = newMin + (values(i) - Ñx) * rsp
        Next
    End Sub

    ''' <summary>
    ''' Does the same as NormalizeValuesZeroBased but over values(1) to values(count). Slot 0 is
    ''' left unchanged, and the array needs at least count+1 elements.
    ''' </summary>
    Public Sub NormalizeValuesOneBased(ByRef count As Integer,
                   ByRef newMax As Double,
                   ByRef newMin As Double,
                   ByRef values As Double())

        Dim rsp As Double = 0
        Dim Ñxx As Double = -999999
        Dim Ñx As Double = 999999

        For i = 1 To count
            If values(i) > Ñxx Then Ñxx = values(i)
            If values(i) < Ñx Then Ñx = values(i)
        Next

        rsp = ((newMax - newMin) / (Ñxx - Ñx))
        For i = 1 To count
            values(i) = newMin + (values(i) - Ñx) * rsp
        Next
    End Sub

    ''' <summary>
    ''' Computes a z-score for every data cell in columns 1 onward, splits the z-score range into
    ''' seven equal bands, and paints positive cells in shades of blue by band.
    ''' </summary>
    Public Sub ColorizeCellsByZScore(ByRef grid As DataGridView)
        '------------------------------------------------
        ' purpose:
        '          it colors the values in DataGrid with different hues according to their z-score
        '------------------------------------------------
        Dim id_rsp_grw As Integer = Nothing
        Dim uu As Integer = Nothing
        Dim nx As Integer = Nothing
        Dim rsp_grw As Integer = Nothing
        Dim Rrsg_ar_grw As Double() = Nothing
        Dim id_Mrgns_mn As Double() = Nothing
        Dim id_dx_r As Integer = Nothing
        Dim rsp_lmnz As Integer = Nothing
        Dim id_n_rsp_pugc As Integer = Nothing
        Dim id_ry_tsp As Double() = Nothing
        Dim id_ry_lmns() As Double = Nothing
        Dim mdFiED_Md_ntns As Double = Nothing
        Dim id_dh_BstM_rs1 As Integer() = Nothing
        Dim id_av As Double = Nothing
        Dim id_dx_prv As Integer = Nothing

        ' Grids identified by certain header captions in columns 0, 1 or 2 are left uncoloured.
        If grid.Columns(0).HeaderCell.Value = EnvironmentProbe.DecodeString(-354084212) Then Exit Sub

        If grid.Columns.Count > 2 Then
            If grid.Columns(2).HeaderCell.Value = EnvironmentProbe.DecodeString(-353608939) Then Exit Sub
            If grid.Columns(2).HeaderCell.Value = EnvironmentProbe.DecodeString(-353608933) Then Exit Sub
            If grid.Columns(1).HeaderCell.Value = EnvironmentProbe.DecodeString(-354009132) Then Exit Sub
            If grid.Columns(1).HeaderCell.Value = EnvironmentProbe.DecodeString(-353955007) Then Exit Sub
        End If

        ' Looks at row 1, not row 0, so the grid needs at least two rows. A non-numeric sample, or
        ' one containing either decoded marker, stops the colouring.
        If Not IsNumeric(grid.Rows(1).Cells(1).Value) Then
            Exit Sub
        Else
            Dim cellText As String = grid.Rows(1).Cells(1).Value.ToString
            If cellText.Contains(EnvironmentProbe.DecodeString(-354028885)) Then
                Exit Sub
            ElseIf cellText.Contains(EnvironmentProbe.DecodeString(-354028877)) Then
                Exit Sub
            End If
        End If

        rsp_grw = grid.RowCount
        rsp_lmnz = grid.ColumnCount - 1

        id_av = 0

        ' Flattens the grid row by row into one array. The same traversal order is reused when
        ' painting, so index k always refers to the same cell.
        ReDim id_ry_tsp(rsp_grw * rsp_lmnz)
        id_dx_prv = 0
        For uu = 0 To rsp_grw - 1
            For nx = 1 To rsp_lmnz
                ' Empty (DBNull) and negative cells count as 0 in the statistics, so they still
                ' pull the mean and the spread.
                If IsDBNull(grid.Rows(uu).Cells(nx).Value) OrElse grid.Rows(uu).Cells(nx).Value < 0 Then
                    id_ry_tsp(id_dx_prv) = 0
                Else
                    id_ry_tsp(id_dx_prv) = CDbl(grid.Rows(uu).Cells(nx).Value)
                End If
                id_av += id_ry_tsp(id_dx_prv)
                id_dx_prv += 1
            Next
        Next

        '*** avg grw ***
        Dim lws_mrgns As Double = id_av / id_dx_prv
        id_dx_r = id_dx_prv

        ReDim id_ry_lmns(id_dx_r)

        Dim n_pntrs As Short = 7
        ReDim id_Mrgns_mn(n_pntrs)
        ReDim Rrsg_ar_grw(n_pntrs)
        ReDim id_dh_BstM_rs1(id_dx_r)

        id_n_rsp_pugc = id_dx_r

        '--------------------------------------------------------------------------
        '*** fss
        Dim fss As Double = 0
        For id_rsp_grw = 0 To id_n_rsp_pugc - 1
            fss = fss + (((id_ry_tsp(id_rsp_grw) - lws_mrgns) ^ 2))
        Next
        ' Divides by n, so this is the population standard deviation.
        fss = fss / id_n_rsp_pugc
        fss = Math.Sqrt(fss)

        '--------------------------------------------------------------------------
        '*** z-score
        For id_rsp_grw = 0 To id_n_rsp_pugc - 1
            id_ry_lmns(id_rsp_grw) = (id_ry_tsp(id_rsp_grw) - lws_mrgns) / fss
        Next

        '--------------------------------------------------------------------------
        '*** find MIN & MAX 
        Dim id_upr_mx_val As Double = -999999
        Dim id_lws_mrgn_vl As Double = 999999
        For id_rsp_grw = 0 To id_n_rsp_pugc - 1
            If id_ry_lmns(id_rsp_grw) > id_upr_mx_val Then id_upr_mx_val = id_ry_lmns(id_rsp_grw)
            If id_ry_lmns(id_rsp_grw) < id_lws_mrgn_vl Then id_lws_mrgn_vl = id_ry_lmns(id_rsp_grw)
        Next

        ' Z-scores have a mean of zero, so the minimum is at or below 0 and the maximum at or
        ' above 0. Adding their absolute values therefore gives exactly the range.
        Dim id_amp As Double = Math.Abs(id_lws_mrgn_vl) + Math.Abs(id_upr_mx_val)
        ' The range is split into seven equal bands. For z-scores from -1.4 to 2.1 the step is
        ' 0.5, band 1 is -1.4 to -0.9 and band 7 is 1.6 to 2.1.
        mdFiED_Md_ntns = (id_amp / n_pntrs)
        '-------------------------------------------------------------------------
        '*** LIMITS
        Rrsg_ar_grw(1) = id_lws_mrgn_vl
        id_Mrgns_mn(1) = id_lws_mrgn_vl + mdFiED_Md_ntns
        Rrsg_ar_grw(2) = Rrsg_ar_grw(1) + mdFiED_Md_ntns
        id_Mrgns_mn(2) = id_Mrgns_mn(1) + mdFiED_Md_ntns
        Rrsg_ar_grw(3) = Rrsg_ar_grw(2) + mdFiED_Md_ntns
        id_Mrgns_mn(3) = id_Mrgns_mn(2) + mdFiED_Md_ntns
        Rrsg_ar_grw(4) = Rrsg_ar_grw(3) + mdFiED_Md_ntns
        id_Mrgns_mn(4) = id_Mrgns_mn(3) + mdFiED_Md_ntns
        Rrsg_ar_grw(5) = Rrsg_ar_grw(4) + mdFiED_Md_ntns
        id_Mrgns_mn(5) = id_Mrgns_mn(4) + mdFiED_Md_ntns
        Rrsg_ar_grw(6) = Rrsg_ar_grw(5) + mdFiED_Md_ntns
        id_Mrgns_mn(6) = id_Mrgns_mn(5) + mdFiED_Md_ntns
        Rrsg_ar_grw(7) = Rrsg_ar_grw(6) + mdFiED_Md_ntns
        id_Mrgns_mn(7) = id_upr_mx_val

        '*** write colors
        For id_rsp_grw = 0 To id_n_rsp_pugc - 1
            ' The tests run from band 7 down to band 1, so a value on a shared boundary ends up in
            ' the lower band. In the example above, -0.9 fits both band 1 and band 2, and band 1
            ' wins.
            If id_ry_lmns(id_rsp_grw) <= id_upr_mx_val And id_ry_lmns(id_rsp_grw) >= Rrsg_ar_grw(7) Then id_dh_BstM_rs1(id_rsp_grw) = 7
            If id_ry_lmns(id_rsp_grw) <= id_Mrgns_mn(6) And id_ry_lmns(id_rsp_grw) >= Rrsg_ar_grw(6) Then id_dh_BstM_rs1(id_rsp_grw) = 6
            If id_ry_lmns(id_rsp_grw) <= id_Mrgns_mn(5) And id_ry_lmns(id_rsp_grw) >= Rrsg_ar_grw(5) Then id_dh_BstM_rs1(id_rsp_grw) = 5
            If id_ry_lmns(id_rsp_grw) <= id_Mrgns_mn(4) And id_ry_lmns(id_rsp_grw) >= Rrsg_ar_grw(4) Then id_dh_BstM_rs1(id_rsp_grw) = 4
            If id_ry_lmns(id_rsp_grw) <= id_Mrgns_mn(3) And id_ry_lmns(id_rsp_grw) >= Rrsg_ar_grw(3) Then id_dh_BstM_rs1(id_rsp_grw) = 3
            If id_ry_lmns(id_rsp_grw) <= id_Mrgns_mn(2) And id_ry_lmns(id_rsp_grw) >= Rrsg_ar_grw(2) Then id_dh_BstM_rs1(id_rsp_grw) = 2
            If id_ry_lmns(id_rsp_grw) <= id_Mrgns_mn(1) And id_ry_lmns(id_rsp_grw) >= Rrsg_ar_grw(1) Then id_dh_BstM_rs1(id_rsp_grw) = 1
        Next

        '*** RE-UPLOAD DataGrid with background-color
        id_dx_prv = 0
        For uu = 0 To rsp_grw - 1
            For nx = 1 To rsp_lmnz
                ' Only strictly positive cells are painted. Cells in band 1 keep their existing
                ' colour, because no branch handles that band.
                If Not IsDBNull(grid.Rows(uu).Cells(nx).Value) AndAlso grid.Rows(uu).Cells(nx).Value > 0 Then
                    If id_dh_BstM_rs1(id_dx_prv) = 7 Then
                        grid.Rows(uu).Cells(nx).Style.BackColor = Color.RoyalBlue
                    ElseIf id_dh_BstM_rs1(id_dx_prv) = 6 Then
                        grid.Rows(uu).Cells(nx).Style.BackColor = Color.DodgerBlue
                    ElseIf id_dh_BstM_rs1(id_dx_prv) = 5 Then
                        grid.Rows(uu).Cells(nx).Style.BackColor = Color.DeepSkyBlue
                    ElseIf id_dh_BstM_rs1(id_dx_prv) = 4 Then
                        grid.Rows(uu).Cells(nx).Style.BackColor = Color.LightSkyBlue
                    ElseIf id_dh_BstM_rs1(id_dx_prv) = 3 Then
                        grid.Rows(uu).Cells(nx).Style.BackColor = Color.PaleTurquoise
                    ElseIf id_dh_BstM_rs1(id_dx_prv) = 2 Then
                        grid.Rows(uu).Cells(nx).Style.BackColor = Color.FromArgb(217, 247, 247)
                    End If
                End If
                id_dx_prv += 1
            Next
        Next
    End Sub

#End Region

#Region " XML-to-JSON "

    ''' <summary>
    ''' The body is empty, so every call returns Nothing.
    ''' </summary>
    Public Function GetRichTextContent(ByVal textBox As System.Windows.Forms.RichTextBox) As String
    End Function

#End Region

#Region " JSON FUNCTIONS ( nugget packages )"

    ''' <summary>
    ''' Builds a one-row table whose columns are named Column1 to ColumnN and typed as Object.
    ''' LoadDataRow with True commits the row, so its state is Unchanged.
    ''' </summary>
    Public Function CreateTableFromRow(values As Object()) As DataTable
        '----------------------------------------------------------------------------------
        'Purpose   : Build row of DataTable from an array of values
        '----------------------------------------------------------------------------------
        '-------------------------------------------------------------------------------------------------
        'making object datatable
        '-------------------------------------------------------------------------------------------------
        Dim by_jsn_tbl As New DataTable
        For id_clmn As Integer = 0 To values.Length - 1
            by_jsn_tbl.Columns.Add("Column" & CStr(id_clmn + 1), GetType(Object))
        Next
        '-------------------------------------------------------------------------------------------------
        'load datarow from object datatable
        '-------------------------------------------------------------------------------------------------
        by_jsn_tbl.LoadDataRow(values, True)
        CreateTableFromRow = by_jsn_tbl
        '-------------------------------------------------------------------------------------------------
    End Function

    ''' <summary>
    ''' Turns each row into a dictionary keyed by the trimmed column name, then serialises the list
    ''' as a JSON array of objects.
    ''' </summary>
    Public Function DataTableToJson(ByVal table As DataTable) As String
        Dim Srlzr As JavaScriptSerializer = New JavaScriptSerializer()
        Dim Rws As List(Of Dictionary(Of String, Object)) = New List(Of Dictionary(Of String, Object))()
        Dim Rw As Dictionary(Of String, Object) = Nothing
        For Each Rw_obj As DataRow In table.Rows
            Rw = New Dictionary(Of String, Object)()
            For Each Clmn As DataColumn In table.Columns
                ' Two columns whose names are equal after trimming make Dictionary.Add throw an
                ' ArgumentException.
                Rw.Add(Clmn.ColumnName.Trim(), Rw_obj(Clmn))
            Next
            Rws.Add(Rw)
        Next
        ' JavaScriptSerializer throws when the output exceeds its MaxJsonLength, which defaults to
        ' 2,097,152 characters.
        DataTableToJson = Srlzr.Serialize(Rws)
    End Function

    Public Function LoadJsonFileTable(ByVal filePath As String) As DataTable
        ' ReadAllText detects a byte-order mark and otherwise reads the file as UTF-8. Read and
        ' parse errors are not caught here.
        Dim text As String = System.IO.File.ReadAllText(filePath)
        Dim pay As DataTable = DeserializeJsonTable(text)
        LoadJsonFileTable = pay
    End Function

    ''' <summary>
    ''' Turns JSON into a table by taking the first array anywhere in the document and flattening
    ''' each object element to its scalar properties. On error it returns Nothing and sets
    ''' LastErrorCode to 97.
    ''' </summary>
    Public Function ParseJsonToTable(ByVal jsonText As String) As DataTable
        Dim tbl As DataTable = Nothing
        LastErrorCode = 0
        Try
            'Format String
            'convert the String to the jSon object
            '----------------------------------------------------------------------------
            If jsonText.Substring(0, 1) = EnvironmentProbe.DecodeString(-354077902) Then
                ' When the text starts with the decoded leading character, it is wrapped in a
                ' decoded prefix and suffix so that JObject.Parse receives a single object. An
                ' empty string makes Substring throw, and the handler below catches it.
                jsonText = jsonText.Insert(0, EnvironmentProbe.DecodeString(-353608914))
                jsonText += EnvironmentProbe.DecodeString(-353609020)
            End If

            Dim jo As JObject = JObject.Parse(jsonText)
            ' Descendants walks in document order, so the first array found is the outermost,
            ' earliest one. If there is no array, First throws and the result is Nothing.
            Dim rows_array As JToken = jo.Descendants().Where(Function(token) TypeOf token Is JArray).First()
            Dim rows_flat As JArray = New JArray()
            Dim Objct As JObject
            For Each row_outer As JObject In rows_array.Children(Of JObject)()
                Objct = New JObject()
                For Each row_inner As JProperty In row_outer.Properties()
                    ' Nested objects and arrays are dropped. For example,
                    ' {"d":[{"a":1,"b":{"c":2}}]} yields one row with only column a.
                    If TypeOf row_inner.Value Is JValue Then Objct.Add(row_inner.Name, row_inner.Value)
                Next

                rows_flat.Add(Objct)
            Next
            ' Json.NET builds the table from the flattened array, one column per property name it
            ' encounters.
            tbl = JsonConvert.DeserializeObject(Of DataTable)(rows_flat.ToString())
            '----------------------------------------------------------------------------
        Catch ex As Exception
            '----------------------------------------------------------------------------
            'incorrect Format String
            'if the String is incorrect return a NULL object
            '----------------------------------------------------------------------------
            MessageBox.Show(ex.Message)
            ' LastErrorCode is reset to 0 at the start of the call, so 97 always refers to this
            ' call's failure.
            LastErrorCode = 97
        End Try
        Return tbl
    End Function

    Public Function DeserializeJsonTable(ByVal jsonText As String) As DataTable
        Dim dt As DataTable
        '------------------------------------------------------------------------------------------
        'read Json file  
        '------------------------------------------------------------------------------------------
        If jsonText.Substring(0, 1) = EnvironmentProbe.DecodeString(-354077902) Then
            ' Text starting with the decoded character is read directly as a table. Any other text
            ' is read as a DataSet, and its first table is returned.
            dt = CType(JsonConvert.DeserializeObject(jsonText, GetType(DataTable)), DataTable)
        Else
            Dim OBJ As DataSet = JsonConvert.DeserializeObject(Of DataSet)(jsonText)
            ' Nothing is caught here, so malformed JSON or a DataSet with no tables raises an
            ' exception to the caller.
            dt = OBJ.Tables(0)
        End If
        DeserializeJsonTable = dt
    End Function

    '----------------------------------------------------------------------------------
    'Purpose   : Leggi un file con tag XML
    '----------------------------------------------------------------------------------
    Public Function ReadXmlTable(ByVal xmlPath As String) As DataTable
        Dim dset As New DataSet
        Dim dt As New DataTable
        Try
            '*** file xml to DataTable 
            Dim xml_sttngs As New System.Xml.XmlReaderSettings()
            ' DTDs are ignored and the resolver is Nothing, so no external DTD or entity is
            ' fetched while reading.
            xml_sttngs.DtdProcessing = System.Xml.DtdProcessing.Ignore
            xml_sttngs.XmlResolver = Nothing
            Using xml_rdr As System.Xml.XmlReader = System.Xml.XmlReader.Create(xmlPath, xml_sttngs)
                ' ReadXml infers the schema from the elements themselves. The first table it
                ' creates is returned.
                dset.ReadXml(xml_rdr)
            End Using
            '*** take DataTable
            dt = dset.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' On failure the result is the empty table created above, not Nothing, unlike
            ' ParseJsonToTable.
            LastErrorCode = 97
        End Try
        ReadXmlTable = dt
    End Function

    '----------------------------------------------------------------------------------
    'Purpose   : discover the field delimiter of a delimited text file
    '----------------------------------------------------------------------------------
    Public Function DetectCsvDelimiter(ByVal filePath As String) As String
        Dim Hr_Fld_Rng As String() = {EnvironmentProbe.DecodeString(-354084397), EnvironmentProbe.DecodeString(-354044570), EnvironmentProbe.DecodeString(-354028885), EnvironmentProbe.DecodeString(-354044428), EnvironmentProbe.DecodeString(-354029368), EnvironmentProbe.DecodeString(-354029541)}
        '----------------------------------------------------------------------------------
        Dim id_dt_dmtr As Integer = 0
        ' Tries each candidate in array order and returns the first that splits the first record
        ' into two or more fields. Earlier candidates therefore win when several would work.
        While id_dt_dmtr < Hr_Fld_Rng.Length
            ' The file is reopened for every candidate, so each attempt parses the same first
            ' record from the beginning.
            Using dm_parser As New FileIO.TextFieldParser(filePath)
                dm_parser.TextFieldType = FileIO.FieldType.Delimited
                '-------------------------------------------------------------------------------------------
                'set delimitatore corrente
                '-------------------------------------------------------------------------------------------
                dm_parser.SetDelimiters(Hr_Fld_Rng(id_dt_dmtr))
                '----------------------------------------------------------------------------------
                'check field sepearetion with degree quoted
                '----------------------------------------------------------------------------------
                dm_parser.HasFieldsEnclosedInQuotes = True
                '----------------------------------------------------------------------------------
                'leggi i caratteri della linea corrente
                '----------------------------------------------------------------------------------
                If Not dm_parser.EndOfData Then
                    ' A line that cannot be parsed raises a MalformedLineException to the caller.
                    ' The Using block still disposes the parser.
                    Dim ltst_flds_t = dm_parser.ReadFields()
                    If ltst_flds_t.Length > 1 Then
                        Return Hr_Fld_Rng(id_dt_dmtr)
                    End If
                End If
            End Using
            ' Interlocked.Increment increases id_dt_dmtr by one through its reference. The
            ' Math.Max result is discarded, so the net effect is a plain increment.
            Math.Max(Threading.Interlocked.Increment(id_dt_dmtr), id_dt_dmtr - 1)
        End While
        '----------------------------------------------------------------------------------
        'se non esistono caratteri delimitatori a livello di prima linea 
        'rendi Nothing
        '----------------------------------------------------------------------------------
        Return Nothing
    End Function

#End Region

End Module
