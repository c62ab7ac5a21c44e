' Checks that two files exist under the machine-wide application data folder, warning and
' recording the outcome in AppUtilities.LastErrorCode for later code.
Partial Module DatabaseInstaller

    ''' <summary>
    ''' Warns and sets LastErrorCode to 9 when a file is missing, and to 0 when both are present.
    ''' </summary>
    Sub CheckRequiredFiles()

        Dim firstFilePath As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + EnvironmentProbe.dgh(-353476134)

        If Not (System.IO.File.Exists(firstFilePath)) Then
            MsgBox(EnvironmentProbe.dgh(-353473601))
            AppUtilities.LastErrorCode = 9
        Else
            AppUtilities.LastErrorCode = 0
        End If

        Dim secondFilePath As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + EnvironmentProbe.dgh(-353473743)
        ' The ElseIf keeps a 9 set by the first check, so a present second file cannot clear that
        ' failure; the two checks must run in this order.
        If Not (System.IO.File.Exists(secondFilePath)) Then
            MsgBox(EnvironmentProbe.dgh(-353473601))
            AppUtilities.LastErrorCode = 9
        ElseIf AppUtilities.LastErrorCode <> 9 Then
            AppUtilities.LastErrorCode = 0
        End If

    End Sub

End Module
