' Stand-in for Microsoft SQL Server Express LocalDB's command SqlLocalDB.exe, which can't run here.
' It keeps each instance as a folder under the local application data folder, where LocalDB keeps
' them, and answers info, create, delete and start the way the repair tool reads the answers.
' No server is started: an instance starts when its master.mdf is there, and fails otherwise,
' writing the failure to the instance's error.log.
Module SqlLocalDB

    ' The automatic instance of LocalDB 2012: info always names it, in this case.
    Const AutomaticInstance As String = "v11.0"

    Function Main(ByVal args As String()) As Integer
        If args.Length = 0 Then
            Console.WriteLine("Usage: SqlLocalDB info|create|delete|start [instance] [-s]")
            Return 1
        End If
        Dim name As String = If(args.Length > 1, args(1), "")
        If String.Equals(name, AutomaticInstance, StringComparison.OrdinalIgnoreCase) Then name = AutomaticInstance
        Select Case args(0).ToLowerInvariant()
            Case "info", "i"
                Console.WriteLine(AutomaticInstance)
                For Each folder As String In Directory.GetDirectories(InstancesFolder())
                    If Path.GetFileName(folder) <> AutomaticInstance Then Console.WriteLine(Path.GetFileName(folder))
                Next
                Return 0
            Case "create", "c"
                If Directory.Exists(InstanceFolder(name)) AndAlso name <> AutomaticInstance Then
                    Console.WriteLine("Creation of LocalDB instance """ & name & """ failed because of the following error:" & vbCrLf & "The specified LocalDB instance already exists.")
                    Return 1
                End If
                Directory.CreateDirectory(InstanceFolder(name))
                File.WriteAllBytes(Path.Combine(InstanceFolder(name), "master.mdf"), New Byte() {})
                Console.WriteLine("LocalDB instance """ & name & """ created with version 11.0.")
                If Array.IndexOf(args, "-s") > 1 Then Return Start(name)
                Return 0
            Case "delete", "d"
                If Not Directory.Exists(InstanceFolder(name)) Then
                    Console.WriteLine("Delete of LocalDB instance """ & name & """ failed because of the following error:" & vbCrLf & "The specified LocalDB instance does not exist.")
                    Return 1
                End If
                Directory.Delete(InstanceFolder(name), True)
                Console.WriteLine("LocalDB instance """ & name & """ deleted.")
                Return 0
            Case "start", "s"
                Return Start(name)
        End Select
        Console.WriteLine("Unknown command: " & args(0))
        Return 1
    End Function

    Function Start(ByVal name As String) As Integer
        Dim folder As String = InstanceFolder(name)
        If Not File.Exists(Path.Combine(folder, "master.mdf")) Then
            Dim reason As String = "Cannot open the master database file " & Path.Combine(folder, "master.mdf") & "."
            If Directory.Exists(folder) Then File.AppendAllText(Path.Combine(folder, "error.log"), Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & reason & vbCrLf)
            Console.WriteLine("Start of LocalDB instance """ & name & """ failed because of the following error:" & vbCrLf & reason)
            Return 1
        End If
        File.AppendAllText(Path.Combine(folder, "error.log"), Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & " SQL Server is now ready for client connections." & vbCrLf)
        Console.WriteLine("LocalDB instance """ & name & """ started.")
        Return 0
    End Function

    Function InstancesFolder() As String
        Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Microsoft", "Microsoft SQL Server Local DB", "Instances")
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    Function InstanceFolder(ByVal name As String) As String
        For Each folder As String In Directory.GetDirectories(InstancesFolder())
            If String.Equals(Path.GetFileName(folder), name, StringComparison.OrdinalIgnoreCase) Then Return folder
        Next
        Return Path.Combine(InstancesFolder(), name)
    End Function

End Module
