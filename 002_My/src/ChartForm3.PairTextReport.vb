' Writes a plain-text report for a pair of keys, ds and who, to a .TXT file that the user picks.
' It runs a series of AppUtilities commands, then loads the QT_ table for each key and uses the
' first column of their rows as search terms. For each row of a further table, it wraps matches of
' those terms in braces. It then writes the marked text to the file, preceded by a line built from
' that row's NumeroFrequenza. After writing, it shows a message, opens the file and points the
' help browser at it, then runs closing commands.
Imports System.Windows.Forms
Imports System
Imports System.Text
Imports System.Math
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports stes = System.Text.Encoding
Imports sds = System.Drawing.Drawing2D
Imports scg = System.Collections.Generic
Imports sdi = System.Diagnostics
Imports sdp = System.Drawing.Printing
Imports sw3 = System.Windows.Forms
Imports sio = System.IO
Imports nv = Nevron.Chart
Imports nf = Nevron.Chart.WinForm

Partial Friend NotInheritable Class ChartForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both parameters are only read here; each use trims and upper-cases them, so " alfa" and
    ''' "ALFA" select the same QT_ table.
    ''' </summary>
    Private Sub ExportPairReport(ByRef ds As String, ByRef who As String)

        ' The cursor goes back to the default only after the last row is written.
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim ndo, nrd As Integer, id, aw, bw, ftx, rif, cmd As String
        Dim sw As StreamWriter, textline As String, fd As SaveFileDialog
        Dim pp2, pc1, pc2 As Integer
        Dim tx1, tx2, tx4 As String, sq As Integer
        Dim A0 As Integer

        tx4 = UCase(Trim(who))

        cmd = ""
        AppUtilities.RunConditionalUpdate(cmd)
        cmd = ""
        AppUtilities.RunConditionalUpdate(cmd)
        cmd = ""
        AppUtilities.RunConditionalUpdate(cmd)
        cmd = ""
        AppUtilities.RunConditionalUpdate(cmd)
        AppUtilities.CommandText = "" & tx4 & ""
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        tx1 = UCase(Trim(ds))
        tx2 = UCase(Trim(who))

        ' Each branch runs one fixed command, then a second command with tx1 appended; which
        ' commands run depends on whether Labels(1) and Labels(2) are empty.
        If AppUtilities.Labels(1) = "" Then
            If AppUtilities.Labels(2) = "" Then
                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = "" & tx1 & ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Else
                AppUtilities.CommandText = ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = "" & tx1 & ""
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
        Else
            AppUtilities.CommandText = ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = "" & tx1 & ""
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If

        AppUtilities.CommandText = ""
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        cmd = ""
        AppUtilities.RunConditionalUpdate(cmd)
        cmd = ""
        AppUtilities.RunConditionalUpdate(cmd)

        ' Gives the default file name, e.g. ds " alfa" and who "beta" give "ALFA X BETA", saved as
        ' "ALFA X BETA.TXT".
        rif = UCase(Trim(ds)) & " X " & UCase(Trim(who))
        aw = UCase(Trim(ds))
        bw = UCase(Trim(who))

        AppUtilities.CommandText = "SELECT * FROM [QT_" & aw & "]"
        Dim dttmp1 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        AppUtilities.CommandText = "SELECT * FROM [QT_" & bw & "]"
        Dim dttmp2 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        pc1 = dttmp1.Rows.Count
        pc2 = dttmp2.Rows.Count

        ftx = rif & ".TXT"
        fd = New SaveFileDialog
        fd.FileName = ftx
        fd.Filter = "File di testo (*.txt)|*.txt"
        fd.Title = "Save as"
        fd.InitialDirectory = AppUtilities.DataFolderPath
        ' Cancelling, or choosing an empty name, leaves before any file is touched, so the closing
        ' commands at the end of the method do not run.
        If fd.ShowDialog() <> DialogResult.OK _
            Or fd.FileName = String.Empty Then
            Exit Sub
        End If
        Try

            Dim verificaesc = fd.FileName
            ' Removing an existing file first makes the append-mode writer below start from an
            ' empty file.
            AppUtilities.DeleteFileIfExists(verificaesc)

            sw = New StreamWriter(fd.FileName, True)
            Try
                sw.WriteLine("")
                sw.WriteLine("File: " & Path.GetFileName(fd.FileName) & " ")
                sw.WriteLine(String.Empty)
                sw.WriteLine(String.Empty)
                sw.WriteLine("Date: " & Today & "  Time: " & TimeOfDay)
                sw.WriteLine("")
                sw.WriteLine("DOUBLE ANALYSIS: " & UCase(aw) & " x " & UCase(bw) & "")
                sw.WriteLine("")
                sw.WriteLine("")
                sw.WriteLine(New String("-"c, 80))
                sw.WriteLine("")
                AppUtilities.CommandText = ""
                Dim blok As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                nrd = blok.Rows.Count
                ' Each row of blok yields one paragraph: a frequency line, a blank line and the
                ' marked text.
                For _columnIndex = 0 To nrd - 1
                    id = blok.Rows(_columnIndex).Item("_TESTO_")

                    sw.WriteLine("")
                    For _columnIndex2 = 0 To pc1 - 1

                        With dttmp1.Rows(_columnIndex2)
                            ' Both sides are upper-cased, so the search ignores case, and InStr
                            ' returns a 1-based position or 0. Only the first match is wrapped,
                            ' and its original casing is kept. For example, for "the Cat sat" and
                            ' the term "cat", pp2 is 5 and id becomes "the " & "{Cat}" & " sat".
                            pp2 = InStr(1, "" & UCase(id) & "", "" & UCase(.Item(0)) & "")
                            If pp2 > 0 Then
                                id = Strings.Left(id, pp2 - 1) & "{" & Mid(id, pp2, Len(dttmp1.Rows(_columnIndex2)(0))) & "}" & Mid(id, pp2 + Len(dttmp1.Rows(_columnIndex2)(0)))
                            End If
                        End With
                    Next

                    ' Terms from the second table are searched in text already marked by the
                    ' first, so braces from both tables can appear in one paragraph.
                    For ndo = 0 To pc2 - 1

                        With dttmp2.Rows(ndo)
                            pp2 = InStr(1, "" & UCase(id) & "", "" & UCase(.Item(0)) & "")
                            If pp2 > 0 Then
                                id = Strings.Left(id, pp2 - 1) & "{" & Mid(id, pp2, Len(dttmp2.Rows(ndo)(0))) & "}" & Mid(id, pp2 + Len(dttmp2.Rows(ndo)(0)))
                            End If
                        End With
                    Next

                    ' Runs after both marking passes, so it receives the text with its braces.
                    AppUtilities.CleanText(id)

                    ' The frequency value is appended to a command; each row of the result adds
                    ' one parenthesised item to the header line.
                    sq = blok.Rows(_columnIndex).Item("NumeroFrequenza")
                    AppUtilities.CommandText = "" & sq
                    Dim tes As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    Dim ntes As Integer = tes.Rows.Count

                    AppUtilities.CommandText = ""
                    ' Resetting to zero before the scalar call means each row's count starts
                    ' fresh.
                    AppUtilities.TotalBytes = 0
                    AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
                    Dim [dim] As Integer = CInt(AppUtilities.TotalBytes)

                    textline = ""
                    ' When the count is 0 or 1, textline stays empty, so the paragraph starts with
                    ' an empty line.
                    If [dim] > 1 Then
                        textline = " ("
                        cmd = "3"
                        If AppUtilities.TableExists(cmd) Then
                            textline = textline _
                            & vbCrLf & " " & Trim(Format(sq, "### ##0")) & ")"
                        End If
                        For A0 = 0 To ntes - 1
                            textline = textline &
                                " " & Trim(tes.Rows(A0).Item("")) & ")"
                        Next
                    End If

                    sw.WriteLine(textline)

                    sw.WriteLine("")
                    sw.WriteLine(id)
                    sw.WriteLine("")
                Next
                sw.WriteLine("")
                Windows.Forms.Cursor.Current = Cursors.Default
            Finally
                ' Disposing flushes and closes the file before it is opened below.
                CType(sw, IDisposable).Dispose()
            End Try
            ' The message is shown and the file is opened only when the report was written.
            MessageBox.Show(AppUtilities.Messages(1709))
            Process.Start(fd.FileName)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' Runs after the Try block whether or not writing succeeded, using the path chosen in the
        ' dialog.
        HelpBrowser().Navigate(fd.FileName)

        ' These closing commands run on every path that got past the dialog, including when an
        ' exception was caught above.
        cmd = ""
        AppUtilities.RunConditionalUpdate(cmd)
        cmd = ""
        AppUtilities.RunConditionalUpdate(cmd)
        cmd = ""
        AppUtilities.RunConditionalUpdate(cmd)
        cmd = ""
        AppUtilities.RunConditionalUpdate(cmd)

    End Sub

End Class
