' The multi-level results window (ChartForm3) and the chart window it and the other result forms
' open (ChartForm). ChartForm3 sets up its level when it loads. ChartForm builds, when it loads,
' the chart of the mode that its opener sets.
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
    ' as below: the window is made and shown without the database.
    <Fact>
    Public Sub ChartFormOpenedAsMainForm15Opens()
        Dim failure As Exception = Nothing
        Dim answers As New Answers()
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
                       answers.Other = Function(f As Form) TypeOf f Is ChartForm
                       answers.Keep.Add(Global.My.MyProject.Forms.MainWindow)
                       Dim answerer As Timer = StartAnswering(answers)
                       Try
                           failure = Record.Exception(Sub()
                                                          Dim myONE As New ChartForm
                                                          myONE.ShowDialog()
                                                      End Sub)
                       Finally
                           answerer.Dispose()
                       End Try
                   End Sub)
        Assert.True(failure Is Nothing, If(failure Is Nothing, "no error", failure.ToString()))
        Assert.Single(answers.Answered)
        Assert.Empty(answers.Shown)
        Assert.Empty(Failures)
    End Sub

    ' MainForm12 opens ChartForm on a click in its categories grid, with the row's category, the
    ' other columns' names and the row's values set as below: the window shows the bars of those
    ' values, and keeps them when it is resized.
    <Fact>
    Public Sub ChartFormOpenedAsMainForm12KeepsItsBarsOnResize()
        Dim failure As Exception = Nothing
        Dim answers As New Answers()
        Dim bars As New List(Of Boolean)
        OnUiThread(Sub()
                       StartProgram()
                       AppUtilities.Labels(7) = "cat1"
                       AppUtilities.Labels(12) = EnvironmentProbe.GetString(-354034566)
                       AppUtilities.SearchTerms = New String(2) {}
                       AppUtilities.ColumnNames = New String(2) {}
                       AppUtilities.ColumnNames(1) = "T1"
                       AppUtilities.SearchTerms(1) = "3"
                       AppUtilities.ConnectFailureCode = 1
                       answers.Other = Function(f As Form)
                                           Dim chart As ChartForm = TryCast(f, ChartForm)
                                           If chart Is Nothing Then Return False
                                           bars.Add(chart.TitledChart.Visible And Not chart.PepcoChart.Visible)
                                           chart.Width += 50
                                           bars.Add(chart.TitledChart.Visible And Not chart.PepcoChart.Visible)
                                           Return True
                                       End Function
                       answers.Keep.Add(Global.My.MyProject.Forms.MainWindow)
                       Dim answerer As Timer = StartAnswering(answers)
                       Try
                           failure = Record.Exception(Sub()
                                                          Dim carxxx As New ChartForm
                                                          carxxx.ShowDialog()
                                                      End Sub)
                       Finally
                           answerer.Dispose()
                       End Try
                   End Sub)
        Assert.True(failure Is Nothing, If(failure Is Nothing, "no error", failure.ToString()))
        Assert.Equal({True, True}, bars)
    End Sub

End Class
