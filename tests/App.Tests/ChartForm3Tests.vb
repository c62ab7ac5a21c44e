' The multi-level results window (ChartForm3) and the chart window it and the other result forms
' open (ChartForm). ChartForm3 sets up its level when it loads. ChartForm is made through its Resize
' handler, which asks the database for the level's tables while InitializeComponent sizes the
' window: the database server is not on this machine, so making it is as far as a job of its goes
' here (ProgramRun).
Public Class ChartForm3Tests

    ' Forms › ChartForm3: the window opens. Its level 5 setup runs from its Load at level 5 only,
    ' not on each resize (InitializeComponent sizes the window while it is made).
    <Fact>
    Public Sub ChartForm3FromTheFormsMenuOpens()
        Dim failure As Exception = Nothing
        Dim shown As Boolean = False
        OnUiThread(Sub()
                       StartProgram()
                       failure = Record.Exception(Sub() Click(Global.My.MyProject.Forms.MainWindow.ChartForm3MenuItem))
                       shown = Application.OpenForms.OfType(Of ChartForm3)().Any(Function(f) f.Visible)
                   End Sub)
        Assert.True(failure Is Nothing, If(failure Is Nothing, "no error", failure.ToString()))
        Assert.True(shown)
        Assert.Empty(Failures)
    End Sub

    ' MainForm15 (Forms › MainForm15) opens ChartForm on a click in the first column of its
    ' co-occurrence grid, with the row's word, the other columns' names and the row's values set
    ' as below: the chart window counts the project's documents while it is made.
    <Fact>
    Public Sub ChartFormOpenedAsMainForm15OpensItReachesTheDatabase()
        Dim failure As Exception = Nothing
        OnUiThread(Sub()
                       StartProgram()
                       AppUtilities.Labels(7) = "CASA"
                       AppUtilities.Labels(12) = "TW_IN_CO"
                       AppUtilities.ConnectFailureCode = 0
                       AppUtilities.SearchTerms = New String(2) {}
                       AppUtilities.ColumnNames = New String(2) {}
                       AppUtilities.ColumnNames(1) = "MARE"
                       AppUtilities.SearchTerms(1) = "3"
                       AppUtilities.ConnectFailureCode = 1
                       failure = Record.Exception(Sub()
                                                      Dim myONE As New ChartForm
                                                      myONE.ShowDialog()
                                                  End Sub)
                   End Sub)
        Assert.True(ReachedDatabase(failure), If(failure Is Nothing, "no error", failure.ToString()))
    End Sub

End Class
