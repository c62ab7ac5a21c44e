' The database server's stand-in (stubs/SqlServer), started once for all the tests on the port of
' this machine that the program's DatabaseServer setting (App.config) names. The program reads its
' settings from the started program's configuration, which in a test run is the runner's: the
' setting is handed on to the program's settings here.
Module DatabaseServer

    Private Server As Process

    Sub Start()
        If Server IsNot Nothing Then Return
        Dim tests As String = Reflection.Assembly.GetExecutingAssembly().Location
        Dim folder As String = Path.GetDirectoryName(tests)
        Do Until Directory.Exists(Path.Combine(folder, "stubs"))
            folder = Path.GetDirectoryName(folder.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Dim settings As Configuration.ClientSettingsSection = CType(Configuration.ConfigurationManager.OpenExeConfiguration(tests).GetSection("applicationSettings/My.MySettings"), Configuration.ClientSettingsSection)
        Dim address As String = settings.Settings.Get("DatabaseServer").Value.ValueXml.InnerText
        Global.My.MySettings.GetInstance()("DatabaseServer") = address
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(folder, "stubs", "SqlServer", "bin", "Release", "net48", "SqlServer.exe") & """ " & address.Split(","c)(1))
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Server = Process.Start(info)
        Server.StandardOutput.ReadLine()
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() If Not Server.HasExited Then Server.Kill()
    End Sub

End Module
