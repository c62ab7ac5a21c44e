' Stand-in for the system's web browser, which can't run here. Mono hands an address that a
' program opens through the shell to xdg-open; this program takes that name and only records
' each address it is given, one a line, in opened-addresses.txt beside itself.
Module Browser

    Function Main(ByVal args As String()) As Integer
        If args.Length = 0 Then Return 1
        File.AppendAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "opened-addresses.txt"), String.Join(" ", args) & vbLf)
        Return 0
    End Function

End Module
