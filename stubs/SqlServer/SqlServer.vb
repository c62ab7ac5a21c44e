' Stand-in for the SQL Server database engine, which can't run here. It listens where the
' program's DatabaseServer setting points (this machine) and speaks just enough of the server's
' network protocol (TDS) to answer each login with the error that the database server is not on
' this machine, so that the program's own handling of a database error speaks at once.
Module SqlServer

    Const NotHere As String = "The database server is not on this machine."

    Sub Main(ByVal args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 1433)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("Listening on 127.0.0.1," & port)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Threading.ThreadPool.QueueUserWorkItem(AddressOf Serve, client)
        Loop
    End Sub

    ' One connection: the client's pre-login is answered (no encryption), its login refused.
    Sub Serve(ByVal state As Object)
        Using client As TcpClient = CType(state, TcpClient)
            Try
                Dim stream As NetworkStream = client.GetStream()
                Do
                    Dim packetType As Integer = ReadPacket(stream)
                    Select Case packetType
                        Case &H12 ' pre-login
                            WritePacket(stream, PreLoginResponse())
                        Case &H10 ' login
                            WritePacket(stream, LoginRefused())
                            Exit Do
                        Case Else
                            Exit Do
                    End Select
                Loop
            Catch ex As IOException
            End Try
        End Using
    End Sub

    ' Reads one whole message (its packets up to the last one) and returns its type, or -1.
    Function ReadPacket(ByVal stream As Stream) As Integer
        Dim packetType As Integer = -1
        Do
            Dim header(7) As Byte
            If Not ReadFully(stream, header, 8) Then Return -1
            packetType = header(0)
            Dim length As Integer = header(2) * 256 + header(3)
            Dim body(length - 9) As Byte
            If Not ReadFully(stream, body, length - 8) Then Return -1
            If (header(1) And 1) = 1 Then Return packetType
        Loop
    End Function

    Function ReadFully(ByVal stream As Stream, ByVal buffer As Byte(), ByVal count As Integer) As Boolean
        Dim done As Integer = 0
        Do While done < count
            Dim n As Integer = stream.Read(buffer, done, count - done)
            If n = 0 Then Return False
            done += n
        Loop
        Return True
    End Function

    ' A tabular-result packet (type 4) holding the whole reply.
    Sub WritePacket(ByVal stream As Stream, ByVal data As Byte())
        Dim packet As New MemoryStream()
        Dim length As Integer = data.Length + 8
        packet.Write(New Byte() {4, 1, CByte(length \ 256), CByte(length Mod 256), 0, 0, 1, 0}, 0, 8)
        packet.Write(data, 0, data.Length)
        stream.Write(packet.ToArray(), 0, CInt(packet.Length))
        stream.Flush()
    End Sub

    ' Options: version, and encryption "not supported"; then the terminator.
    Function PreLoginResponse() As Byte()
        Dim data As New MemoryStream()
        data.Write(New Byte() {0, 0, 11, 0, 6, 1, 0, 17, 0, 1, &HFF}, 0, 11)
        data.Write(New Byte() {11, 0, 0, 0, 0, 0}, 0, 6)
        data.WriteByte(2)
        Return data.ToArray()
    End Function

    ' An error token (login failed, severity 14) followed by a done token that marks the error.
    Function LoginRefused() As Byte()
        Dim text As Byte() = Encoding.Unicode.GetBytes(NotHere)
        Dim body As New MemoryStream()
        Dim w As New BinaryWriter(body)
        w.Write(18456)
        w.Write(CByte(1))
        w.Write(CByte(14))
        w.Write(CShort(NotHere.Length))
        w.Write(text)
        w.Write(CByte(0))
        w.Write(CByte(0))
        w.Write(0)
        Dim data As New MemoryStream()
        Dim d As New BinaryWriter(data)
        d.Write(CByte(&HAA))
        d.Write(CShort(body.Length))
        d.Write(body.ToArray())
        d.Write(CByte(&HFD))
        d.Write(CShort(2))
        d.Write(CShort(0))
        d.Write(0L)
        Return data.ToArray()
    End Function

End Module
