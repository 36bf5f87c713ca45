Imports System.Drawing
Imports DalsaRio

''' <summary>What these tests share: a step that waits for the program's answer, and the link's dot.</summary>
Friend Module Odpoved
    ''' <summary>
    ''' Runs the step on the program's thread and lets the program run (its timers, the server's
    ''' messages, its message boxes) until Az holds, or, without Az, until a modal window came;
    ''' returns the captions and texts of the modal windows, handled as Ui.Modal does.
    ''' </summary>
    Friend Function Klik(ByVal Krok As Action, Optional ByVal Az As Func(Of Boolean) = Nothing, Optional ByVal Obsluha As Action(Of Form) = Nothing) As String
        Dim Videno As Boolean
        Return Ui.Modal(Sub()
                            Krok()
                            Dim Konec As Date = Now.AddSeconds(15)
                            Do Until If(Az Is Nothing, Videno, Az()) OrElse Now > Konec
                                Application.DoEvents()
                                Threading.Thread.Sleep(10)
                            Loop
                        End Sub, Sub(f)
                                     Videno = True
                                     If Obsluha Is Nothing Then f.Close() Else Obsluha(f)
                                 End Sub)
    End Function

    ''' <summary>True while the status bar shows the link up (green dot NET_OK, red NET_Disconnect).</summary>
    Friend Function Zelena() As Boolean
        Dim Obraz As Bitmap = CType(Okno.ToolStripStatusStavServer.Image, Bitmap)
        Dim Barva As Color = Obraz.GetPixel(Obraz.Width \ 2, Obraz.Height \ 2)
        Return Barva.G > Barva.R
    End Function

    ''' <summary>Clicks Soubor → Přihlásit se and waits for the server's answer.</summary>
    Friend Function Prihlasit(Optional ByVal Obsluha As Action(Of Form) = Nothing) As String
        Return Klik(Sub() Okno.ToolStripMenuItem_Prihlasitse.PerformClick(),
                    Function() Okno.ToolStripMenuItem_Odhlasitse.Enabled OrElse Okno.ToolStripMenuItem_Prihlasitse.Enabled, Obsluha)
    End Function
End Module

Public Class PrihlaseniTests
    <Fact>
    Public Sub OdhlaseniAPrihlaseniDleUlozenehoJmena()
        Klient.Start()
        Ui.Run(Sub() Okno.ToolStripMenuItem_Odhlasitse.PerformClick())
        Ui.WaitFor(Function() Mpobocka = "", 10, "STOC")
        Ui.Run(Sub()
                   Assert.Equal(0, Okno.dt_Contacts.Rows.Count)
                   Assert.Equal(0, Okno.dt_History.Rows.Count)
                   Assert.True(Okno.ToolStripMenuItem_Prihlasitse.Enabled)
                   Assert.False(Okno.ToolStripMenuItem_Odhlasitse.Enabled Or Okno.HovorToolStripMenuItem.Enabled Or Okno.ToolStripMenuItem_ZmenitHeslo.Enabled)
                   RegSet("Logon", "svoboda", "PBXServer")
                   RegSet("Passwd", "heslo2", "PBXServer")
               End Sub)
        Assert.Equal("", Prihlasit())
        ' svoboda keeps an own book only: the central book may not be added to, no CALL module.
        Ui.WaitFor(Function() Okno.dt_Key.Rows(0)("Number").ToString = "201" AndAlso Okno.dt_History.Select("TelephoneNumber = '0257888999'").Length = 1, 10, "the key settings and history")
        Ui.Run(Sub()
                   Assert.Equal("202", Mpobocka)
                   Assert.True(Okno.ToolStripMenuItem_AddVlastni.Enabled And Okno.HovorToolStripMenuItem.Enabled)
                   Assert.False(Okno.ToolStripMenuItem_AddCentralni.Enabled Or Okno.ToolStripMenuItem_Call.Enabled)
                   Assert.Equal(1, Okno.dt_Contacts.Select("NamePhone = 'Daňový poradce'").Length)
                   Assert.Contains("202", Okno.UserDisplay.Pobocka)
               End Sub)
        Klient.Prihlas("novak", "heslo1")
    End Sub

    ''' <summary>
    ''' With no password stored the login dialog asks; an empty name sends nothing. A user with the
    ''' CALL module after one without it gets its tabs back (the queue's rows land in them).
    ''' </summary>
    <Fact>
    Public Sub DialogPrihlaseniPrazdneJmenoAModulCall()
        Klient.Start()
        Ui.Run(Sub() Okno.ToolStripMenuItem_Odhlasitse.PerformClick())
        Ui.WaitFor(Function() Mpobocka = "", 10, "STOC")
        Ui.Run(Sub() RegSet("Passwd", "", "PBXServer"))
        Dim Texty As String = Prihlasit(Sub(f)
                                            CType(f, frmLoginForm1).UsernameTextBox.Text = ""
                                            CType(f, frmLoginForm1).OK.PerformClick()
                                        End Sub)
        Assert.StartsWith("Přihlášení|", Texty)
        Ui.Run(Sub() Assert.True(Mpobocka = "" And Okno.ToolStripMenuItem_Prihlasitse.Enabled))
        Prihlasit(Sub(f)
                      CType(f, frmLoginForm1).UsernameTextBox.Text = "dvorak"
                      CType(f, frmLoginForm1).PasswordTextBox.Text = "heslo3"
                      CType(f, frmLoginForm1).OK.PerformClick()
                  End Sub)
        Ui.WaitFor(Function() Okno.dt_CallNA.Rows.Count = 3, 10, "the unanswered calls")
        Ui.Run(Sub()
                   Assert.Equal("203", Mpobocka)
                   Assert.True(Okno.ToolStripMenuItem_Call.Enabled And Okno.ToolStripMenuItem_AddCentralni.Enabled)
                   Assert.Equal(5, Okno.TabControl1.TabPages.Count)
               End Sub)
        Klient.Prihlas("novak", "heslo1")
        Ui.Run(Sub() Assert.Equal(3, Okno.TabControl1.TabPages.Count))
    End Sub

    ''' <summary>A wrong password, no server, and a server of another version: each leaves the user logged out.</summary>
    <Fact>
    Public Sub ChybnePrihlaseni()
        Klient.Start()
        Ui.Run(Sub() Okno.ToolStripMenuItem_Odhlasitse.PerformClick())
        Ui.WaitFor(Function() Mpobocka = "", 10, "STOC")
        Ui.Run(Sub() RegSet("Passwd", "spatne", "PBXServer"))
        Assert.Contains("chybné jméno nebo heslo", Prihlasit())
        Ui.Run(Sub() Assert.True(Mpobocka = "" And Okno.ToolStripMenuItem_Prihlasitse.Enabled And Zelena()))

        Klient.StopServer()
        Ui.WaitFor(Function() Not Zelena(), 10, "the red dot")
        Ui.Run(Sub() RegSet("Passwd", "heslo1", "PBXServer"))
        Assert.Contains(DalsaRio.My.Resources.Resource1.NET_Fail, Prihlasit())
        Dim Jina As Process = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CtiServer.exe") & """ " & Klient.Port & " --version 9.9.99") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Try
            Jina.StandardOutput.ReadLine()
            Dim Konec As Date = Now.AddSeconds(20)
            Do
                Try
                    Using Zkouska As New Net.Sockets.TcpClient("127.0.0.1", Klient.Port)
                    End Using
                    Exit Do
                Catch ex As Net.Sockets.SocketException When Now < Konec
                    Threading.Thread.Sleep(100)
                End Try
            Loop
            Assert.Contains("Nesouhlasí verze CTI Serveru (9.9.99)", Prihlasit())
            Ui.Run(Sub() Assert.True(Mpobocka = "" And Okno.ToolStripMenuItem_Prihlasitse.Enabled And Zelena()))
        Finally
            Jina.Kill()
            Jina.WaitForExit()
            Klient.StartServer()
        End Try
        Klient.Start()
        Ui.Run(Sub() Assert.True(Zelena()))
    End Sub
End Class

Public Class HesloTests
    ''' <summary>Nové heslo different from its confirmation sends nothing; a wrong old one is refused.</summary>
    <Fact>
    Public Sub ZmenaHesla()
        Klient.Start()
        Dim Zmen = Function(Stare As String, Nove As String, Potvrzeni As String) Klik(
            Sub()
                Okno.ToolStripMenuItem_ZmenitHeslo.PerformClick()
                With DalsaRio.My.MyProject.Forms.frmPasswdChange
                    .TextBox_OldPwd.Text = Stare
                    .TextBox_NewPwd.Text = Nove
                    .TextBox_NewPwdCornfirm.Text = Potvrzeni
                    .OK.PerformClick()
                End With
            End Sub)
        Assert.Contains(DalsaRio.My.Resources.Resource1.Password_New, Zmen("heslo1", "nove1", "nove2"))
        ' The dialog stays open for another try; its Storno closes it.
        Ui.Run(Sub()
                   Assert.True(DalsaRio.My.MyProject.Forms.frmPasswdChange.Visible)
                   DalsaRio.My.MyProject.Forms.frmPasswdChange.Cancel.PerformClick()
               End Sub)
        Assert.Contains("heslo nebylo změněno", Zmen("spatne", "nove1", "nove1"))
        Try
            Assert.Contains("heslo bylo změněno", Zmen("heslo1", "nove1", "nove1"))
        Finally
            Zmen("nove1", "heslo1", "heslo1")
        End Try
    End Sub
End Class

Public Class SpojeniTests
    ''' <summary>
    ''' TESS on every tick of TimerNETTest keeps the link while TESC answers. When the server stops
    ''' answering, the client logs out and, a minute after the last answer, connects and logs in
    ''' again, once the server is back. The minute of silence is made by moving the last answer back.
    ''' </summary>
    <Fact>
    Public Sub UdrzeniAObnoveniSpojeni()
        Klient.Start()
        ' An answer 30 s old is outside the reconnect window; the next TESC moves it to now.
        Ui.Run(Sub() TESTNET_LastTimeReceive = Now.AddSeconds(-30))
        Ui.WaitFor(Function() TESTNET_LastTimeReceive > Now.AddSeconds(-10), 15, "TESC")
        Ui.Run(Sub() Assert.True(Mpobocka = "201" And Zelena() And Okno.ToolStripMenuItem_Odhlasitse.Enabled))
        Dim Minuta As Action = Sub()
                                   Ui.Run(Sub()
                                              TESTNET_LastTimeSend = Now
                                              TESTNET_LastTimeReceive = Now.AddSeconds(-61)
                                          End Sub)
                               End Sub
        Klient.StopServer()
        Try
            Ui.WaitFor(Function() Not Zelena(), 10, "the red dot")
            Minuta()
            Ui.WaitFor(Function() Okno.ToolStripMenuItem_Prihlasitse.Enabled, 15, "the log-out")
            Ui.Run(Sub() Assert.True(Okno.Visible And Not Zelena() And Okno.dt_Contacts.Rows.Count = 0))
        Finally
            Klient.StartServer()
        End Try
        Minuta()
        Ui.WaitFor(Function() Okno.ToolStripMenuItem_Odhlasitse.Enabled AndAlso Zelena() AndAlso Okno.dt_Contacts.Rows.Count > 0, 15, "the new log-in")
    End Sub
End Class

Public Class IkonaTests
    ''' <summary>
    ''' The tray menu answers a ringing call and hangs it up; its items follow the line. With the
    ''' window hidden on the idle line (Minimalizuj, no taskbar button) Zobrazit brings it back.
    ''' </summary>
    <Fact>
    Public Sub MenuIkony()
        Klient.Start()
        Dim Okno1 As IntPtr
        Using Eva As New Telefon("svoboda", "heslo2")
            Ui.Run(Sub() Assert.False(Okno.ToolStripMenuItem_TryPrijmoutHovor.Enabled Or Okno.ToolStripMenuItem_TryOdmitnoutHovor.Enabled))
            Eva.Posli("DIAS201")
            Ui.WaitFor(Function() Okno.ToolStripMenuItem_TryPrijmoutHovor.Enabled, 10, "the ringing")
            Ui.Run(Sub() Okno.ToolStripMenuItem_TryPrijmoutHovor.PerformClick())
            Eva.Cekej("STAC2")
            Ui.WaitFor(Function() AktStavPobocky = 2, 10, "the talk")
            Okno1 = Ui.Get(Function() Okno.Handle)
            Ui.Run(Sub()
                       RegSet("Minimalizuj", "1", "Konstanty")
                       RegSet("ZobrLista", "0", "Konstanty")
                       Okno.ToolStripMenuItem_TryOdmitnoutHovor.PerformClick()
                   End Sub)
            Eva.Cekej("STAC3")
        End Using
        Try
            ' Hidden, the window is made anew without a taskbar button.
            Ui.WaitFor(Function() AktStavPobocky = 3 AndAlso Not Okno.Visible AndAlso (Not Okno.IsHandleCreated OrElse Okno.Handle <> Okno1), 10, "the window to hide")
            Assert.Equal("", Ui.Modal(Sub() Okno.ToolStripMenuItem_Zobrazit_HiPath_CTI_klienta.PerformClick()))
            Ui.Run(Sub() Assert.True(Okno.Visible And Okno.WindowState = FormWindowState.Normal And Zelena()))
        Finally
            Ui.Run(Sub()
                       RegDeleteKey("Minimalizuj", "Konstanty")
                       RegDeleteKey("ZobrLista", "Konstanty")
                       Okno.ToolStripMenuItem_Zobrazit_HiPath_CTI_klienta.PerformClick()
                   End Sub)
        End Try
    End Sub

    ''' <summary>
    ''' Ukončit closes the window, then End ends the process, which cannot run here. The closing
    ''' (ClosingFrm, as FormClosing runs it) is followed: it logs out, closes the link, keeps the view
    ''' settings and hides the icon; FormClosed then sets ExitAll = 1 and frmStart's timer ends.
    ''' </summary>
    <Fact>
    Public Sub UkonceniZavreOkno()
        Klient.Start()
        ' The line state, the login's first answer, is in once the books are.
        Ui.WaitFor(Function() Okno.dt_Contacts.Rows.Count > 0, 10, "the books")
        Try
            Ui.Run(Sub()
                       Okno.ToolStripMenuItem_Display.Checked = False
                       Okno.ClosingFrm()
                       Assert.False(Okno.ClientSock.Connected Or Okno.NotifyIcon1.Visible Or Okno.ToolStripMenuItem_Odhlasitse.Enabled)
                       Assert.Equal("0", RegGet("Display", "", "Zobrazeni"))
                       Assert.Equal(3, DalsaRio.My.MyProject.Forms.frmStart.ExitAll)
                   End Sub)
        Finally
            Ui.Run(Sub()
                       Okno.ToolStripMenuItem_Display.Checked = True
                       Okno.NotifyIcon1.Visible = True
                   End Sub)
            ' The closed link's last read ends on its own thread; it would close a link made before it.
            Threading.Thread.Sleep(500)
            Prihlasit()
        End Try
        Ui.Run(Sub() Assert.True(Okno.ToolStripMenuItem_Odhlasitse.Enabled And Zelena()))
    End Sub
End Class
