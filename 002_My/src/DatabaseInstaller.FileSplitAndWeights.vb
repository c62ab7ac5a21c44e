' Splits a file on disk into fixed-size numbered parts and drives a series of database steps that
' build per-id weight tables. SplitFile reads the source in order through one BinaryReader, writes
' every full chunk and then any remainder to its own file, and reports the part count through a
' ByRef argument. RunDiagnostics, BuildWeightedTable and ComputeEntropy share state through
' AppUtilities: most commands are placed in AppUtilities.CommandText before being run, and counts
' come back through AppUtilities.TotalBytes or FileSizeBytes, which are zeroed before each read.
' RunDiagnostics calls BuildWeightedTable on one branch. The two scoring methods load rows into
' arrays indexed by each row's second column, compute a score per id in memory and bulk-copy the
' results back, while ShowStatus runs a fixed command sequence between progress-bar steps.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Math
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Data
Imports System.Data.DataTableExtensions
Imports System.Object
Imports System.Security.Cryptography


Partial Module DatabaseInstaller

    '############# FILE SYSTEM ##############################################

    Public Sub SplitFile(ByRef sourceFile As String, ByRef targetDir As String, ByRef partSize As Integer, ByRef partCount As Short)
        ' ------------------------------------------------------------------------
        ' PARTIZIONA
        ' ------------------------------------------------------------------------
        Dim tt As String
        ' tdim holds the source length, ns the number of full parts and ne the 1-based part
        ' counter; ns and ne are Short, so more than 32,767 full parts makes CShort raise an
        ' OverflowException, which the Catch below reports.
        Dim tdim As Long, ns As Short, ne As Short
        Dim td As String, tz As String
        Dim ta As Long
        Dim buffer() As Byte = {}
        Dim fs1, fs2 As FileStream
        Dim sw As BinaryWriter
        Dim sr As BinaryReader
        Try
            ' FileClose with no arguments closes every file opened through the Visual Basic
            ' FileOpen functions; the FileStream objects used here are not affected by it.
            FileClose()

            ' tt collects a problem message, and the split runs only while it stays empty, so
            ' failing either the existence check or the size check skips all writing.
            tt = String.Empty
            Dim tbb As String = sourceFile
            fs1 = New FileStream(sourceFile, FileMode.Open, FileAccess.Read)
            sr = New BinaryReader(fs1)

            ' The length is measured by path through GetFileSize, not read from the open stream.
            tdim = GetFileSize(tbb)    ' dimensione in bytes
            tz = GetFileName(tbb)
            If (Not File.Exists(tbb)) Then tt = EnvironmentProbe.DecodeString(-353781700) + sourceFile + EnvironmentProbe.DecodeString(-353780800)
            ' A source no larger than one part is not split: with partSize 4,000, a 4,000-byte
            ' file sets tt, nothing is written, and partCount keeps whatever value the caller
            ' passed in.
            If (tdim <= partSize) Then tt = tbb + EnvironmentProbe.DecodeString(-353780771) + CStr(tdim) + EnvironmentProbe.DecodeString(-353780766) + CStr(partSize) + EnvironmentProbe.DecodeString(-354033111)
            If (tt = String.Empty) Then
                ' Worked example: tdim 10,500 and partSize 4,000 give ns = Floor(2.625) = 2 full
                ' parts and rs = 10,500 - 8,000 = 2,500 bytes left over, so three part files
                ' result and partCount ends at 3.
                ns = CShort(Math.Floor(CDbl(tdim) / CDbl(partSize)))
                partCount = ns
                Dim rs As Long = tdim - (CLng(ns) * partSize)
                ' An empty target directory is replaced by the source file's parent folder, and
                ' because targetDir is ByRef the caller sees that folder afterwards.
                If targetDir = String.Empty Then targetDir = Directory.GetParent(tbb).ToString

                If (Not Directory.Exists(targetDir)) Then Directory.CreateDirectory(targetDir)
                ' Reading starts at offset 0 and then continues in order, so part n holds bytes
                ' (n-1)*partSize through n*partSize-1.
                sr.BaseStream.Seek(0, SeekOrigin.Begin)
                For ne = 1 To ns
                    ' Part names are built from the target directory, the source file name and ne
                    ' formatted by VB.Format, so numbering follows ne from 1 upward.
                    td = targetDir + EnvironmentProbe.DecodeString(-354318697) + tz + EnvironmentProbe.DecodeString(-354028877) + VB.Format(ne, EnvironmentProbe.DecodeString(-353903136))
                    ' ReDim without Preserve creates a new zero-filled buffer of full part size
                    ' for every part.
                    ReDim buffer(partSize - 1)
                    sr.Read(buffer, 0, partSize)
                    ta = sr.BaseStream.Seek(0, SeekOrigin.Current)
                    ' A file that already has the part's name is deleted and recreated, so an
                    ' earlier split into the same folder is overwritten part by part.
                    If (File.Exists(td)) Then File.Delete(td)
                    fs2 = New FileStream(td, FileMode.Create)
                    sw = New BinaryWriter(fs2)
                    sw.Write(buffer)
                    fs2.Flush()
                    sw.Close()
                    fs2.Close()
                Next
                ' After the For loop ne equals ns + 1, so the remainder file gets the next number
                ' in sequence; in the example above it is part 3.
                If (rs > 0) Then
                    partCount = partCount + 1
                    td = targetDir + EnvironmentProbe.DecodeString(-354318697) + tz + EnvironmentProbe.DecodeString(-354028877) + VB.Format(ne, EnvironmentProbe.DecodeString(-353903136))
                    ' The remainder buffer holds exactly rs bytes, so the last part is shorter
                    ' than the others and the part sizes add up to tdim.
                    ReDim buffer(rs - 1)
                    sr.Read(buffer, 0, rs)
                    If (File.Exists(td)) Then File.Delete(td)
                    fs2 = New FileStream(td, FileMode.Create)
                    sw = New BinaryWriter(fs2)
                    sw.Write(buffer)
                    fs2.Flush()
                    sw.Close()
                    fs2.Close()
                End If
                ' On the success path the source stream and reader are closed here; the Finally
                ' closes fs1 again, which a FileStream accepts without error.
                fs1.Close()
                sr.Close()
            End If

        Catch ex As Exception
            ' Exceptions are not rethrown: the exception text is shown in a message box and the
            ' method returns normally to its caller.
            MsgBox(ex.ToString)
        Finally
            ' The Finally closes the source stream on every exit path, including the early ones
            ' where the size or existence check failed and the closes at the end of the split
            ' never ran.
            If fs1 IsNot Nothing Then fs1.Close()
            sw = Nothing
            fs2 = Nothing
            sr = Nothing
            fs1 = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Returns the length in bytes from FileInfo.Length, which raises FileNotFoundException for a
    ''' path that does not exist rather than returning 0.
    ''' </summary>
    Public Function GetFileSize(ByVal ch$) As Long
        ' ------------------------------------
        ' torna la dimensione del file
        ' ------------------------------------
        Dim fb1 As New FileInfo(ch)    'iniz. FileInfo
        GetFileSize = fb1.Length      ' FileInfo: metodo
    End Function


    ''' <summary>
    ''' Strips the directory with FileInfo.Name and keeps the extension, so a path ending in
    ''' \backup\data.bin yields data.bin; SplitFile uses this to name the parts.
    ''' </summary>
    Private Function GetFileName(ByVal ch$) As String
        ' -------------------------------------------------------
        ' togli la path da un nome file
        ' -------------------------------------------------------
        Dim fb1 As New FileInfo(ch)         'iniz. FileInfo
        GetFileName = fb1.Name              ' FileInfo: metodo
    End Function

    ''' <summary>
    ''' Runs two conditional updates and a scalar check, then takes either a direct command path or
    ''' BuildWeightedTable, and finishes with steps shared with ComputeEntropy.
    ''' </summary>
    Public Sub RunDiagnostics()
        Dim iu As Integer
        Dim di As String = EnvironmentProbe.DecodeString(-353780849) : Call AppUtilities.RunConditionalUpdate(di)
        di = EnvironmentProbe.DecodeString(-353780836) : Call AppUtilities.RunConditionalUpdate(di)
        ' TotalBytes is zeroed before the scalar read, so a read that leaves it unchanged yields 0
        ' and sends control to the Else branch; the same command text supplies i2 in
        ' BuildWeightedTable and i3 in ComputeEntropy.
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354361954) : AppUtilities.TotalBytes = 0
        Call AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
        ' Values of exactly 1 or above 500 take the direct path, while 0, 2 through 500 and
        ' negatives build the weighted table instead.
        If AppUtilities.TotalBytes = 1 Or AppUtilities.TotalBytes > 500 Then
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354098434) + CStr(AppUtilities.OffsetY) + EnvironmentProbe.DecodeString(-353780810) + CStr(AppUtilities.ItemCount) + EnvironmentProbe.DecodeString(-353781031)
            Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            ' iu is OffsetY minus 20, so OffsetY 120 gives 100, and CStr splices it as text into
            ' the command two lines down.
            iu = AppUtilities.OffsetY - 20
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353781160) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353781220) + CStr(iu) + EnvironmentProbe.DecodeString(-354076082) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353780262) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            di = EnvironmentProbe.DecodeString(-353780379) : Call AppUtilities.RunConditionalUpdate(di)
        Else
            ' The bar advances once here, and BuildWeightedTable advances it twice more inside its
            ' own steps.
            Call AppUtilities.AdvanceProgressBar()
            Call BuildWeightedTable()
        End If
        ' Both branches rejoin here and run the same three commands that ComputeEntropy also runs
        ' near its end.
        Call AppUtilities.AdvanceProgressBar()
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353780364) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353780434) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353780520) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Call AppUtilities.AdvanceProgressBar()
        '-------------------------------------------------------------------
        di = EnvironmentProbe.DecodeString(-354062610)
        ' The next three commands run only when AppUtilities.TableExists reports the named table
        ' absent; the third of them is also run unconditionally by both scoring methods.
        If (Not AppUtilities.TableExists(di)) Then
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353780606) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353780629) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353780675) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If

        ' ItemCount is spliced into this command as text; this command and the three after it are
        ' the same four that close ComputeEntropy.
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354248266) + CStr(AppUtilities.ItemCount) + EnvironmentProbe.DecodeString(-354248476) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353779715) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354251373) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353779781) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
    End Sub

    ''' <summary>
    ''' Builds a per-id weight: for each id in column 1 of the loaded rows it sums squared
    ''' deviations of column 2 from an expected share (column 3 divided by i2), scaled by that
    ''' share, then writes the totals back through a bulk copy.
    ''' </summary>
    Public Sub BuildWeightedTable()
        Dim i1 As Long, i2 As Long, i3 As Long, nmax As Integer, j As Integer, ii As Integer, i As Long
        Dim MyData As DataTable, MyData2 As DataTable
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353780027) + CStr(AppUtilities.ItemCount) + EnvironmentProbe.DecodeString(-353787448)
        ' Rows are read by position: Item(1) is an integer id used as an array index, and Item(2)
        ' is compared with Item(3) divided by i2.
        MyData = AppUtilities.FillDataTable(AppUtilities.CommandText)  ' parola, indice, numero assoluto, freq.ne relativa
        i1 = MyData.Rows.Count
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354361954)
        AppUtilities.TotalBytes = 0&
        Call AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
        ' i2 comes from the same scalar command as in RunDiagnostics and is the divisor for every
        ' expected value below.
        i2 = AppUtilities.TotalBytes

        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353787598) + CStr(AppUtilities.ItemCount) + EnvironmentProbe.DecodeString(-353787903) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353786962)
        AppUtilities.FileSizeBytes = 0&
        ' FileSizeBytes supplies the upper bound for ff and ff1, which therefore have i3 + 1
        ' slots, so every id in column 1 must lie between 0 and i3.
        Call AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        i3 = AppUtilities.FileSizeBytes
        Dim ff(i3) As Double
        Dim ff1(i3) As Single

        For i = 0 To i1 - 1
            ' Each row adds (x - e)^2 / e with x = Item(2) and e = Item(3) / i2; for x 0.5,
            ' Item(3) 40 and i2 100, e is 0.4 and the term is 0.01 / 0.4 = 0.025. ff1 counts the
            ' rows seen for that id.
            ff(MyData.Rows(i).Item(1)) += ((MyData.Rows(i).Item(2) - (MyData.Rows(i).Item(3) / i2)) ^ 2) / (MyData.Rows(i).Item(3) / i2)
            ff1(MyData.Rows(i).Item(1)) += 1 ' conta IdLemma
        Next


        For i = 0 To i1 - 1
            ' An id seen in fewer than i2 rows gets one extra e for each missing row, which equals
            ' the (0 - e)^2 / e term a row with x = 0 would add. For example, 3 rows with i2 = 5
            ' runs j = 3 and 4 before the exit at 5, giving two additions.
            If (ff1(MyData.Rows(i).Item(1)) > 0 And ff1(MyData.Rows(i).Item(1)) < i2) Then
                nmax = ff1(MyData.Rows(i).Item(1))
                For j = nmax To i2
                    If (j = i2) Then Exit For
                    ' e comes from the current row, which is the first row of that id met in
                    ' MyData order, because the next line stops any later row of the id from
                    ' reaching this loop.
                    ff(MyData.Rows(i).Item(1)) += (MyData.Rows(i).Item(3) / i2)
                Next
                ' Setting the count to i2 makes the test above false for later rows of the same
                ' id, so the padding is added once per id.
                ff1(MyData.Rows(i).Item(1)) = i2
            End If
        Next
        Call AppUtilities.AdvanceProgressBar()
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353787124) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353787085) : MyData2 = AppUtilities.FillDataTable(AppUtilities.CommandText)
        For k As Integer = 0 To MyData2.Rows.Count - 1
            ' Column 2 of each fetched row is overwritten with the score of the id in its column
            ' 1, and ids never seen in MyData get 0.
            MyData2.Rows(k).Item(2) = ff(MyData2.Rows(k).Item(1))
        Next

        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353787209) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        ' The filled table is bulk-copied to the target named by st, and that same name is later
        ' passed to RunConditionalUpdate.
        Dim st As String = EnvironmentProbe.DecodeString(-353787305) : Call AppUtilities.BulkCopyValue(MyData2, st)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353787293) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353786496) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353780675) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)  ' cancella eventuale tabella
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353786552)
        AppUtilities.TotalBytes = 0&
        Call AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
        j = AppUtilities.TotalBytes
        ' A count below 10 shows a message built from entries 515 and 1239 of
        ' AppUtilities.Messages, and End then stops the whole application at once without
        ' returning to RunDiagnostics.
        If j < 10 Then MsgBox(AppUtilities.Messages(515) + EnvironmentProbe.DecodeString(-354026867) + AppUtilities.Messages(1239)) : End

        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354098434) + CStr(AppUtilities.OffsetY) + EnvironmentProbe.DecodeString(-353786511) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        st = EnvironmentProbe.DecodeString(-353787305) : Call AppUtilities.RunConditionalUpdate(st)
        Call AppUtilities.AdvanceProgressBar()
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353786713) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        ' As in RunDiagnostics, ii is OffsetY minus 20 and is inserted as text into the command
        ' two lines down.
        ii = AppUtilities.OffsetY - 20
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353786880) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353785918) + CStr(ii) + EnvironmentProbe.DecodeString(-354076082) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353785958) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        ' These four conditional updates are the same ones ComputeEntropy runs after its own bulk
        ' copy.
        st = EnvironmentProbe.DecodeString(-353786131) : Call AppUtilities.RunConditionalUpdate(st)
        st = EnvironmentProbe.DecodeString(-353786115) : Call AppUtilities.RunConditionalUpdate(st)
        st = EnvironmentProbe.DecodeString(-353786226) : Call AppUtilities.RunConditionalUpdate(st)
        st = EnvironmentProbe.DecodeString(-353786214) : Call AppUtilities.RunConditionalUpdate(st)

    End Sub

    ''' <summary>
    ''' Scores each id by summing, over its rows, column 2 times the natural log of i3 divided by
    ''' the number of rows with that id, then bulk-copies the nonzero scores and runs the same
    ''' closing commands as RunDiagnostics.
    ''' </summary>
    Public Sub ComputeEntropy()
        Dim i As Integer, i2 As Integer, i3 As Integer
        Dim MyData As DataTable, MyData2 As DataTable, st As String
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353786185) + CStr(AppUtilities.ItemCount) + EnvironmentProbe.DecodeString(-353785429)
        MyData = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim i1 As Integer = MyData.Rows.Count
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353785568) : AppUtilities.TotalBytes = 0&
        Call AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.TotalBytes)
        ' i2, read by CountRows, is the upper bound of ff and c, so ids in column 1 must fall
        ' between 0 and i2.
        i2 = AppUtilities.TotalBytes
        Dim ff() As Integer = New Integer(i2) {}

        For i = 0 To i1 - 1
            ' ff ends up holding the number of rows per id, for example 10 for an id that appears
            ' in 10 rows.
            ff(MyData.Rows(i).Item(1)) = ff(MyData.Rows(i).Item(1)) + 1
        Next

        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354361954)
        AppUtilities.TotalBytes = 0&
        Call AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
        i3 = AppUtilities.TotalBytes

        Dim c() As Double = New Double(i2) {}

        For i = 0 To i1 - 1
            ' Log is Math.Log, the natural logarithm, and / is floating-point division in VB, so
            ' nothing is truncated: with i3 = 1,000, ff = 10 and Item(2) = 3, the row adds 3 *
            ' ln(100), about 13.8. An id whose row count equals i3 gets ln(1) = 0 from each row.
            c(MyData.Rows(i).Item(1)) = c(MyData.Rows(i).Item(1)) + (MyData.Rows(i).Item(2) * Log(i3 / ff(MyData.Rows(i).Item(1))))
        Next

        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353785616) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        MyData2 = New DataTable
        ' Columns added by name alone are typed String, so the id and score are held in MyData2 as
        ' text.
        MyData2.Columns.Add(EnvironmentProbe.DecodeString(-354004281)) : MyData2.Columns.Add(EnvironmentProbe.DecodeString(-353785687))
        ' Slot 0 is skipped and only nonzero totals become rows, so ids never seen and ids whose
        ' terms sum to zero are left out of the copy.
        For i = 1 To i2
            If c(i) <> 0.0 Then
                Dim rTemp As DataRow = MyData2.NewRow
                rTemp.Item(EnvironmentProbe.DecodeString(-354004281)) = i : rTemp.Item(EnvironmentProbe.DecodeString(-353785687)) = c(i)
                MyData2.Rows.Add(rTemp)
            End If
        Next
        Call AppUtilities.BulkCopyValue(MyData2, EnvironmentProbe.DecodeString(-353785667))

        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353785780) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353786496) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText) 'cancella eventuale tabella
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353780675) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353784919) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354098434) + CStr(AppUtilities.OffsetY) + EnvironmentProbe.DecodeString(-353785259) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        st = EnvironmentProbe.DecodeString(-353787305) : Call AppUtilities.RunConditionalUpdate(st)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353786713) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        ' i is reused here as OffsetY minus 20 for the command two lines down, the same value
        ' BuildWeightedTable computes as ii.
        i = AppUtilities.OffsetY - 20
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353786880) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353785918) + CStr(i) + EnvironmentProbe.DecodeString(-354076082) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353785958) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        st = EnvironmentProbe.DecodeString(-353786131) : Call AppUtilities.RunConditionalUpdate(st)
        st = EnvironmentProbe.DecodeString(-353786115) : Call AppUtilities.RunConditionalUpdate(st)
        st = EnvironmentProbe.DecodeString(-353786226) : Call AppUtilities.RunConditionalUpdate(st)
        st = EnvironmentProbe.DecodeString(-353786214) : Call AppUtilities.RunConditionalUpdate(st)
        ' Besides the four updates shared with BuildWeightedTable, this one also covers the table
        ' the scores were bulk-copied into.
        st = EnvironmentProbe.DecodeString(-353785667) : Call AppUtilities.RunConditionalUpdate(st)
        Call AppUtilities.AdvanceProgressBar()
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353780364) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353780434) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353780520) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Call AppUtilities.AdvanceProgressBar()
        '*********************************************************
        AppUtilities.IsEnabled = False
        ' IsEnabled is switched off just before these closing four commands, which match the end
        ' of RunDiagnostics.
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354248266) + CStr(AppUtilities.ItemCount) + EnvironmentProbe.DecodeString(-354248476) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353779715) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354251373) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353779781) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

    End Sub

    ''' <summary>
    ''' Runs one conditional update and then a fixed series of commands; the only branch is on
    ''' AppUtilities.IsResizing, which picks one command when false or four when true, and the
    ''' progress bar advances five times along the way.
    ''' </summary>
    Public Sub ShowStatus()
        Dim st As String = EnvironmentProbe.DecodeString(-353481683) : Call AppUtilities.RunConditionalUpdate(st)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353481671) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        If Not AppUtilities.IsResizing Then
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353480855) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Else
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353481022) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353481071) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353481111) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353481156) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353488415) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353488489) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353488628) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353784370) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Call AppUtilities.AdvanceProgressBar()
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353784636) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Call AppUtilities.AdvanceProgressBar()
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353784794) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353784040) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Call AppUtilities.AdvanceProgressBar()
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353784308) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Call AppUtilities.AdvanceProgressBar()
        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-353791631) : Call AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Call AppUtilities.AdvanceProgressBar()
    End Sub

End Module
