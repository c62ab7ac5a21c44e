' Two button handlers rewrite a text file in place. The file's path is built from
' AppUtilities.NetworkTimeText and AppUtilities.TimeSourceName. Each handler writes the new
' content to a temporary file next to the source, deletes the target, then moves the temporary
' file onto the target with File.Move. CleanFileLines strips pattern matches and trailing spaces
' from every line. MergeLines joins all lines into one text after checking line lengths. Both
' handlers disable their own button when they finish, and MergeLines also disables Action06.
#Region "Imports"

Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

#End Region

Partial Friend NotInheritable Class OptionsForm5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cleans each line of the source and saves the result under a path derived from the source
    ''' path minus its last four characters.
    ''' </summary>
    Private Sub CleanFileLines(ByVal sender As Object, ByVal e As System.EventArgs) Handles Action06.Click
        Dim sTexSource As String = AppUtilities.NetworkTimeText & AppUtilities.TimeSourceName
        Dim sTexResult As String = String.Empty
        Dim fileReader As System.IO.StreamReader = New System.IO.StreamReader(sTexSource)
        ' '' ''---------------------------------------------------------------------
        sTexSource = Strings.Left(sTexSource, Len(sTexSource) - 4)
        Dim sPath1 As String = sTexSource & EnvironmentProbe.DecodeString(-354242009)
        Try
            Dim objExists As Boolean = System.IO.File.Exists(sPath1)
            If objExists = True Then System.IO.File.Delete(sPath1) ''' Elimino il file se esistente
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
        ' '' ''---------------------------------------------------------------------
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Try
            ' The append flag has no effect on old content, because any earlier temporary file was
            ' deleted above.
            Using writer As StreamWriter = New StreamWriter(sPath1, True, System.Text.Encoding.UTF8)
                Do While fileReader.Peek() <> -1
                    sTexResult = String.Empty : sTexResult = fileReader.ReadLine()
                    ' Matches of the decoded pattern are removed, then RTrim drops trailing
                    ' spaces, and the line is written back with a fresh line terminator.
                    Dim sText As String = Regex.Replace(sTexResult, EnvironmentProbe.DecodeString(-354241993), String.Empty)
                    sText = RTrim(sText)
                    writer.WriteLine(sText)
                Loop
                writer.Close()
                fileReader.Close()
            End Using
            MessageBox.Show(AppUtilities.Messages(1709))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Exit Sub
        Finally
            fileReader.Dispose()
        End Try
        ' '' ''-------------------------------------------------------------------------
        sTexSource = sTexSource & EnvironmentProbe.DecodeString(-353943775)
        Try
            Dim objExists As Boolean = System.IO.File.Exists(sTexSource)
            If objExists = True Then System.IO.File.Delete(sTexSource) ''' Elimino il file se esistente
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Exit Sub
        End Try
        System.IO.File.Move(sPath1, sTexSource)
        ' '' ''-------------------------------------------------------------------------
        Action06.Enabled = False

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Joins every line of the source into one text, placing a decoded separator after each line,
    ''' and replaces the source with it.
    ''' </summary>
    Private Sub MergeLines(ByVal sender As Object, ByVal e As System.EventArgs) Handles Action05.Click
        Dim sTexSource As String = AppUtilities.NetworkTimeText & AppUtilities.TimeSourceName
        Dim iRowsCount As Integer = File.ReadLines(sTexSource).Count

        Dim sTexResult As String = String.Empty
        Dim fileReader As System.IO.StreamReader = New System.IO.StreamReader(sTexSource)
        Dim totLength As Integer = 0
        Do While fileReader.Peek() <> -1
            sTexResult = fileReader.ReadLine()
            ' This counts the lines read before the first line longer than 1995 characters.
            If sTexResult.Length > 1995 Then Exit Do
            totLength += 1
        Loop
        fileReader.Close()
        fileReader.Dispose()
        ' With 10 lines, a long line at position 5 gives 4 < 9 and the merge is refused. A long
        ' line only at position 10 gives 9, so the merge goes ahead. Only the last line may exceed
        ' the limit.
        If totLength < (iRowsCount - 1) Then
            MsgBox(EnvironmentProbe.DecodeString(-354241088))
            Action05.Enabled = False
            Exit Sub
        End If

        ' '' ''---------------------------------------------------------------------
        Dim sPath1 As String = sTexSource & EnvironmentProbe.DecodeString(-354242009)
        Try
            Dim objExists As Boolean = System.IO.File.Exists(sPath1)
            If objExists = True Then System.IO.File.Delete(sPath1) ''' Elimino il file se esistente
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
        ' '' ''---------------------------------------------------------------------
        Dim SB As StringBuilder = New StringBuilder()

        Dim fileReader1 As System.IO.StreamReader = New System.IO.StreamReader(sTexSource)

        Do While fileReader1.Peek() <> -1
            sTexResult = String.Empty : sTexResult = fileReader1.ReadLine()
            ' ReadLine strips line terminators, so the decoded string is the only thing placed
            ' between lines. It is also added after the last line.
            sTexResult += EnvironmentProbe.DecodeString(-354108150)
            SB.Append(sTexResult)
        Loop
        fileReader1.Close()
        fileReader1.Dispose()

        ' WriteAllText replaces any content at the temporary path and writes it as UTF-8.
        System.IO.File.WriteAllText(sPath1, SB.ToString(), System.Text.Encoding.UTF8)

        '' ''-------------------------------------------------------------------------
        Try
            Dim objExists As Boolean = System.IO.File.Exists(sTexSource)
            ' The success message appears once the source is deleted, before the move. If the
            ' delete fails, the merged text stays only in the temporary file.
            If objExists = True Then System.IO.File.Delete(sTexSource) ''' Elimino il file se esistente
            MessageBox.Show(AppUtilities.Messages(1709))
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            Exit Sub
        End Try
        ' '' ''-------------------------------------------------------------------------
        System.IO.File.Move(sPath1, sTexSource)

        ' '' '' '' ''-------------------------------------------------------------------------
        Caption18.Text = AppUtilities.Messages(1292)
        ' '' ''-------------------------------------------------------------------------
        Action06.Enabled = False
        ' '' ''-------------------------------------------------------------------------
        Option04.Enabled = False
        ' '' ''-------------------------------------------------------------------------
        Option05.Checked = True
        ' '' ''-------------------------------------------------------------------------
        Action05.Enabled = False

    End Sub

End Class
