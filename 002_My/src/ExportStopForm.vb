Friend NotInheritable Class ExportStopForm

    Private _owner As MainForm3

    ''' <summary>
    ''' Shown modeless by MainForm3 while it writes its export files.
    ''' </summary>
    Public Sub New(ByVal owner As MainForm3)
        MyBase.New()
        InitializeComponent()
        _owner = owner
    End Sub

    ''' <summary>
    ''' MainForm3's export loop checks _isDirty at each record and, when it is set, closes this
    ''' window and stops without writing either file.
    ''' </summary>
    Private Sub StopButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StopButton.Click
        _owner._isDirty = True
    End Sub

End Class
