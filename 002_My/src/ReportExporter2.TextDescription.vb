' Builds a text export from grouped database rows and writes it to a file the user picks.
' ExportTable first prepares a table named after an uppercased label, using a conditional update
' and one of two commands chosen by whether a table exists. It then loads all rows and joins the
' second-column values of adjacent rows that share a first-column key into one line per group.
' Finally it writes those lines between fixed header and footer text and opens the saved file.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.IO

Partial Module ReportExporter2


#Region "DESCR_TEXTO"

    Public Sub ExportTable()

        Dim ut As String = AppUtilities.Labels(4)
        ' The uppercased label is computed once and reused in the preparation command, the default
        ' file name and the footer.
        Dim ge As String = UCase(ut)

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-353849024))
        ' Both branches wrap the same uppercased label in different fixed text; whichever is
        ' chosen runs through the single ExecuteNonQuery call below.
        If AppUtilities.TableExists(EnvironmentProbe.DecodeText(-354070391)) = True Then
            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353849006) & ge & EnvironmentProbe.DecodeText(-353849279)
        Else
            AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353849327) & ge & EnvironmentProbe.DecodeText(-353848484)
        End If

        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        ' CommandText is shared state: once the preparation command has run, it is replaced with
        ' the query that FillDataTable loads.
        AppUtilities.CommandText = EnvironmentProbe.DecodeText(-353848632)
        Cursor.Current = Cursors.WaitCursor

        'PRENDE TUTTI I DATI NEL DATABASE 
        Dim bd_rig As System.Data.DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        Dim i As Integer

        Dim lunghezza As Integer
        Dim tx As Integer = 0

        Dim ttext As New System.Text.StringBuilder

        Try
            Dim linea As String = String.Empty
            ' key starts at 1, so leading rows with key 1 extend the initially empty line; a first
            ' row with any other key takes the Else branch and flushes that empty line instead.
            Dim key As Long = 1

            For i = 0 To bd_rig.Rows.Count - 1
                ' Only adjacent rows are joined: keys 1, 2, 1 give three lines, not two.
                If bd_rig.Rows(i)(0) = key Then
                    linea += EnvironmentProbe.DecodeText(-354032587) & (LTrim(bd_rig.Rows(i)(1)))

                Else
                    linea = LTrim(linea)

                    ' Skipping the newline for an empty line keeps a first row whose key is not 1
                    ' from producing a blank leading line.
                    If linea = String.Empty Then
                        ttext.Append(linea)
                    Else
                        ttext.Append(linea & Environment.NewLine)
                    End If

                    ' Counts space-separated pieces after the leading separator is trimmed: "A B C
                    ' D" gives 4 and increments tx, "A B C" gives 3 and does not; repeated spaces
                    ' add empty pieces that still count.
                    lunghezza = linea.Split(New Char() {" "c}).Length 'CONTA-> SPLIT CON "SPAZIO"
                    If lunghezza > 3 Then
                        tx += 1
                    End If
                    key = bd_rig.Rows(i)(0)

                    linea = EnvironmentProbe.DecodeText(-354032587) & (LTrim(bd_rig.Rows(i)(1)))
                End If

                ' The last row never meets a key change, so its pending line, whether just
                ' extended or just started, is flushed here; an empty table skips the loop and
                ' leaves ttext empty.
                If i = bd_rig.Rows.Count - 1 Then 'ULTIMA RIGA 
                    linea = LTrim(linea)
                    ttext.Append(linea & Environment.NewLine)
                    lunghezza = linea.Split(New Char() {" "c}).Length 'CONTA-> SPLIT CON "SPAZIO"
                    If lunghezza > 3 Then
                        tx += 1
                    End If
                End If

            Next

        Catch ex As Exception
            ' A failure inside the loop is shown but not rethrown, so the export goes on with
            ' whatever lines were already collected.
            MessageBox.Show(ex.Message)
        Finally

        End Try


        '---SCRIVE IL FILE DI TESTO CON RICERCA DA SQL

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeText(-353849024))

        Cursor.Current = Cursors.WaitCursor

        Dim vocc As String = ge
        Dim ris As String = Nothing

        ' Closes anything still open under Visual Basic file number 3 before the new file is
        ' chosen and written.
        FileClose(3)

        Dim toFileText As String = EnvironmentProbe.DecodeText(-353953326) & vocc & EnvironmentProbe.DecodeText(-354110465)

        Dim saveFile1 As New System.Windows.Forms.SaveFileDialog()
        saveFile1.FileName = toFileText
        saveFile1.Filter = EnvironmentProbe.DecodeText(-354109448)
        saveFile1.Title = EnvironmentProbe.DecodeText(-354109545)
        saveFile1.InitialDirectory = AppUtilities.DataFolderPath

        ' Or evaluates both sides; either a cancelled dialog or an empty name ends the export
        ' without writing anything.
        If saveFile1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Or saveFile1.FileName = String.Empty Then
            Exit Sub
        End If
        Try

            Dim fileToDelete As String = saveFile1.FileName
            ' The writer below opens in append mode, so deleting any existing file first makes the
            ' result a fresh file rather than text added to the old one.
            AppUtilities.DeleteFileIfExists(fileToDelete)


            Using s As New StreamWriter(saveFile1.FileName, True)

                s.WriteLine(EnvironmentProbe.DecodeText(-353953309))
                s.WriteLine(EnvironmentProbe.DecodeText(-353953296))
                s.WriteLine(EnvironmentProbe.DecodeText(-353953403))
                s.WriteLine(EnvironmentProbe.DecodeText(-353950838) & toFileText & EnvironmentProbe.DecodeText(-353953382))
                s.WriteLine(EnvironmentProbe.DecodeText(-353848820))
                s.WriteLine(EnvironmentProbe.DecodeText(-353952902))
                s.WriteLine(EnvironmentProbe.DecodeText(-353952984))
                s.WriteLine(EnvironmentProbe.DecodeText(-353953060))
                s.WriteLine(EnvironmentProbe.DecodeText(-353953151))
                s.WriteLine(EnvironmentProbe.DecodeText(-353953230))
                s.WriteLine(EnvironmentProbe.DecodeText(-353952368))
                s.WriteLine(EnvironmentProbe.DecodeText(-353952407))
                s.WriteLine(EnvironmentProbe.DecodeText(-353952489))
                s.WriteLine(EnvironmentProbe.DecodeText(-353952555))
                s.WriteLine(EnvironmentProbe.DecodeText(-353952653))
                s.WriteLine(EnvironmentProbe.DecodeText(-353532206))
                s.WriteLine(EnvironmentProbe.DecodeText(-353532278))

                '____SCRIVE FILE________________________________________'
                Dim str() As String = ttext.ToString.Split(New String() {Environment.NewLine}, StringSplitOptions.None)
                ' When ttext ends with a newline, the split yields a trailing empty element that
                ' is still written wrapped: two collected lines produce three written lines.
                For Each x As String In str
                    ' Each line has one fixed substring replaced by the same separator used when
                    ' joining values, then is wrapped in fixed prefix and suffix text.
                    x = Replace(x, EnvironmentProbe.DecodeText(-354095969), EnvironmentProbe.DecodeText(-354032587))
                    x = EnvironmentProbe.DecodeText(-353951798) & x & EnvironmentProbe.DecodeText(-353951789)
                    s.WriteLine(x)
                    x = String.Empty
                Next

                Dim bMarkWords As Boolean = False

                s.WriteLine(EnvironmentProbe.DecodeText(-354117844))

                s.WriteLine(EnvironmentProbe.DecodeText(-353532249))
                s.WriteLine(EnvironmentProbe.DecodeText(-353532248))
                s.WriteLine(EnvironmentProbe.DecodeText(-353532346))
                s.WriteLine(EnvironmentProbe.DecodeText(-353532336))
                ' bMarkWords is set to False just above, so this line and the first branch of the
                ' test below are the ones written.
                If bMarkWords = False Then
                    s.WriteLine(EnvironmentProbe.DecodeText(-353848785))
                End If

                s.WriteLine(EnvironmentProbe.DecodeText(-353532416) & vocc & EnvironmentProbe.DecodeText(-353532394))
                s.WriteLine(EnvironmentProbe.DecodeText(-354032519))
                s.WriteLine(EnvironmentProbe.DecodeText(-353532385))

                If bMarkWords = False Then
                    s.WriteLine(EnvironmentProbe.DecodeText(-353532384))

                    s.WriteLine(EnvironmentProbe.DecodeText(-353531519))

                    s.WriteLine(EnvironmentProbe.DecodeText(-354032519))
                    s.WriteLine(EnvironmentProbe.DecodeText(-353847872))
                    s.WriteLine(EnvironmentProbe.DecodeText(-353958456))
                    s.WriteLine(EnvironmentProbe.DecodeText(-353958440))
                    s.WriteLine(EnvironmentProbe.DecodeText(-353958418))
                    s.WriteLine(EnvironmentProbe.DecodeText(-353531486))
                Else
                    s.WriteLine(EnvironmentProbe.DecodeText(-353847932))
                    s.WriteLine(EnvironmentProbe.DecodeText(-353531519))

                    s.WriteLine(EnvironmentProbe.DecodeText(-354032519))
                    s.WriteLine(EnvironmentProbe.DecodeText(-353847872))
                    s.WriteLine(EnvironmentProbe.DecodeText(-353958456))
                    s.WriteLine(EnvironmentProbe.DecodeText(-353958440))
                    s.WriteLine(EnvironmentProbe.DecodeText(-353958418))
                    s.WriteLine(EnvironmentProbe.DecodeText(-353847964))
                End If

                s.WriteLine(EnvironmentProbe.DecodeText(-354113626))
                s.WriteLine(EnvironmentProbe.DecodeText(-353958413))

                FileClose(3)

                s.Close()
            End Using
            ' The confirmation appears only after the writer has been closed and disposed.
            MessageBox.Show(AppUtilities.Messages(1709))

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        ' Reached only when writing succeeded; opens the saved file with the program the system
        ' associates with its extension.
        System.Diagnostics.Process.Start(saveFile1.FileName)

    End Sub

#End Region

End Module
