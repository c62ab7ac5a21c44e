' The main window as the program starts it, and the tool forms its Forms menu opens. The forms run
' in this process. A timer closes each window that a menu item or the start opens, a watcher
' answers each message box as a user would (OK, or No where it asks), and every exception that
' reaches the message loop is recorded.
Public Class MainWindowTests
    Implements IDisposable

    Private ReadOnly Failures As New List(Of String)
    Private ReadOnly Watching As New Threading.CancellationTokenSource()

    Public Sub New()
        AddHandler Application.ThreadException, AddressOf Record
        Dim watcher As New Threading.Thread(AddressOf AnswerMessageBoxes)
        watcher.IsBackground = True
        watcher.Start()
    End Sub

    Private Sub Record(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        Failures.Add(e.Exception.ToString())
    End Sub

    ' Message boxes are windows of their own with a button per answer: click the answer.
    Private Sub AnswerMessageBoxes()
        Do Until Watching.IsCancellationRequested
            For Each answer As String In New String() {"^OK$", "^No$"}
                Dim info As New ProcessStartInfo("xdotool", "search --onlyvisible --name """ & answer & """")
                info.UseShellExecute = False
                info.RedirectStandardOutput = True
                Using p As Process = Process.Start(info)
                    For Each window As String In p.StandardOutput.ReadToEnd().Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                        Process.Start(New ProcessStartInfo("xdotool", "mousemove --window " & window & " 5 5 click 1") With {.UseShellExecute = False}).WaitForExit()
                    Next
                    p.WaitForExit()
                End Using
            Next
            Threading.Thread.Sleep(300)
        Loop
    End Sub

    ' Closes every form that is not in the given list, and notes the type of each.
    Private Shared Function StartCloser(ByVal keep As List(Of Form), ByVal closed As List(Of String)) As Timer
        Dim closer As New Timer()
        closer.Interval = 500
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        If Not keep.Contains(f) Then
                                            ' A form that refuses to close the first time is disposed.
                                            If closed.Contains(f.GetType().Name) Then f.Dispose() Else f.Close()
                                            closed.Add(f.GetType().Name)
                                            Console.Error.WriteLine("  CLOSE " & f.GetType().Name & " modal=" & f.Modal)
                                        End If
                                    Next
                                End Sub
        closer.Start()
        Return closer
    End Function

    <Fact>
    Public Sub EveryToolFormOpensFromTheFormsMenu()
        Dim window As New ibl()
        Dim keep As New List(Of Form)(Application.OpenForms.Cast(Of Form)())
        keep.Add(window)
        For Each item As ToolStripMenuItem In window.FormsMenuItem.DropDownItems
            Dim closed As New List(Of String)
            Dim closer As Timer = StartCloser(keep, closed)
            Dim count As Integer = Failures.Count
            Console.Error.WriteLine("OPEN " & item.Text)
            Try
                item.PerformClick()
                Dim limit As Date = Date.Now.AddSeconds(5)
                Do While closed.Count = 0 AndAlso Date.Now < limit
                    Application.DoEvents()
                    Threading.Thread.Sleep(50)
                Loop
            Catch ex As Exception
                Failures.Add(item.Text & ": " & ex.ToString())
            End Try
            closer.Stop()
            If Not closed.Contains(item.Text) Then Failures.Add(item.Text & " did not open (closed: " & String.Join(", ", closed) & ")")
            For i As Integer = count To Failures.Count - 1
                Failures(i) = "[" & item.Text & "] " & Failures(i)
            Next
        Next
        For Each f As String In Failures
            Console.Error.WriteLine("FAIL " & f)
        Next
        Assert.Empty(Failures)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Watching.Cancel()
        RemoveHandler Application.ThreadException, AddressOf Record
    End Sub

End Class
