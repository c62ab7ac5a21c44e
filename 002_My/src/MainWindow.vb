''' <summary>
''' The program's main window and start form. AppUtilities.UpdateStatusDisplay switches its
''' sections, the tool windows minimise it while they are open and restore it when they close,
''' and its Forms menu opens every tool form.
''' </summary>
Friend NotInheritable Class MainWindow

    ''' <summary>
    ''' The start. EnforceRegistrationTrial sets the language code (asking for it on the first
    ''' run), which LoadLocalizedTexts needs to read the texts; the licence check comes next, as
    ''' its AboutDialog shows texts in that language, and VerifyLicenseState reads what it set.
    ''' RestoreModeSelection sets DisplayMode, which UpdateStatusDisplay reads when it opens the
    ''' home section. The language code and the display mode are kept under a registry key whose
    ''' name is one of the program's hidden texts; where that name is not a registry path, the
    ''' registry refuses it, the start says so and goes on with the default language and mode.
    ''' </summary>
    Private Sub MainWindow_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim code As String = String.Empty
        Dim home As Byte = 1

        ' An error that reaches the program's message loop (a tool window whose database is not
        ' reachable, say) is told to the user, and the program goes on.
        AddHandler Application.ThreadException, AddressOf ReportError

        ' The shared connection that the queries use: the server that InitializeDatabase checks,
        ' at the address of the DatabaseServer setting.
        AppUtilities.ConnStringPrefix = "Server="
        AppUtilities.ConnStringMiddle = My.Settings.DatabaseServer
        AppUtilities.ConnStringSuffix = "; Integrated Security = True"
        AppUtilities.Connection = New SqlClient.SqlConnection(AppUtilities.ConnStringPrefix & AppUtilities.ConnStringMiddle & AppUtilities.ConnStringSuffix)
        Try
            AppUtilities.EnforceRegistrationTrial()
        Catch ex As ArgumentException
            MsgBox(ex.Message)
        End Try
        AppUtilities.LoadLocalizedTexts()
        AppUtilities.InitializeConfiguration(code)
        AppUtilities.VerifyLicenseState()
        Try
            AppUtilities.RestoreModeSelection()
        Catch ex As ArgumentException
            MsgBox(ex.Message)
        End Try
        AppUtilities.UpdateStatusDisplay(home)
    End Sub

    Private Sub ReportError(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        MsgBox(e.Exception.Message)
    End Sub

    ''' <summary>
    ''' Called once a new archive is open: the window goes back to its home section.
    ''' </summary>
    Public Sub ResetWorkspace()
        Dim home As Byte = 1
        AppUtilities.UpdateStatusDisplay(home)
    End Sub

    ''' <summary>
    ''' Redraws the menu bar after a caller has changed its items.
    ''' </summary>
    Public Sub RefreshMenus(ByVal sender As Object, ByVal e As EventArgs)
        MainMenu.Refresh()
    End Sub

    ''' <summary>
    ''' Once enabled by a long job, the timer moves the progress bar of the progress window.
    ''' </summary>
    Private Sub ProgressTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles ProgressTimer.Tick
        AppUtilities.AdvanceProgressBar()
    End Sub

#Region " Forms menu "

    ' A dialog, which hands its result back through AppUtilities before it closes, is shown
    ' modally; a window that stays open beside this one is shown modeless.

    Private Sub ActivationFormMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ActivationFormMenuItem.Click
        My.Forms.ActivationForm.ShowDialog()
    End Sub

    Private Sub ChartForm3MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ChartForm3MenuItem.Click
        My.Forms.ChartForm3.Show()
    End Sub

    Private Sub ChartForm4MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ChartForm4MenuItem.Click
        My.Forms.ChartForm4.Show()
    End Sub

    Private Sub ChartForm5MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ChartForm5MenuItem.Click
        My.Forms.ChartForm5.Show()
    End Sub

    Private Sub ChoiceDialog2MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ChoiceDialog2MenuItem.Click
        My.Forms.ChoiceDialog2.ShowDialog()
    End Sub

    Private Sub ChoiceFormMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ChoiceFormMenuItem.Click
        My.Forms.ChoiceForm.ShowDialog()
    End Sub

    Private Sub DocumentFormMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DocumentFormMenuItem.Click
        My.Forms.DocumentForm.ShowDialog()
    End Sub

    Private Sub EntryListFormMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EntryListFormMenuItem.Click
        My.Forms.EntryListForm.ShowDialog()
    End Sub

    Private Sub GaugeFormMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GaugeFormMenuItem.Click
        My.Forms.GaugeForm.Show()
    End Sub

    Private Sub InfoFormMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles InfoFormMenuItem.Click
        My.Forms.InfoForm.ShowDialog()
    End Sub

    Private Sub IntervalSettingsFormMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles IntervalSettingsFormMenuItem.Click
        My.Forms.IntervalSettingsForm.ShowDialog()
    End Sub

    Private Sub ItemManagerFormMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ItemManagerFormMenuItem.Click
        My.Forms.ItemManagerForm.ShowDialog()
    End Sub

    Private Sub ItemSelectionFormMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ItemSelectionFormMenuItem.Click
        My.Forms.ItemSelectionForm.ShowDialog()
    End Sub

    Private Sub MainFormMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MainFormMenuItem.Click
        My.Forms.MainForm.Show()
    End Sub

    Private Sub MainForm5MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MainForm5MenuItem.Click
        My.Forms.MainForm5.ShowDialog()
    End Sub

    Private Sub MainForm7MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MainForm7MenuItem.Click
        My.Forms.MainForm7.Show()
    End Sub

    Private Sub MainForm8MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MainForm8MenuItem.Click
        My.Forms.MainForm8.Show()
    End Sub

    Private Sub MainForm10MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MainForm10MenuItem.Click
        My.Forms.MainForm10.Show()
    End Sub

    Private Sub MainForm12MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MainForm12MenuItem.Click
        My.Forms.MainForm12.Show()
    End Sub

    Private Sub MainForm15MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MainForm15MenuItem.Click
        My.Forms.MainForm15.Show()
    End Sub

    Private Sub MainForm16MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MainForm16MenuItem.Click
        AppUtilities.IsSorted = True
        My.Forms.MainForm16.ShowDialog()
        AppUtilities.IsSorted = False
    End Sub

    Private Sub ModeSelectDialogMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ModeSelectDialogMenuItem.Click
        My.Forms.ModeSelectDialog.ShowDialog()
    End Sub

    Private Sub OptionsDialog4MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OptionsDialog4MenuItem.Click
        My.Forms.OptionsDialog4.ShowDialog()
    End Sub

    Private Sub OptionsForm2MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OptionsForm2MenuItem.Click
        My.Forms.OptionsForm2.ShowDialog()
    End Sub

    Private Sub OptionsForm3MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OptionsForm3MenuItem.Click
        My.Forms.OptionsForm3.ShowDialog()
    End Sub

    Private Sub OptionsForm4MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OptionsForm4MenuItem.Click
        My.Forms.OptionsForm4.ShowDialog()
    End Sub

    Private Sub OptionsForm5MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OptionsForm5MenuItem.Click
        My.Forms.OptionsForm5.ShowDialog()
    End Sub

    Private Sub PictureSelectionFormMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureSelectionFormMenuItem.Click
        My.Forms.PictureSelectionForm.ShowDialog()
    End Sub

    Private Sub RecordExportFormMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RecordExportFormMenuItem.Click
        My.Forms.RecordExportForm.ShowDialog()
    End Sub

    ' The two parameter dialogs show the values that their caller hands over, within the ranges
    ' their Load sets; opened from here, with no analysis to hand them over, each value is kept
    ' within its range.
    Private Sub SettingsDialogMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SettingsDialogMenuItem.Click
        AppUtilities.FileIndex = Math.Min(Math.Max(AppUtilities.FileIndex, 3), 20)
        My.Forms.SettingsDialog.ShowDialog()
    End Sub

    Private Sub SettingsDialog2MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SettingsDialog2MenuItem.Click
        AppUtilities.StartValue = Math.Min(Math.Max(AppUtilities.StartValue, 0.01), 0.2)
        AppUtilities.EndValue = Math.Min(Math.Max(AppUtilities.EndValue, 0.01), 2)
        AppUtilities.StepSize = Math.Min(Math.Max(AppUtilities.StepSize, 100), 1000)
        AppUtilities.IterationCount = Math.Min(Math.Max(AppUtilities.IterationCount, 3), 50)
        My.Forms.SettingsDialog2.ShowDialog()
    End Sub

    Private Sub TableExportFormMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TableExportFormMenuItem.Click
        My.Forms.TableExportForm.ShowDialog()
    End Sub

#End Region

End Class
