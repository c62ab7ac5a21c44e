' MainForm5 (the chosen keywords and the views of their network) from the main window's Forms menu,
' and MainForm6 (the results of a clustering) as ChartForm4 opens it once its clustering has run:
' each job control clicked in turn on the shown form, the dialogs answered as a user answers them
' (ProgramRun), with files made in a temporary folder. The database server is not on this machine:
' a job that needs it reaches it, and the stand-in's refusal (a SqlException) is thrown to the main
' window or shown by the program in a message box.
Public Class MainForm5And6Tests
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "tmf56_" & Guid.NewGuid().ToString("N"))
    ' The program's globals that these jobs and openings set and leave set (the others are reset
    ' by the forms as they close).
    Private ReadOnly SavedTexts As String() = {AppUtilities.Labels(0), AppUtilities.StateNames(5), AppUtilities.LastError}
    Private ReadOnly SavedFlags As Boolean() = {AppUtilities.IsSelectionLocked, AppUtilities.IsLocked, AppUtilities.IsTrialMode, AppUtilities.IsDiagnosticMode}
    Private ReadOnly SavedTopMargin As Short = AppUtilities.TopMargin

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        AppUtilities.Labels(0) = SavedTexts(0) : AppUtilities.StateNames(5) = SavedTexts(1) : AppUtilities.LastError = SavedTexts(2)
        AppUtilities.IsSelectionLocked = SavedFlags(0) : AppUtilities.IsLocked = SavedFlags(1) : AppUtilities.IsTrialMode = SavedFlags(2) : AppUtilities.IsDiagnosticMode = SavedFlags(3)
        AppUtilities.TopMargin = SavedTopMargin
        Directory.Delete(Folder, True)
    End Sub

    ' Opens form by open (on the program's thread, after the program's start) and, once the form
    ' is shown, runs job on it and closes it, with the other windows answered as answers says.
    Private Shared Sub RunOnShown(ByVal form As Form, ByVal answers As Answers, ByVal open As Action, ByVal job As Action)
        Dim failure As Exception = Nothing
        answers.Keep.Add(Global.My.MyProject.Forms.MainWindow)
        answers.Keep.Add(form)
        AddHandler form.Shown, Sub() form.BeginInvoke(New MethodInvoker(Sub()
                                                                            Try
                                                                                job()
                                                                            Catch ex As Exception
                                                                                failure = ex
                                                                            End Try
                                                                            form.Close()
                                                                        End Sub))
        Using answerer As Timer = StartAnswering(answers)
            open()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ' Clicks target as the user does and tells how its job ended: "handler Error" when an error
    ' came out of handler (the user sees it reported by the main window), "handler refused" when
    ' the program showed the database server's refusal in a message box, "" otherwise.
    Private Shared Function Outcome(ByVal target As Object, ByVal handler As String, ByVal answers As Answers) As String
        ' The refusal's first line: the lines after it differ from one connection to the next.
        Dim refused As String = Refusal()
        Dim shown As Integer = answers.Shown.Count
        Try
            Click(target)
        Catch thrown As Exception
            ' A picture's click is raised through reflection, which wraps the handler's error.
            Dim ex As Exception = If(TypeOf thrown Is Reflection.TargetInvocationException, thrown.InnerException, thrown)
            Return If(ex.StackTrace.Contains("." & handler & " ("), handler, "?") & " " & ex.GetType().Name
        End Try
        Return If(answers.Shown.Skip(shown).Any(Function(s) s IsNot Nothing AndAlso s.StartsWith(refused)), handler & " refused", "")
    End Function

    ' MainForm5 from the Forms menu: its load, which fills the word list, reaches the database (the
    ' list stays empty); so do the list's new and delete buttons, the table's load and Excel export
    ' and the view pictures. The save of the word list stops at its file dialog's filter, a hidden
    ' text; help tells that its help file is not on this machine.
    <Fact>
    Public Sub MainForm5JobsReachTheDatabase()
        Dim answers As New Answers()
        Dim loaded As New List(Of String)
        Dim outcomes As New List(Of String)
        Dim help As New List(Of String)
        OnUiThread(Sub()
                       StartProgram()
                       Dim form As MainForm5 = Global.My.MyProject.Forms.MainForm5
                       RunOnShown(form, answers, Sub() Click(Global.My.MyProject.Forms.MainWindow.MainForm5MenuItem),
                                  Sub()
                                      loaded.AddRange(Failures)
                                      Dim controls As Object() = {form.cmd_new, form.cmd_delete, form.cmd_SaveAndClose, form.cmd_LoadExcel, form.cmd_ExportExcel,
                                          form.pic_Files, form.poctangle1, form.poctangle2, form.poctangle3, form.poctangle4, form.PicBox_Tab_Doc1, form.PicBox_Tab_Skl, form.PicBox_Tab_Str}
                                      Dim handlers As String() = {"OnResetClick", "OnClearClick", "ExportData", "OnLoadClick", "OnReportClick",
                                          "OnExportClick", "OnExportClick2", "OnProcessClick", "OnRunClick", "OnMode4Click", "RunCalculation", "OnSettingsClick", "OnParseClick"}
                                      For i As Integer = 0 To controls.Length - 1
                                          outcomes.Add(Outcome(controls(i), handlers(i), answers))
                                      Next
                                      Dim shown As Integer = answers.Shown.Count
                                      outcomes.Add(Outcome(form.cmd_help, "ShowAbout", answers))
                                      help.AddRange(answers.Shown.Skip(shown))
                                      Assert.Empty(form.ListView1.Items)
                                  End Sub)
                   End Sub)

        Assert.Contains(loaded, Function(f) f.Contains("System.Data.SqlClient.SqlException") AndAlso f.Contains("MainForm5.ReloadItems ("))
        Assert.Equal({"OnResetClick SqlException", "OnClearClick SqlException", "ExportData ArgumentException",
                      "OnLoadClick SqlException", "OnReportClick SqlException", "OnExportClick SqlException",
                      "OnExportClick2 SqlException", "OnProcessClick SqlException", "OnRunClick SqlException",
                      "OnMode4Click SqlException", "RunCalculation SqlException", "OnSettingsClick SqlException",
                      "OnParseClick SqlException", ""}, outcomes)
        Assert.Equal({EnvironmentProbe.dgh(-353593660)}, help)
    End Sub

    ' MainForm6 as ChartForm4 opens it after its clustering (its mode, dimensions and flags set
    ' first): its load reaches the database. The word table goes to the Excel workbook the user
    ' names (empty here, its query refused); the new report opens the export window on its report
    ' tab; the dimension map, once two dimensions are chosen, and the page of the stored chart
    ' images reach the database; the context choice opens the selection window, then its report
    ' reaches the database and stops at its table's column type, a hidden text.
    <Fact>
    Public Sub MainForm6ExportsItsTableAndReachesTheDatabase()
        Dim workbook As String = Path.Combine(Folder, "special_words.xlsx")
        Dim answers As New Answers()
        answers.Files.Enqueue(workbook)
        Dim exportTab As Integer = -1
        answers.Other = Function(f As Form)
                            If TypeOf f Is ExportForm Then
                                ' Once its load's messages are answered, the export window is closed
                                ' in its mode, as the user closes it.
                                answers.Keep.Add(f)
                                Dim waiter As New Timer() With {.Interval = 100}
                                AddHandler waiter.Tick, Sub()
                                                            If Application.OpenForms.Cast(Of Form)().Any(Function(o) o.Visible AndAlso Not answers.Keep.Contains(o)) Then Return
                                                            waiter.Dispose()
                                                            exportTab = CType(f, ExportForm).MainTabs.SelectedIndex
                                                            f.Close()
                                                        End Sub
                                waiter.Start()
                                Return True
                            End If
                            Return False
                        End Function
        Dim loaded As New List(Of String)
        Dim outcomes As New List(Of String)
        Dim sheets As String() = Nothing
        OnUiThread(Sub()
                       StartProgram()
                       AppUtilities.SortColumn = 1 : AppUtilities.PageCount = 2 : AppUtilities.TopMargin = 1 : AppUtilities.RedValue = 2
                       AppUtilities.IsLocked = True : AppUtilities.IsTrialMode = False : AppUtilities.IsDiagnosticMode = True
                       Dim form As New MainForm6
                       RunOnShown(form, answers, Sub() form.ShowDialog(),
                                  Sub()
                                      loaded.AddRange(Failures)
                                      outcomes.Add(Outcome(form.SaveTableButton, "ExportDataTable", answers))
                                      outcomes.Add(Outcome(form.Button02, "OnSaveClick", answers))
                                      form.ComboBox26.SelectedIndex = 0
                                      form.ComboBox28.SelectedIndex = 1
                                      outcomes.Add(Outcome(form.Button34, "PlotDimensionMap", answers))
                                      outcomes.Add(Outcome(form.ReportFileButton, "GenerateReportFile", answers))
                                      outcomes.Add(Outcome(form.Button40, "RunSetupDialog", answers))
                                  End Sub)
                   End Sub)

        Assert.Contains(loaded, Function(f) f.Contains("System.Data.SqlClient.SqlException") AndAlso f.Contains("MainForm6.LoadForm ("))
        Assert.Equal({"ExportDataTable refused", "OnSaveClick refused", "PlotDimensionMap SqlException",
                      "GenerateReportFile SqlException", "RunSetupDialog ArgumentNullException"}, outcomes)
        Assert.True(AppUtilities.ReadWorksheetNames(workbook, sheets, ""))
        Assert.Single(sheets)
        Assert.Equal(1, exportTab)
        Assert.Contains(answers.Shown, Function(s) s.StartsWith("SelectionForm"))
    End Sub

End Class
