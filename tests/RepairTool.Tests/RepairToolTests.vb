' The repair tool's three jobs, run as a user runs them: the built GalleFen.exe is started under
' Mono in the test's X display, its buttons and message boxes are clicked with xdotool, and each
' test checks what the job left behind: the LocalDB stand-in's instances, the registry value, the
' address handed to the browser stand-in.
Public Class RepairToolTests
    Implements IDisposable

    Private ReadOnly Root As String = FindRoot()
    Private ReadOnly Home As String = Path.Combine(Path.GetTempPath(), "repairtool-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Instances As String = Path.Combine(Home, ".local", "share", "Microsoft", "Microsoft SQL Server Local DB", "Instances")
    Private ReadOnly Shell As String = Path.Combine(FindRoot(), "stubs", "Browser", "bin", "shell")
    Private Tool As Process

    Private Shared Function FindRoot() As String
        Dim folder As String = Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)
        Do Until Directory.Exists(Path.Combine(folder, "stubs")) AndAlso Directory.Exists(Path.Combine(folder, "001_GalleFen"))
            folder = Path.GetDirectoryName(folder.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return folder
    End Function

    ' Starts the tool with its own home (LocalDB's instances) and registry, LocalDB on the PATH and
    ' the browser stand-in's folder as the working folder, as the README's start command does.
    Private Sub StartTool()
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(Root, "001_GalleFen", "src", "bin", "Release", "net48", "GalleFen.exe") & """")
        info.UseShellExecute = False
        info.WorkingDirectory = Shell
        info.EnvironmentVariables("HOME") = Home
        info.EnvironmentVariables("XDG_DATA_HOME") = Path.Combine(Home, ".local", "share")
        info.EnvironmentVariables("MONO_REGISTRY_PATH") = Path.Combine(Home, "registry")
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        info.EnvironmentVariables("PATH") = Path.Combine(Root, "stubs", "SqlLocalDB", "bin", "Release", "net48") & ":" & Environment.GetEnvironmentVariable("PATH")
        Tool = Process.Start(info)
        FindWindow("GALLEFEN Fix for SQL connection")
    End Sub

    Private Function XDoTool(ByVal arguments As String) As String
        Dim info As New ProcessStartInfo("xdotool", arguments)
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Using p As Process = Process.Start(info)
            Dim output As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return output.Trim()
        End Using
    End Function

    ' Waits for a visible window (a form, a button, a label) whose name fits the pattern.
    Private Function FindWindow(ByVal pattern As String) As String
        Dim limit As Date = Date.Now.AddSeconds(30)
        Do
            Dim found As String = XDoTool("search --onlyvisible --name """ & pattern & """")
            If found <> "" Then Return found.Split(ControlChars.Lf)(0)
            Assert.False(Tool.HasExited, "the tool ended before showing " & pattern)
            Threading.Thread.Sleep(200)
        Loop Until Date.Now > limit
        Throw New TimeoutException("no window " & pattern)
    End Function

    Private Sub Click(ByVal pattern As String)
        XDoTool("mousemove --window " & FindWindow(pattern) & " 5 5 click 1")
    End Sub

    ' Answers a message box with one of its buttons and waits until the box is gone.
    Private Sub Answer(ByVal button As String)
        Dim box As String = FindWindow("^" & button & "$")
        XDoTool("mousemove --window " & box & " 5 5 click 1")
        Dim limit As Date = Date.Now.AddSeconds(30)
        Do While Array.IndexOf(XDoTool("search --onlyvisible --name ""^" & button & "$""").Split(ControlChars.Lf), box) >= 0 AndAlso Date.Now < limit
            Threading.Thread.Sleep(200)
        Loop
    End Sub

    Private Sub WaitForEnd()
        Assert.True(Tool.WaitForExit(30000), "the tool did not end")
    End Sub

    Private Function Instance(ByVal name As String) As String
        Return Path.Combine(Instances, name)
    End Function

    ' An instance whose data files are gone: the stand-in's start fails for it.
    Private Sub DamagedInstance(ByVal errorLog As String)
        Directory.CreateDirectory(Instance("v11.0"))
        File.WriteAllText(Path.Combine(Instance("v11.0"), "error.log"), errorLog)
    End Sub

    Private Function RegistryValues() As String
        Dim file As String = Path.Combine(Home, "registry", "LocalMachine", "system", "currentcontrolset", "services", "stornvme", "parameters", "device", "values.xml")
        Return If(IO.File.Exists(file), IO.File.ReadAllText(file), "")
    End Function

    <Fact>
    Public Sub CheckConnectionRecreatesAndStartsTheInstance()
        StartTool()
        Click("^2- CHECK CONNECTION$")
        Answer("OK")          ' a new server instance has been created
        Answer("OK")          ' the connection is working now
        WaitForEnd()
        Assert.True(File.Exists(Path.Combine(Instance("v11.0"), "master.mdf")))
        Assert.Contains("ready for client connections", File.ReadAllText(Path.Combine(Instance("v11.0"), "error.log")))
    End Sub

    <Fact>
    Public Sub TestAndFixWritesTheSectorSizeKeyWhenTheLogTellsOfIt()
        DamagedInstance("Error: cannot open the file because it was originally formatted with sector size 4096")
        StartTool()
        Click("^1- TEST AND FIX$")
        Answer("Yes")         ' a new registry key must be added
        Answer("OK")          ' done: reboot
        Assert.Contains("ForcedPhysicalSectorSizeInBytes", RegistryValues())
        Assert.Contains("* 4095", RegistryValues())
    End Sub

    <Fact>
    Public Sub TestAndFixRecreatesTheInstanceWhenTheLogTellsOfAnotherError()
        DamagedInstance("Error: some other failure")
        StartTool()
        Click("^1- TEST AND FIX$")
        Answer("OK")          ' the damaged instance is deleted: click OK to continue
        Answer("OK")          ' a new server instance has been created
        Answer("OK")          ' the connection is working now
        WaitForEnd()
        Assert.True(File.Exists(Path.Combine(Instance("v11.0"), "master.mdf")))
        Assert.DoesNotContain("some other failure", File.ReadAllText(Path.Combine(Instance("v11.0"), "error.log")))
        Assert.Equal("", RegistryValues())
    End Sub

    <Fact>
    Public Sub TestAndFixLeavesAWorkingInstanceAsItIs()
        Directory.CreateDirectory(Instance("v11.0"))
        File.WriteAllBytes(Path.Combine(Instance("v11.0"), "master.mdf"), New Byte() {1})
        StartTool()
        Click("^1- TEST AND FIX$")
        Answer("OK")          ' the connection is working properly
        WaitForEnd()
        Assert.Equal(New Byte() {1}, File.ReadAllBytes(Path.Combine(Instance("v11.0"), "master.mdf")))
        Assert.Equal("", RegistryValues())
    End Sub

    <Fact>
    Public Sub HelpLinkHandsTheHelpPageToTheBrowser()
        Dim record As String = Path.Combine(Shell, "opened-addresses.txt")
        If File.Exists(record) Then File.Delete(record)
        StartTool()
        Click("^Click here")
        Dim limit As Date = Date.Now.AddSeconds(20)
        Do Until File.Exists(record) OrElse Date.Now > limit
            Threading.Thread.Sleep(200)
        Loop
        Assert.Equal("https://learn.microsoft.com/en-us/troubleshoot/sql/database-engine/database-file-operations/troubleshoot-os-4kb-disk-sector-size", File.ReadAllText(record).Trim())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Tool IsNot Nothing AndAlso Not Tool.HasExited Then Tool.Kill()
        If Directory.Exists(Home) Then Directory.Delete(Home, True)
    End Sub

End Class
