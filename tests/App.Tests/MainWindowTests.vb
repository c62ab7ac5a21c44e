' The program's start and the tool forms that the main window's Forms menu opens. The forms run in
' this process, on a thread of their own as on the program's main thread. A timer closes each
' window that the start or a menu item opens, message boxes included. Errors that reach the message
' loop are told to the user by the main window (the database server is not here); they are noted.
Public Class MainWindowTests
    Implements IDisposable

    Private ReadOnly Failures As New List(Of String)

    Public Sub New()
        DatabaseServer.Start()
        AddHandler Application.ThreadException, AddressOf Record
    End Sub

    Private Sub Record(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        Failures.Add(e.Exception.ToString())
    End Sub

    ' Closes each form that is not in the list, and notes the type of each. A form that does not
    ' close when asked is hidden. The closing is posted, so that the timer goes on ticking while a
    ' form's closing shows a message box of its own.
    Private Shared Function StartCloser(ByVal keep As List(Of Form), ByVal closed As List(Of String)) As Timer
        Dim closer As New Timer()
        closer.Interval = 100
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        If Not keep.Contains(f) Then
                                            If closed.Contains(f.GetType().Name) Then f.BeginInvoke(New MethodInvoker(AddressOf f.Hide)) Else f.BeginInvoke(New MethodInvoker(AddressOf f.Close))
                                            closed.Add(f.GetType().Name)
                                        End If
                                    Next
                                End Sub
        closer.Start()
        Return closer
    End Function

    Private Shared Sub Pump(ByVal seconds As Double, ByVal done As Func(Of Boolean))
        Dim limit As Date = Date.Now.AddSeconds(seconds)
        Do Until done() OrElse Date.Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    ' The forms run on one thread of their own, with a program's stack size, as on the program's
    ' main thread; there the program's My.Forms (AppServices.Forms) has its own instances.
    Private Shared ReadOnly Work As New Concurrent.BlockingCollection(Of Action)
    Private Shared UiThread As Threading.Thread

    Private Shared Sub OnUiThread(ByVal job As Action)
        SyncLock Work
            If UiThread Is Nothing Then
                UiThread = New Threading.Thread(Sub()
                                                    For Each a As Action In Work.GetConsumingEnumerable()
                                                        a()
                                                    Next
                                                End Sub, 16 * 1024 * 1024)
                UiThread.IsBackground = True
                UiThread.SetApartmentState(Threading.ApartmentState.STA)
                UiThread.Start()
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        Using done As New Threading.ManualResetEventSlim()
            Work.Add(Sub()
                         Try
                             job()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             ' The next test starts the program afresh. Every form is disposed here,
                             ' on its own thread: Mono's finalizer can't dispose a tool strip's text box.
                             For Each field As Reflection.FieldInfo In AppServices.Forms.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                                 Dim f As Form = TryCast(field.GetValue(AppServices.Forms), Form)
                                 If f IsNot Nothing Then f.Dispose()
                             Next
                             For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                 f.Dispose()
                             Next
                             ' A form that could not be made is left to the finalizer: let it run
                             ' while the display is still there.
                             GC.Collect()
                             GC.WaitForPendingFinalizers()
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ' Starts the program's main window as My.Application does, and returns the dialogs its start
    ' showed.
    Private Function Start() As List(Of String)
        Dim closed As New List(Of String)
        Dim window As ibl = AppServices.Forms.ibl
        Dim closer As Timer = StartCloser(New List(Of Form) From {window}, closed)
        window.Show()
        Pump(30, Function() window.Visible AndAlso closed.Contains("AboutDialog"))
        Pump(1, Function() False)
        closer.Stop()
        Return closed
    End Function

    <Fact>
    Public Sub StartOpensTheMainWindowInDemoModeWithoutALicence()
        OnUiThread(Sub()
                       Dim shown As List(Of String) = Start()
                       Assert.Contains("AboutDialog", shown)
                       Assert.True(AppServices.Forms.ibl.Visible)
                       Assert.Equal(System.Drawing.Color.Black, AppServices.Forms.ibl.__ne00ee87de00407116547732c.ForeColor)
                   End Sub)
        Assert.True(AppUtilities.IsDebugMode)
        Assert.Empty(Failures)
    End Sub

    ' Each form opens, or the database (its server is not on this machine) is what stops it. The
    ' archive list that EntryListForm reads is the user's own file: an empty one is there.
    <Fact>
    Public Sub EveryToolFormOpensFromTheFormsMenu()
        Dim archives As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "CUES_LMDB.txt")
        If Not File.Exists(archives) Then File.WriteAllText(archives, "")
        Dim notOpened As New List(Of String)
        OnUiThread(Sub() OpenEveryToolForm(notOpened))
        For Each f As String In Failures
            Console.Error.WriteLine("Reported by the main window: " & f.Split(ControlChars.Lf)(0))
        Next
        Assert.Empty(notOpened)
    End Sub

    Private Sub OpenEveryToolForm(ByVal notOpened As List(Of String))
        Start()
        Dim window As ibl = AppServices.Forms.ibl
        Dim keep As New List(Of Form) From {window}
        For Each item As ToolStripMenuItem In window.FormsMenuItem.DropDownItems
            Dim closed As New List(Of String)
            Dim closer As Timer = StartCloser(keep, closed)
            Dim count As Integer = Failures.Count
            Try
                item.PerformClick()
                Pump(5, Function() closed.Count > 0)
            Catch ex As Exception
                ' A click from a user comes through the message loop, where the main window
                ' reports what its handler throws.
                Failures.Add(ex.ToString())
            End Try
            closer.Stop()
            Dim reported As List(Of String) = Failures.Skip(count).ToList()
            If Not closed.Contains(item.Text) AndAlso (reported.Count = 0 OrElse Not reported.All(Function(r) r.Contains("System.Data.SqlClient.SqlException"))) Then
                notOpened.Add(item.Text & " did not open (closed: " & String.Join(", ", closed) & ")")
            End If
            For i As Integer = count To Failures.Count - 1
                Failures(i) = "[" & item.Text & "] " & Failures(i)
            Next
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler Application.ThreadException, AddressOf Record
    End Sub

End Class
