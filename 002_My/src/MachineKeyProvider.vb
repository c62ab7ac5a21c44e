Imports System.Management
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' The machine key shown as the licence code, and the licence token derived from it.
''' </summary>
Module MachineKeyProvider

    ''' <summary>
    ''' Reads the machine key: the named property (for example SerialNumber) of the computer's
    ''' base board, trimmed. Only the first board that gives a value counts; the key is empty when
    ''' none does. Where WMI can't be read (Mono has none), the key is what the system gives: the
    ''' board's serial number where it can be read, else the machine's id, trimmed.
    ''' </summary>
    Public Function vx(ByVal propertyName As String) As String
        Dim machineKey As String = String.Empty
        Try
            Dim mc As New ManagementClass("Win32_BaseBoard")
            Dim moc As ManagementObjectCollection = mc.GetInstances()
            For Each mo As ManagementObject In moc
                If machineKey = String.Empty And mo.Properties(propertyName).Value IsNot Nothing Then
                    machineKey = Trim(mo.Properties(propertyName).Value.ToString())
                End If
            Next
        Catch
            Try
                machineKey = IO.File.ReadAllText("/sys/class/dmi/id/board_serial").Trim()
            Catch
            End Try
            Try
                If machineKey = String.Empty Then machineKey = IO.File.ReadAllText("/etc/machine-id").Trim()
            Catch
            End Try
        End Try
        Return machineKey
    End Function

    Public Function ReadKey(ByVal propertyName As String) As String
        Return vx(propertyName)
    End Function

    ''' <summary>
    ''' Derives the licence token from a machine key: the SHA-256 of its UTF-8 bytes, written as
    ''' upper-case hexadecimal and cut to the 20 characters of a licence code.
    ''' </summary>
    Public Function vw(ByVal machineKey As String) As String
        Using sha As SHA256 = SHA256.Create()
            Dim hash As Byte() = sha.ComputeHash(Encoding.UTF8.GetBytes(machineKey))
            Return Left(BitConverter.ToString(hash).Replace("-", ""), 20)
        End Using
    End Function

    Public Function DeriveToken(ByVal machineKey As String) As String
        Return vw(machineKey)
    End Function

End Module
