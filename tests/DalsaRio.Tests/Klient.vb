Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports DalsaRio

''' <summary>
''' One CTI server stand-in and one running client for the whole test run: the client starts as
''' the program does (frmStart opens the main window), with its settings pointing at the
''' stand-in on this machine.
''' </summary>
Friend Module Klient
    Friend Port As Integer
    Private Server As Process

    Friend ReadOnly Property Okno As frmClientDORMETOR
        Get
            Return DalsaRio.My.MyProject.Forms.frmClientDORMETOR
        End Get
    End Property

    Private Function VolnyPort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        VolnyPort = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
    End Function

    ''' <summary>Starts the stand-in, if it is not running, and waits until it listens.</summary>
    Friend Sub StartServer()
        If Server IsNot Nothing AndAlso Not Server.HasExited Then Exit Sub
        If Port = 0 Then Port = VolnyPort()
        Dim Adresar As String = AppDomain.CurrentDomain.BaseDirectory
        Server = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(Adresar, "CtiServer.exe") & """ " & Port) With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        AddHandler Server.OutputDataReceived, Sub(s, e) Debug.WriteLine(e.Data)
        Server.BeginOutputReadLine()
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() StopServer()
        Dim Konec As Date = Now.AddSeconds(20)
        Do
            Try
                Using c As New TcpClient("127.0.0.1", Port)
                End Using
                Exit Do
            Catch ex As SocketException
                If Now > Konec Then Throw
                Threading.Thread.Sleep(100)
            End Try
        Loop
    End Sub

    Friend Sub StopServer()
        If Server IsNot Nothing AndAlso Not Server.HasExited Then Server.Kill()
        If Server IsNot Nothing Then Server.WaitForExit()
    End Sub

    ''' <summary>Plays the exchange: sends a message to the client logged in as that extension.</summary>
    Friend Sub Ustredna(ByVal Radek As String)
        Server.StandardInput.WriteLine(Radek)
        Server.StandardInput.Flush()
    End Sub

    ''' <summary>
    ''' Starts the program against the stand-in, logging in as the given user, as a user's
    ''' stored settings would; it runs once, later calls only make sure the user is logged in.
    ''' </summary>
    Friend Sub Start(Optional ByVal Jmeno As String = "novak", Optional ByVal Heslo As String = "heslo1")
        StartServer()
        If Application.OpenForms.Count = 0 Then
            ' The test run's own registry (its run settings give it a home of its own) starts empty.
            Dim Registr As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), ".mono")
            If Registr.Contains("test-home") AndAlso IO.Directory.Exists(Registr) Then IO.Directory.Delete(Registr, True)
            RegSet("IP", "127.0.0.1", "PBXServer")
            RegSet("Port", Port.ToString, "PBXServer")
            RegSet("Logon", Jmeno, "PBXServer")
            RegSet("Passwd", Heslo, "PBXServer")
            Ui.Start()
            Ui.WaitFor(Function() Okno.Visible AndAlso Mpobocka <> "", 30, "the main window to log in")
        ElseIf Ui.Get(Function() LogonName) <> Jmeno OrElse Ui.Get(Function() Mpobocka) = "" Then
            Prihlas(Jmeno, Heslo)
        End If
    End Sub

    ''' <summary>Logs out, if logged in, and logs in through Soubor with a stored name and password.</summary>
    Friend Sub Prihlas(ByVal Jmeno As String, ByVal Heslo As String)
        If Ui.Get(Function() Mpobocka) <> "" Then
            Ui.Run(Sub() Okno.ToolStripMenuItem_Odhlasitse.PerformClick())
            Ui.WaitFor(Function() Mpobocka = "", 10, "the log-out")
        End If
        Ui.Run(Sub()
                   RegSet("Logon", Jmeno, "PBXServer")
                   RegSet("Passwd", Heslo, "PBXServer")
                   Okno.ToolStripMenuItem_Prihlasitse.PerformClick()
               End Sub)
        Ui.WaitFor(Function() Mpobocka <> "", 10, "the log-in of " & Jmeno)
    End Sub
End Module

''' <summary>A second telephone: a plain connection to the stand-in, logged in as another user.</summary>
Friend Class Telefon
    Implements IDisposable
    Private ReadOnly Spojeni As TcpClient
    Private ReadOnly Prijato As New StringBuilder

    Public Sub New(ByVal Jmeno As String, ByVal Heslo As String)
        Spojeni = New TcpClient("127.0.0.1", Klient.Port)
        Posli("LOGS" & Jmeno & vbTab & Heslo & vbTab & "0")
        Cekej("LOGC0" & vbTab)
    End Sub

    Public Sub Posli(ByVal Zprava As String)
        Dim b As Byte() = Encoding.Default.GetBytes(Zprava & vbTab & vbCr)
        Spojeni.GetStream().Write(b, 0, b.Length)
    End Sub

    ''' <summary>Waits until the server has sent a message that starts so; returns it.</summary>
    Public Function Cekej(ByVal Zacatek As String, Optional ByVal Sekund As Integer = 10) As String
        Dim Konec As Date = Now.AddSeconds(Sekund)
        Dim Buffer(4095) As Byte
        Do
            For Each Zprava As String In Prijato.ToString.Split(New String() {vbTab & vbCr}, StringSplitOptions.RemoveEmptyEntries)
                If Zprava.StartsWith(Zacatek) Then
                    Prijato.Remove(0, Prijato.ToString.IndexOf(Zprava) + Zprava.Length)
                    Return Zprava
                End If
            Next
            If Now > Konec Then Throw New TimeoutException("No " & Zacatek & " came; got: " & Prijato.ToString)
            If Spojeni.GetStream().DataAvailable Then
                Dim n As Integer = Spojeni.GetStream().Read(Buffer, 0, Buffer.Length)
                Prijato.Append(Encoding.Default.GetString(Buffer, 0, n))
            Else
                Threading.Thread.Sleep(20)
            End If
        Loop
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Spojeni.Close()
    End Sub
End Class
