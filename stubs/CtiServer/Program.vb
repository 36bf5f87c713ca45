' Stand-in for the telephone exchange's CTI server, written for running the client here.
' Usage: CtiServer.exe [port] [--version X] [--data file]
' It listens on 127.0.0.1 (port 7878 by default), serves each client on its own thread and reads
' lines "EXT TYPE field|field|..." from standard input, sending that message to the client
' logged in as EXT ("*" for every logged-in client), so a tester can play the exchange's events.
Option Strict Off
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Public Class Session
    Public Client As TcpClient
    Public Stream As NetworkStream
    Public U As User
    Public Alive As Boolean = True
    ''' <summary>The client's address, kept from the start: a closed socket no longer has one.</summary>
    Public Peer As String

    ''' <summary>Type, then each field followed by a tab, then CR (the client cuts at tab+CR).</summary>
    Public Sub Send(typ As String, ParamArray fields() As String)
        Dim f = fields.Select(Function(x) If(x, "").Replace(vbTab, " ")).ToArray()
        Dim b = Encoding.Default.GetBytes(typ & String.Join(vbTab, f) & vbTab & vbCr)
        Try
            Stream.Write(b, 0, b.Length)
        Catch ex As Exception
            Alive = False
        End Try
        If typ <> "TESC" Then Console.WriteLine("-> " & Who() & " " & typ & " " & String.Join("|", f))
    End Sub

    Public Function Who() As String
        Return If(U Is Nothing, "(" & Peer & ")", U.Ext)
    End Function

    Public Sub Run()
        Dim dec = Encoding.Default.GetDecoder()
        Dim buf(4095) As Byte, chars(4096) As Char
        Dim pending As New StringBuilder
        Try
            Do
                Dim n = Stream.Read(buf, 0, buf.Length)
                If n <= 0 Then Exit Do
                Dim cn = dec.GetChars(buf, 0, n, chars, 0)
                pending.Append(chars, 0, cn)
                Do
                    Dim s = pending.ToString, i = s.IndexOf(vbTab & vbCr)
                    If i < 0 Then Exit Do
                    pending.Remove(0, i + 2)
                    SyncLock Lk
                        Try
                            Handlers.Handle(Me, s.Substring(0, i))
                        Catch ex As Exception
                            Console.WriteLine("error on " & s.Substring(0, i) & ": " & ex.Message)
                        End Try
                    End SyncLock
                Loop
            Loop
        Catch ex As IOException
        End Try
        SyncLock Lk
            Alive = False
            Sessions.Remove(Me)
            Console.WriteLine("-- disconnected " & Who())
        End SyncLock
        Client.Close()
    End Sub
End Class

Public Module Program
    Public Sessions As New List(Of Session)

    ''' <summary>Sends a message to every client logged in as extension ext ("*": every one).</summary>
    Public Sub ToExt(ext As String, typ As String, ParamArray fields() As String)
        For Each s In Sessions.Where(Function(x) x.U IsNot Nothing AndAlso (ext = "*" OrElse x.U.Ext = ext)).ToList()
            s.Send(typ, fields)
        Next
    End Sub

    Sub Main(args() As String)
        Dim port = 7878, data As String = Nothing, i = 0
        While i < args.Length
            Select Case args(i)
                Case "--version" : i += 1 : Version = args(i)
                Case "--data" : i += 1 : data = args(i)
                Case Else : port = CInt(args(i))
            End Select
            i += 1
        End While
        If data Is Nothing Then
            data = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data.txt")
            If Not File.Exists(data) Then data = "data.txt"
        End If
        Load(data)
        Console.WriteLine("CTI stand-in: " & Users.Count & " users from " & data & ", version " & Version & ", port " & port)

        Dim con As New Thread(AddressOf ConsoleLoop) With {.IsBackground = True}
        con.Start()

        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Do
            Dim c = listener.AcceptTcpClient()
            Dim s As New Session With {.Client = c, .Stream = c.GetStream(), .Peer = c.Client.RemoteEndPoint.ToString}
            SyncLock Lk
                Sessions.Add(s)
            End SyncLock
            Console.WriteLine("-- connected " & s.Who())
            Dim t As New Thread(AddressOf s.Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub

    ''' <summary>"EXT TYPE field|field|..." sends one message; at end of input the server keeps going.</summary>
    Private Sub ConsoleLoop()
        Do
            Dim line = Console.In.ReadLine()
            If line Is Nothing Then Exit Do
            line = line.Trim
            If line = "" Then Continue Do
            Dim p = line.Split(New Char() {" "c}, 3)
            If p.Length < 2 OrElse p(1).Length <> 4 Then
                Console.WriteLine("usage: EXT TYPE field|field|...   e.g. 203 SAP2 7|1|600|777123456||2|Novak")
                Continue Do
            End If
            SyncLock Lk
                ToExt(p(0), p(1), If(p.Length > 2, p(2).Split("|"c), New String() {}))
            End SyncLock
        Loop
    End Sub
End Module
