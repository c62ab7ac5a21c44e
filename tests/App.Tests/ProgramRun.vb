' What the tests of the program's windows share. The program runs in this process, on a thread of
' its own as on its main thread; its start is the main window's, and the windows that a job opens
' (file dialogs, message boxes, other forms) are answered by a timer on that thread, as a user
' would answer them. Errors that reach the message loop are told to the user by the main window
' (the database server is not on this machine); they are noted in Failures, afresh for each job
' run on the program's thread.
Module ProgramRun

    Public ReadOnly Failures As New List(Of String)

    Private Sub Record(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        Failures.Add(e.Exception.ToString())
    End Sub

    ' Closes each form that is not in the list, and notes the type of each. A form that does not
    ' close when asked is hidden. The closing is posted, so that the timer goes on ticking while a
    ' form's closing shows a message box of its own.
    Function StartCloser(ByVal keep As List(Of Form), ByVal closed As List(Of String)) As Timer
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

    Sub Pump(ByVal seconds As Double, ByVal done As Func(Of Boolean))
        Dim limit As Date = Date.Now.AddSeconds(seconds)
        Do Until done() OrElse Date.Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    ' The forms run on one thread of their own, with a program's stack size, as on the program's
    ' main thread; there the program's My.Forms (Global.My.MyProject.Forms) has its own instances.
    Private ReadOnly Work As New Concurrent.BlockingCollection(Of Action)
    Private UiThread As Threading.Thread

    Sub OnUiThread(ByVal job As Action)
        SyncLock Work
            If UiThread Is Nothing Then
                DatabaseServer.Start()
                AddHandler Application.ThreadException, AddressOf Record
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
                             Failures.Clear()
                             RestoreGlobals()
                             job()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             ' The next test starts the program afresh. Every form is disposed here,
                             ' on its own thread: Mono's finalizer can't dispose a tool strip's text box.
                             For Each field As Reflection.FieldInfo In Global.My.MyProject.Forms.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
                                 Dim f As Form = TryCast(field.GetValue(Global.My.MyProject.Forms), Form)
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

    ' The program's globals (the fields of its modules) as they were before its first start on
    ' this thread: each job starts with them, as the program starts afresh, whatever an earlier
    ' job left in them.
    Private Globals As List(Of KeyValuePair(Of Reflection.FieldInfo, Object))

    Private Function Copy(ByVal value As Object) As Object
        Return If(TypeOf value Is Array, CType(value, Array).Clone(), value)
    End Function

    Private Sub RestoreGlobals()
        If Globals Is Nothing Then
            Globals = New List(Of KeyValuePair(Of Reflection.FieldInfo, Object))
            For Each t As Type In GetType(AppUtilities).Assembly.GetTypes()
                If Not t.IsDefined(GetType(CompilerServices.StandardModuleAttribute), False) OrElse t.Namespace = "My" Then Continue For
                For Each f As Reflection.FieldInfo In t.GetFields(Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
                    If f.IsInitOnly OrElse f.IsLiteral OrElse f.IsDefined(GetType(ThreadStaticAttribute), False) Then Continue For
                    Globals.Add(New KeyValuePair(Of Reflection.FieldInfo, Object)(f, Copy(f.GetValue(Nothing))))
                Next
            Next
        Else
            For Each g As KeyValuePair(Of Reflection.FieldInfo, Object) In Globals
                g.Key.SetValue(Nothing, Copy(g.Value))
            Next
        End If
    End Sub

    ' Starts the program's main window as My.Application does, and returns the dialogs its start
    ' showed. Call it on the program's thread (OnUiThread).
    Function StartProgram() As List(Of String)
        Dim closed As New List(Of String)
        Dim window As MainWindow = Global.My.MyProject.Forms.MainWindow
        Dim closer As Timer = StartCloser(New List(Of Form) From {window}, closed)
        window.Show()
        Pump(30, Function() window.Visible AndAlso closed.Contains("AboutDialog"))
        Pump(1, Function() False)
        closer.Stop()
        closer.Dispose()
        Return closed
    End Function

    ' How the user answers the windows that a job opens: a file dialog gets the next of Files
    ' typed into its name box (and is cancelled when none is left); a message box gets the next of
    ' Buttons pressed ("Yes", "No", "OK"; closed when none is left) and its text noted in Shown. A
    ' window that Other takes (it answers True) is left to it; any other window not in Keep is
    ' noted by its type name and closed.
    Class Answers
        Public ReadOnly Files As New Queue(Of String)
        Public ReadOnly Buttons As New Queue(Of String)
        Public ReadOnly Shown As New List(Of String)
        Public ReadOnly Keep As New List(Of Form)
        Public Other As Func(Of Form, Boolean)
        Friend ReadOnly Answered As New List(Of Form)
    End Class

    ' Answers, on this thread, each window as answers says, until the returned timer is disposed.
    Function StartAnswering(ByVal answers As Answers) As Timer
        ' The user's desktop folder, which Windows always has: Mono's file dialog shows an error box
        ' of its own when the folder it last showed, "Desktop://", is missing.
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        Dim answerer As New Timer()
        answerer.Interval = 100
        AddHandler answerer.Tick, Sub() AnswerWindows(answers)
        answerer.Start()
        Return answerer
    End Function

    Sub AnswerWindows(ByVal answers As Answers)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.InvokeRequired OrElse Not f.Visible OrElse answers.Keep.Contains(f) Then Continue For
            If answers.Answered.Contains(f) Then
                ' A window still open a tick after its answer is cancelled, so that no test waits.
                f.Close()
            ElseIf answers.Other IsNot Nothing AndAlso answers.Other(f) Then
                answers.Answered.Add(f)
            ElseIf f.GetType().Name = "DialogForm" Then
                ' A file dialog: its file name box is the one combo box that can be typed in. The
                ' click is posted, so that the timer ticks on while the click shows a message box.
                answers.Answered.Add(f)
                If answers.Files.Count = 0 Then
                    f.Close()
                Else
                    AllControls(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = answers.Files.Dequeue()
                    f.BeginInvoke(New MethodInvoker(AddressOf CType(f.AcceptButton, Button).PerformClick))
                End If
            Else
                answers.Answered.Add(f)
                Dim text As Reflection.FieldInfo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                answers.Shown.Add(If(text Is Nothing, f.GetType().Name & ": " & f.Text, CStr(text.GetValue(f))))
                Dim button As Button = Nothing
                If text IsNot Nothing AndAlso answers.Buttons.Count > 0 Then
                    Dim wanted As String = answers.Buttons.Dequeue()
                    button = AllControls(f).OfType(Of Button)().FirstOrDefault(Function(b) b.Visible AndAlso b.Text.Replace("&", "") = wanted)
                End If
                If button Is Nothing Then f.Close() Else f.BeginInvoke(New MethodInvoker(AddressOf button.PerformClick))
            End If
        Next
    End Sub

    ' What a job left: the error it threw (the one inside a raised event's), and the texts of the
    ' messages it showed.
    Class Outcome
        Public Thrown As Exception
        Public Shown As New List(Of String)
    End Class

    ' Does what the user does (a click, a choice in a list, typing) and waits for the job to end.
    ' The program clears IsTrialMode while a job runs and sets it again when the job ends; a job
    ' that the database stops midway leaves it cleared, so each job starts with it set, as the
    ' Load leaves it.
    Function Run(ByVal answers As Answers, ByVal userAction As Action) As Outcome
        Dim result As New Outcome()
        AppUtilities.IsTrialMode = True
        answers.Shown.Clear()
        Try
            userAction()
        Catch ex As Reflection.TargetInvocationException
            result.Thrown = ex.InnerException
        Catch ex As Exception
            result.Thrown = ex
        End Try
        Pump(0.3, Function() False)
        result.Shown.AddRange(answers.Shown)
        Return result
    End Function

    ' The first line of the error with which the database server's stand-in refuses every
    ' connection, which the program shows where it catches it.
    Function Refusal() As String
        Try
            Using probe As New SqlClient.SqlConnection(AppUtilities.Connection.ConnectionString)
                probe.Open()
            End Using
        Catch ex As SqlClient.SqlException
            Return ex.Message.Split(ControlChars.Lf)(0)
        End Try
        Return Nothing
    End Function

    ' Whether ex or one of the exceptions inside it is the stand-in server's refusal.
    Function ReachedDatabase(ByVal ex As Exception) As Boolean
        Do While ex IsNot Nothing
            If TypeOf ex Is SqlClient.SqlException Then Return True
            ex = ex.InnerException
        Loop
        Return False
    End Function

    Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ' Clicks a control or menu item as the user's click does: a button or menu item through its
    ' PerformClick (which does nothing where the user could not click it), any other control by
    ' raising its Click.
    Sub Click(ByVal target As Object)
        If TypeOf target Is ToolStripItem Then
            CType(target, ToolStripItem).PerformClick()
        ElseIf TypeOf target Is IButtonControl Then
            CType(target, IButtonControl).PerformClick()
        Else
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(target, {EventArgs.Empty})
        End If
    End Sub

End Module
