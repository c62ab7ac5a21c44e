' Stand-in for the system's web browser, which can't run here. Mono 6.8 as built for Debian hands
' an address that a program opens through the shell (Process.Start(address)) to no browser: it only
' looks the address up as a program name in the working folder and on the PATH, and runs what it
' finds there. So this program is laid out under the addresses that the programs open (see
' Browser.vbproj) and, when run, records the address it was started under, one a line, in
' opened-addresses.txt in the working folder.
Module Browser

    Function Main(ByVal args As String()) As Integer
        Dim address As String = Environment.GetCommandLineArgs()(0)
        Dim folder As String = Environment.CurrentDirectory & Path.DirectorySeparatorChar
        If address.StartsWith(folder) Then address = address.Substring(folder.Length)
        If args.Length > 0 Then address = String.Join(" ", args)
        File.AppendAllText("opened-addresses.txt", address & vbLf)
        Return 0
    End Function

End Module
