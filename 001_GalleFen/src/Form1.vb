Imports System.IO
Imports Microsoft.Win32
Imports System.Security
Imports System.Security.Permissions
Imports System.Security.Principal

''' <summary>
''' Repair form for the LocalDB instance v11.0. Every failure path calls End, which stops the whole
''' process at once without the usual form closing, so nothing after a failed check ever runs.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Checks admin rights, write access, presence of v11.0 and whether it starts. If it does not
    ''' start, AddKey decides between the registry change and recreating the instance.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim isAdmin As Boolean = False
        Try
            Dim identity As WindowsIdentity = WindowsIdentity.GetCurrent()
            Dim principal As New WindowsPrincipal(identity)
            isAdmin = principal.IsInRole(WindowsBuiltInRole.Administrator)
        Catch ex As Exception
            MsgBox("An error occurred: " & ex.Message)
            End
        End Try
        If isAdmin Then
        Else
            MsgBox("You must run this app as administrator.")
            End
        End If

        Dim appDataFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)

        Dim masterMdf As String = appDataFolder + "\Microsoft\Microsoft SQL Server Local DB\Instances\v11.0" & "\master.mdf"


        ' Define the path to the target folder.
        Dim targetFolder As String = appDataFolder + "\Microsoft\Microsoft SQL Server Local DB\Instances\v11.0"

        ' Create a new PermissionSet object and add a FileIOPermission object for testing write access.
        Dim permissionSet As New PermissionSet(PermissionState.None)
        Dim fileIOPermission As New FileIOPermission(FileIOPermissionAccess.Write, targetFolder)
        permissionSet.AddPermission(fileIOPermission)

        ' Check if the permission set is a subset of the app domain's permission set. In full trust
        ' it always is, so a file is also made in the folder, and removed when it is closed.
        Dim canWrite As Boolean = permissionSet.IsSubsetOf(AppDomain.CurrentDomain.PermissionSet)
        If canWrite AndAlso Directory.Exists(targetFolder) Then
            Try
                Using probe As New FileStream(targetFolder & "\" & Path.GetRandomFileName(), FileMode.CreateNew, FileAccess.Write, FileShare.None, 1, FileOptions.DeleteOnClose)
                End Using
            Catch ex As UnauthorizedAccessException
                canWrite = False
            Catch ex As IOException
                ' Any other failure to make the file is not a missing right; the steps below go on.
            End Try
        End If
        If Not canWrite Then
            MsgBox("You don't have write permissions on" & vbCrLf & targetFolder & vbCrLf & vbCrLf & "GALLEFEN will be closed." & vbCrLf & vbCrLf & "Please contact support@vendor.example")
            End
        End If

        'Chech that the SQL Server LocalDB is installed
        Dim processLDB As New Process()
        processLDB.StartInfo.FileName = "SqlLocalDB.exe"
        processLDB.StartInfo.Arguments = "info"
        processLDB.StartInfo.UseShellExecute = False
        processLDB.StartInfo.RedirectStandardOutput = True
        ' RedirectStandardOutput only works with UseShellExecute set to False. ReadToEnd then
        ' blocks until the tool closes its output, so the steps run one after another without
        ' WaitForExit.
        processLDB.Start()

        ' Read the output of the process.
        Dim outputLDB As String = processLDB.StandardOutput.ReadToEnd()

        ' Check that v11.0 is in the list of LocalDB instances.
        Dim searchTextLDB As String = "v11.0"
        ' This is a plain substring test, so any line of the info output that contains v11.0
        ' counts as present.
        If Not outputLDB.Contains(searchTextLDB) Then
            MsgBox("SQL Server 2012 Express LocalDB not installed on this computer." & vbCrLf & vbCrLf & "Please contact support@vendor.example")
            End
        End If


        Dim processTestSQL As New Process()
        processTestSQL.StartInfo.FileName = "SqlLocalDB.exe"
        processTestSQL.StartInfo.Arguments = "start V11.0"
        processTestSQL.StartInfo.UseShellExecute = False
        processTestSQL.StartInfo.RedirectStandardOutput = True
        processTestSQL.Start()

        ' Read the output of the process.
        outputLDB = processTestSQL.StandardOutput.ReadToEnd()

        ' Check if V11.0 is started
        searchTextLDB = "started"
        ' Success is only a case-sensitive match of "started" in stdout. Any other output,
        ' including an empty one, goes to AddKey.
        If outputLDB.Contains(searchTextLDB) Then
            MsgBox("Your SQL connection is working properly" & vbCrLf & vbCrLf & "Exit from this app and run GALLEFEN")
            End
        Else
            AddKey()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Recreates v11.0: delete, then create, then start. Only the output of the final start decides
    ''' success.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim isAdmin As Boolean = False
        ' Repeats the admin check because this handler is also called directly from AddKey.
        Try
            ' Check if current user is running under the Administrators group
            Dim identity As WindowsIdentity = WindowsIdentity.GetCurrent()
            Dim principal As New WindowsPrincipal(identity)
            isAdmin = principal.IsInRole(WindowsBuiltInRole.Administrator)
        Catch ex As Exception
            MsgBox("An error occurred: " & ex.Message)
            End
        End Try

        If isAdmin Then
        Else
            MsgBox("You must run this app as administrator.")
            End
        End If


        'Chech that the SQL Server LocalDB is installed
        Dim processLDB As New Process()
        processLDB.StartInfo.FileName = "SqlLocalDB.exe"
        processLDB.StartInfo.Arguments = "info"
        processLDB.StartInfo.UseShellExecute = False
        processLDB.StartInfo.RedirectStandardOutput = True
        processLDB.Start()

        ' Read the output of the process.
        Dim outputLDB As String = processLDB.StandardOutput.ReadToEnd()

        ' Check that v11.0 is in the list of LocalDB instances.
        Dim searchTextLDB As String = "v11.0"
        If Not outputLDB.Contains(searchTextLDB) Then
            MsgBox("SQL Server 2012 Express LocalDB not installed on this computer." & vbCrLf & vbCrLf & "Please contact support@vendor.example")
            End
        End If


        'Delete the current SQL service instance if existing
        Dim processSQL As New Process()
        processSQL.StartInfo.FileName = "SqlLocalDB.exe"
        processSQL.StartInfo.Arguments = "delete V11.0"
        processSQL.StartInfo.UseShellExecute = False
        processSQL.StartInfo.RedirectStandardOutput = True
        processSQL.Start()

        ' Read the output of the process.
        Dim output As String = processSQL.StandardOutput.ReadToEnd()

        ' Check for a success message in the output.
        Dim searchText As String = "deleted"
        ' The delete output is not required to match. A missing instance still goes on to the
        ' create step.
        If output.Contains(searchText) Then
            MessageBox.Show("Clik OK to continue.")
        End If

        'Create a fresh, shared SQL instance
        Dim processCreateSQL As New Process()
        processCreateSQL.StartInfo.FileName = "SqlLocalDB.exe"
        processCreateSQL.StartInfo.Arguments = "create V11.0 -s"
        processCreateSQL.StartInfo.UseShellExecute = False
        processCreateSQL.StartInfo.RedirectStandardOutput = True
        processCreateSQL.Start()

        ' Read the output of the process.
        output = processCreateSQL.StandardOutput.ReadToEnd()

        ' Check for a success message in the output.
        searchText = "created"
        If output.Contains(searchText) Then
            MessageBox.Show("A new server instance has been created.")
        End If


        'Start the SQL service instance
        Dim processTestSQL As New Process()
        processTestSQL.StartInfo.FileName = "SqlLocalDB.exe"
        processTestSQL.StartInfo.Arguments = "start V11.0"
        processTestSQL.StartInfo.UseShellExecute = False
        processTestSQL.StartInfo.RedirectStandardOutput = True
        processTestSQL.Start()

        ' Read the output of the process.
        output = processTestSQL.StandardOutput.ReadToEnd()

        ' Check if V11.0 is started
        searchText = "started"
        If output.Contains(searchText) Then
            MessageBox.Show("Your server connection is working now." & vbCrLf & vbCrLf & "Close this app and run GALLEFEN.")
            End
        Else
            ' The processes failed. Inform the user and exit the application.
            MessageBox.Show("SQL Server process failed to start." & vbCrLf & vbCrLf & "Please repeat Step <2>")
            End
        End If

    End Sub

    ''' <summary>
    ''' Registry path for the sector-size case. Opening HKLM for writing needs the admin rights that
    ''' Button2_Click checks first. If ForcedPhysicalSectorSizeInBytes already exists, nothing is
    ''' changed and no message is shown.
    ''' </summary>
    Private Sub AddKey()
        Dim OptionChosen As Boolean = False
        Dim AccessRegistry As RegistryKey = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Services\stornvme\Parameters\Device", True)

        Try
            If AccessRegistry IsNot Nothing AndAlso AccessRegistry.GetValue("ForcedPhysicalSectorSizeInBytes") IsNot Nothing Then
            Else
                Dim appDataFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)

                Dim newDBv11 As String = appDataFolder & "\Microsoft\Microsoft SQL Server Local DB\Instances\v11.0"
                Dim existingLogFile As String = newDBv11 & "\error.log"

                Dim fileExists As Boolean = File.Exists(existingLogFile)

                ' If error.log is missing, LocalDB is treated as not installed. If it exists but
                ' lacks the sector-size text, the instance is recreated instead of touching the
                ' registry.
                If fileExists Then
                    Dim fileContents As String = File.ReadAllText(existingLogFile)
                    Dim searchText As String = "because it was originally formatted with sector size"
                    If fileContents.Contains(searchText) Then
                        OptionChosen = True
                    Else
                        OptionChosen = False
                    End If
                Else
                    MsgBox("SQL Server 2012 Express LocalDB not installed on this computer." & vbCrLf & vbCrLf & "Please contact support@vendor.example")
                    End
                End If


                If OptionChosen = False Then
                    ' Falls through to the Step 2 handler, which ends the process on every path it
                    ' has, so Exit Sub is only reached if that changes.
                    Button3_Click(Me, New EventArgs())

                    Exit Sub
                End If

                Dim message As String = "In order to fix a compatibility issue of your hard disk"
                Dim result As DialogResult = MessageBox.Show(message & vbCrLf & "a new registry key must be added." & vbCrLf & "Do you want to continue?", "GALLEFEN", MessageBoxButtons.YesNo)

                If result = DialogResult.No Then
                    End
                    Exit Sub
                End If
                ' CreateSubKey opens the key, or creates it if missing. The key opened at 188 may
                ' be Nothing, so it cannot be reused here.
                If AccessRegistry IsNot Nothing Then AccessRegistry.Close()
                AccessRegistry = Registry.LocalMachine.CreateSubKey("SYSTEM\CurrentControlSet\Services\stornvme\Parameters\Device")
                ' Written as a multi-string value with a single entry. It takes effect only after
                ' a reboot, as the message at 232 says.
                AccessRegistry.SetValue("ForcedPhysicalSectorSizeInBytes", New String() {"* 4095"}, RegistryValueKind.MultiString)
                AccessRegistry.Close()
                ' Reopened read-only to confirm the value was actually stored before the reboot
                ' prompt.
                AccessRegistry = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Services\stornvme\Parameters\Device")
                If AccessRegistry.GetValue("ForcedPhysicalSectorSizeInBytes") IsNot Nothing Then
                    MsgBox("Done. Please reboot your computer for these changes to take effect." & vbCrLf & vbCrLf & "Then re-run this app an click <Check Connection>")
                End If
                AccessRegistry.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            If AccessRegistry IsNot Nothing Then AccessRegistry.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The URL opens through the shell in the default browser.
    ''' </summary>
    Private Sub Label1_Click(sender As System.Object, e As System.EventArgs) Handles Label1.Click
        Process.Start("https://learn.microsoft.com/en-us/troubleshoot/sql/database-engine/database-file-operations/troubleshoot-os-4kb-disk-sector-size")
    End Sub
End Class
