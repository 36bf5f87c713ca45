Imports DalsaRio.Module1
Imports System.Net
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.IO


Public Class WinSockClient
    Friend Event Connection_Connected(ByVal Stav As Boolean)
    Friend Event Receive_Data(ByVal Velikost As Long)
    Friend Event Send_Data(ByVal Velikost As Long)
    Friend Event Connection_Close()
    Friend Event Connection_Closing()

    Private ASocket As Socket = Nothing
    Private Client As System.Net.Sockets.TcpClient
    Private ConnectedI As Boolean
    ''' <summary>
    ''' VB bounds are inclusive, so this buffer holds 1025 bytes, and each BeginRead asks for up to
    ''' 1025.
    ''' </summary>
    Private ReadBufferD(1024) As [Byte]
    Private ReadDataD As String = ""
    ''' <summary>Guards ReadDataD, which the read callback fills and GetData empties.</summary>
    Private ReadDataLock As New Object
    Private VysledekAsyncOperace As IAsyncResult

    '______________________________________________________________________________________
    ' ConnectSocket attempts to connect to a TCP/IP host/socket.
    ' param: Server: the name of the server
    ' param: Port: the port number (e.g. 80)
    ' param: TypOfProtocol: Stream/Datagram protocol?
    ' return: Socket object
    Private Function ConnectSocket(Server As String, Port As Integer, ByVal TypOfProtocol As ProtocolType) As Socket
        Dim hostEntry As IPHostEntry = Nothing
        Dim ConnectedSocket As Socket = Nothing

        'Get the IP Address of the Server we are trying to connect to
        hostEntry = System.Net.Dns.GetHostEntry(Server)

        ' Now we loop through the list of IP Addresses
        Dim hostAddr As IPAddress
        ' The addresses are tried in the order DNS returns them, and the first socket that reports
        ' Connected is returned.
        For Each hostAddr In hostEntry.AddressList
            ' we create an EndPoint Object to which we want to connect
            Dim endPoint As New IPEndPoint(hostAddr, Port)
            ' The socket type is always Stream, so TypOfProtocol must suit a stream socket, such
            ' as Tcp.
            Dim tmpSocket As New Socket(endPoint.AddressFamily, SocketType.Stream, TypOfProtocol)

            ' We let the OS handle the task of binding to a suitable local
            ' EndPoint
            tmpSocket.Connect(endPoint)

            ' We make sure that connection was successful
            If tmpSocket.Connected Then
                ConnectedSocket = tmpSocket
                Exit For
            End If
        Next hostAddr
        Return ConnectedSocket
    End Function

    Private Function SocketSendReceive(ByVal server As String, ByVal port As Integer) As String
        Dim encoding As System.Text.Encoding = System.Text.Encoding.ASCII
        Dim requestBytes As Byte() = Nothing
        Dim bytesRead As Integer = 0
        Dim receiveBytes As Byte() = New Byte(255) {}
        ' The blank line ends the header. "Connection: Close" makes the server close after
        ' replying, so Receive eventually returns 0.
        Dim request As String = "GET / HTTP/1.1" + ControlChars.Cr + ControlChars.Lf + "Host: " + server + ControlChars.Cr + ControlChars.Lf + "Connection: Close" + ControlChars.Cr + ControlChars.Lf + ControlChars.Cr + ControlChars.Lf
        requestBytes = encoding.GetBytes(request)
        Dim s As Socket = ConnectSocket(server, port, ProtocolType.Tcp)
        If s Is Nothing Then
            Return "Connection failed"
        End If
        ' Send request to the server.
        s.Send(requestBytes, requestBytes.Length, SocketFlags.None)
        ' Receive the server home page content.
        'Server returns the required HTML file in chuncks of 256 bytes.
        ' So it's required to check the response is complete.
        Dim page As String = "Default HTML page on " + server + ":" + ControlChars.Cr + ControlChars.Lf

        ' The following will block until te page is transmitted.
        Do
            ' Reads 256 bytes at a time as ASCII. The loop stops only when the server closes, with
            ' Receive returning 0.
            bytesRead = s.Receive(receiveBytes, receiveBytes.Length, SocketFlags.None)
            page = page + System.Text.Encoding.ASCII.GetString(receiveBytes, 0, bytesRead)

        Loop While (bytesRead > 0)

        Return page

    End Function

    ' This subroutine connects to TcpClient Server
    ' tady ma byt IP adresa pro TCP
    ' na serveru dát filer: RFC1918CLASSC
    Friend Function Connect(ByVal Server As String, ByVal Port As Integer) As Boolean
        Try
            Client = New System.Net.Sockets.TcpClient()
            Client.Connect(Server, Port)
            ' Initializes instance variables, gets the current state
            VysledekAsyncOperace = Client.GetStream().BeginRead(ReadBufferD, 0, ReadBufferD.Length, AddressOf CallBackRead, Client)
            'ReadBufferD.Length indicates how many bytes to read
            'AddressOf CallBackRead simply defines the subroutine which will be called when the Asynchronous read completes)
            'Client connecting state is added in case you want to create two way communication
            Connect = True
            ConnectedI = True
        Catch ex As Exception
            If Client IsNot Nothing Then
                ' Closing here releases a client whose Connect threw part way.
                Client.Close()
            End If
            ErrorFile("Chyba při navazování spojení se serveru CTI. " & Err.Erl & "," & Err.Source & " - Error: " & Err.Number & " - " & Err.Description & "(" & ex.Message.ToString & ");" & ex.StackTrace)
            Connect = False
            ConnectedI = False
        Finally
            ' This is raised in Finally, so it fires once per call with True on success or False
            ' after failure.
            RaiseEvent Connection_Connected(Connect)

        End Try
    End Function

    Friend Function DisConnect() As Boolean
        ' Raised before Close, so handlers still see the link open. ConnectedI is left as is, so
        ' Connected then follows Client.Connected.
        RaiseEvent Connection_Closing()
        Client.Close()
    End Function

    Private Sub CallBackRead(ByVal ar As IAsyncResult)
        Dim Comms As TcpClient = CType(ar.AsyncState, TcpClient)
        'Starts off by casting the state object back to TcpClient
        Dim ii As Integer
        ' This holds 2049 bytes and is allocated on every callback to drain data already waiting
        ' after the first chunk.
        Dim ReadTimeOutBuffer(2048) As [Byte]
        Try
            ' The callback runs on a thread-pool thread, so the events raised here also run there.
            ' Once ConnectedI is False, EndRead is skipped and no new read is started, which ends
            ' the read chain.
            If Not IsNothing(Comms) And ConnectedI Then
                ii = Comms.GetStream().EndRead(ar)
                'EndRead completes the read call, expects the IAsyncResult from the BeginRead call in Connect
                'Begin ReadTimeOutBuffer -------------------------------------------------------------------
                SyncLock ReadDataLock
                    ReadDataD = ReadDataD & System.Text.Encoding.Default.GetString(ReadBufferD, 0, ii)
                    ' loop over the network stream reading into our buffer while we have data.
                    While Comms.GetStream().DataAvailable
                        ii = Comms.GetStream().Read(ReadTimeOutBuffer, 0, ReadTimeOutBuffer.Length)
                        ReadDataD = ReadDataD & System.Text.Encoding.Default.GetString(ReadTimeOutBuffer, 0, ii)
                    End While
                End SyncLock
                'End ReadTimeOutBuffer -------------------------------------------------------------------
                RaiseEvent Receive_Data(ReadDataD.Length)
                ' ii is the count from the last read performed. Zero means the peer closed the
                ' stream. Any other value starts the next BeginRead, keeping one read outstanding.
                If ii = 0 Then
                    ConnectedI = False
                    Client.Close()
                    ErrorFile("Ukončení přenosu dat - přerušení spojení. Line number:" & Err.Erl & "," & Err.Source & " - Error: " & Err.Number & " - " & Err.Description)
                Else
                    Client.GetStream().BeginRead(ReadBufferD, 0, ReadBufferD.Length, AddressOf CallBackRead, Client)
                End If
            End If
        Catch ex As Exception
            ' A failed read (the peer reset the link) ends the connection as a closed stream does.
            ConnectedI = False
            Comms.Close()
            ErrorFile("Chyba při čtení dat ze serveru CTI. " & Err.Erl & "," & Err.Source & " - Error: " & Err.Number & " - " & Err.Description & "(" & ex.Message.ToString & ");" & ex.StackTrace)
        End Try
    End Sub

    ' This function sends data over a connected TcpClient
    Friend Function SendData(ByVal Data As String) As Integer
        ' zde posílá data které jsou na vstupu
        ' a masí se odeslat na gateku IPeček
        Dim WriteBuffer As Byte()
        Dim WriteBufferSize As Integer = 0
        WriteBuffer = System.Text.Encoding.Default.GetBytes(Data.ToCharArray())
        Try
            ' When not connected, nothing is written and Send_Data reports 0.
            If Connected Then
                Client.GetStream().Write(WriteBuffer, 0, WriteBuffer.Length)
                Client.GetStream().Flush()
                WriteBufferSize = WriteBuffer.Length

            End If
        Catch ex As Exception
            ErrorFile("Nemohu odeslat " & Data & " na server CTI.")
        Finally
            ' This always fires, carrying the bytes written, or 0 when nothing was sent or the
            ' write failed; the function returns the same count.
            SendData = WriteBufferSize
            RaiseEvent Send_Data(WriteBufferSize)
        End Try
    End Function

    'Tato procedura je zbytečná
    Friend Sub Close()
        ConnectedI = False
        Client.Close()
        ErrorFile("Spojení se serverem bylo ukončeno.")
        RaiseEvent Connection_Close()
    End Sub

    Friend ReadOnly Property Connected() As Boolean
        Get
            'Returns the state of the connection
            If (ConnectedI) Then
                ' TcpClient.Connected reflects the state at the last I/O operation, not a live
                ' check.
                Connected = Client.Connected
            Else
                Connected = False
            End If
        End Get
    End Property

    Friend Function GetData() As String
        ' Returns everything buffered so far and empties the buffer, so each received text is
        ' handed out once.
        SyncLock ReadDataLock
            GetData = ReadDataD
            ReadDataD = ""
        End SyncLock
    End Function

    Friend Function BytesReceived() As Integer
        ' This is a character count of decoded text, which can differ from the bytes received.
        BytesReceived = ReadDataD.Length
    End Function

    Private Function checkip(ByVal ip As String) As Boolean
        Try
            Dim s As String() = ip.Split(New Char() {"."c})
            Dim p As [Byte]() = New [Byte](3) {}
            For i As Integer = 0 To 3
                p(i) = [Byte].Parse(s(i))
            Next
            Return True
        Catch e As Exception
            Return False
        End Try
    End Function
End Class
