Imports System.Runtime.InteropServices
Imports DalsaRio

''' <summary>
''' A start with switches is a process of its own, as a user runs it (mono DalsaRio.exe …), since it
''' ends the process. It gets a home of its own with a copy of the test run's settings, so its
''' requests under CMD stay apart from the running copy's.
''' </summary>
Public Class PrikazovaRadkaTests
    Private Shared Function Spust(ByVal Prepinace As String, Optional ByVal Kopirovat As Boolean = True, Optional ByVal Obal As String = "") As Process
        Dim Home As String = Environment.GetEnvironmentVariable("HOME"), Domov As String = IO.Path.Combine(Home, "spusteni")
        Dim Nastaveni As String = IO.Path.Combine(Home, ".mono/registry/CurrentUser/software/dralanix-soft/manager hipath client/pbxserver/values.xml")
        If Kopirovat Then
            ' An earlier start still running would take this one's request as the running copy.
            Ui.WaitFor(Function() Procesy.GetProcessesByName("DalsaRio").Length = 0, 30, "earlier starts to end")
            ' The copy is read from disk: the run's own settings must have reached it.
            Ui.WaitFor(Function() IO.File.Exists(Nastaveni) AndAlso IO.File.ReadAllText(Nastaveni).Contains(Klient.Port.ToString), 10, "the settings on disk")
            If IO.Directory.Exists(Domov) Then IO.Directory.Delete(Domov, True)
            For Each Soubor As String In IO.Directory.GetFiles(IO.Path.Combine(Home, ".mono"), "*", IO.SearchOption.AllDirectories)
                IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(Domov & Soubor.Substring(Home.Length)))
                IO.File.Copy(Soubor, Domov & Soubor.Substring(Home.Length))
            Next
        End If
        ' Obal: a program that runs mono in turn, as xvfb-run or timeout does, its command line naming DalsaRio.exe.
        Dim Program() As String = (Obal & " mono").Trim.Split(New Char() {" "c}, 2)
        Dim Start As New ProcessStartInfo(Program(0), If(Program.Length > 1, Program(1) & " ", "") & """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DalsaRio.exe") & """ " & Prepinace) With {.UseShellExecute = False, .WorkingDirectory = Domov}
        Start.EnvironmentVariables("HOME") = Domov
        Return Process.Start(Start)
    End Function

    ''' <summary>Waits until the copy started in the starts' home has logged in.</summary>
    Private Shared Sub CekejNaPrihlaseni()
        Dim Ladeni As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "spusteni/.mono/registry/CurrentUser/software/dralanix-soft/manager hipath client/debug/values.xml")
        ' Logged in, the running copy writes the time of each Timer_CMD tick over the copied one.
        Dim Tik As Func(Of String) = Function()
                                         Try
                                             Return Text.RegularExpressions.Regex.Match(IO.File.ReadAllText(Ladeni), "Timer_CMD""\s*type=""string"">([^<]*)").Groups(1).Value
                                         Catch ex As IO.IOException
                                             Return ""
                                         End Try
                                     End Function
        Dim Kopie As String = Tik()
        Ui.WaitFor(Function() Tik() <> Kopie AndAlso Tik() <> "", 30, "the running copy's log-in")
    End Sub

    Private Shared Sub Skonci(ByVal Kopie As Process)
        Try
            Assert.True(Kopie.WaitForExit(30000), "The start did not end.")
        Finally
            If Not Kopie.HasExited Then Kopie.Kill()
        End Try
    End Sub

    ''' <summary>-N and -P log in as that user (202), -I dials once logged in, -END ends after it.</summary>
    <Fact>
    Public Sub JmenoHesloVytoceniAKonec()
        Klient.Start()
        Using Petr As New Telefon("dvorak", "heslo3")
            Dim Kopie As Process = Spust("-N svoboda -P heslo2 -I 203 -END")
            Try
                Assert.Contains("(202)", Petr.Cekej("DISC", 30))
            Finally
                Skonci(Kopie)
                Petr.Posli("CLRS")
            End Try
        End Using
    End Sub

    ''' <summary>-H hangs up the user's call, -F type number sets call forwarding (type 1: kind 10, receive 2).</summary>
    <Fact>
    Public Sub ZaveseniAPresmerovani()
        Klient.Start()
        Using Eva As New Telefon("svoboda", "heslo2"), Petr As New Telefon("dvorak", "heslo3")
            Eva.Posli("DIAS203")
            Petr.Cekej("STAC1")
            Skonci(Spust("-N svoboda -P heslo2 -H -F 1 777 -END"))
            Petr.Cekej("STAC3")
            Try
                Eva.Posli("POV1")
                Assert.Contains(Chr(11) & "777" & Chr(11), Eva.Cekej("POV2"))
            Finally
                Eva.Posli("POR10" & vbTab & "10" & vbTab & "2" & vbTab)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' A wrong password on the command line shows its message and waits, not logged in, with no other
    ''' box: -END hides the window while it is set up, on which Mono would set it up twice ("Error").
    ''' </summary>
    <Fact>
    Public Sub ChybneHeslo()
        Klient.Start()
        Dim Kopie As Process = Spust("-N svoboda -P spatne -I 203 -END")
        Try
            Dim Zprava As IntPtr = XOkna.Najdi("Chybné přihlášení", 30)
            Assert.NotEqual(IntPtr.Zero, Zprava)
            Assert.Equal(IntPtr.Zero, XOkna.Najdi("Error", 0))
            XOkna.Zavri(Zprava)
        Finally
            Kopie.Kill()
        End Try
    End Sub

    ''' <summary>/? shows the help box and, once it is closed, ends without connecting.</summary>
    <Fact>
    Public Sub Napoveda()
        Klient.Start()
        Dim Kopie As Process = Spust("/?")
        Try
            Dim Napoveda As IntPtr = XOkna.Najdi(DalsaRio.My.Resources.Resource1.Cmd_MsgboxTitle, 30)
            Assert.NotEqual(IntPtr.Zero, Napoveda)
            XOkna.Zavri(Napoveda)
        Finally
            Skonci(Kopie)
        End Try
    End Sub

    ''' <summary>
    ''' A start through a wrapper that names the program (timeout, as xvfb-run) runs; a second start
    ''' without -R hands its request to it and ends; the running copy dials.
    ''' </summary>
    <Fact>
    Public Sub DruheSpusteniPredaPozadavek()
        Klient.Start()
        Using Eva As New Telefon("svoboda", "heslo2")
            Dim Bezici As Process = Spust("", Obal:="timeout 300")
            Try
                CekejNaPrihlaseni()
                Skonci(Spust("-I 202", False))
                Assert.Contains("(201)", Eva.Cekej("DISC", 30))
            Finally
                Eva.Posli("CLRS")
                For Each Kopie As Process In Procesy.GetProcessesByName("DalsaRio")
                    Kopie.Kill()
                    Kopie.WaitForExit()
                Next
                Bezici.WaitForExit()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' A plain start with an End request left under CMD logs in with its one main window hidden (under
    ''' Mono it left a second, dead one); a second start shows that window.
    ''' </summary>
    <Fact>
    Public Sub ZbylyKonecSkryjeJedineOkno()
        Klient.Start()
        Dim Okna As Integer = XOkna.Zobrazenych("DalsaRio")
        Dim Bezici As Process
        ' The start copies the run's settings from disk, where Mono writes them a little later.
        Ui.Run(Sub() RegSet("End", "1", "CMD"))
        Try
            Ui.WaitFor(Function() IO.File.ReadAllText(IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), ".mono/registry/CurrentUser/software/dralanix-soft/manager hipath client/cmd/values.xml")).Contains("""End"""), 10, "End on disk")
            Bezici = Spust("")
        Finally
            Ui.Run(Sub() RegDeleteKey("End", "CMD"))
        End Try
        Try
            CekejNaPrihlaseni()
            Assert.Equal(Okna, XOkna.Zobrazenych("DalsaRio"))
            Skonci(Spust("", False))
            Ui.WaitFor(Function() XOkna.Zobrazenych("DalsaRio") = Okna + 1, 10, "the window shown")
        Finally
            Bezici.Kill()
            Bezici.WaitForExit()
        End Try
    End Sub
End Class

''' <summary>A user's hand on another process's window: finds it by its title, closes it (WM_DELETE_WINDOW).</summary>
Friend Module XOkna
    <StructLayout(LayoutKind.Sequential, Size:=192)>
    Private Structure XClientMessageEvent
        Dim Typ As Integer, Serial As IntPtr, Odeslana As Integer, Displej As IntPtr, Okno As IntPtr, Zprava As IntPtr, Format As Integer, Data0 As IntPtr
    End Structure
    Private Declare Function XOpenDisplay Lib "libX11.so.6" (ByVal Nazev As IntPtr) As IntPtr
    Private Declare Function XCloseDisplay Lib "libX11.so.6" (ByVal d As IntPtr) As Integer
    Private Declare Function XDefaultRootWindow Lib "libX11.so.6" (ByVal d As IntPtr) As IntPtr
    Private Declare Function XQueryTree Lib "libX11.so.6" (ByVal d As IntPtr, ByVal w As IntPtr, ByRef Koren As IntPtr, ByRef Rodic As IntPtr, ByRef Deti As IntPtr, ByRef Pocet As Integer) As Integer
    Private Declare Function XFetchName Lib "libX11.so.6" (ByVal d As IntPtr, ByVal w As IntPtr, ByRef Nazev As IntPtr) As Integer
    Private Declare Function XInternAtom Lib "libX11.so.6" (ByVal d As IntPtr, ByVal Nazev As String, ByVal Existujici As Boolean) As IntPtr
    Private Declare Function XSendEvent Lib "libX11.so.6" (ByVal d As IntPtr, ByVal w As IntPtr, ByVal Sirit As Boolean, ByVal Maska As IntPtr, ByRef Udalost As XClientMessageEvent) As Integer
    Private Declare Function XGetWindowAttributes Lib "libX11.so.6" (ByVal d As IntPtr, ByVal w As IntPtr, ByVal Atributy As Byte()) As Integer

    ''' <summary>The top-level windows with this title.</summary>
    Private Function Okna(ByVal d As IntPtr, ByVal Titulek As String) As List(Of IntPtr)
        Dim Koren, Rodic, Deti, Nazev As IntPtr, Pocet As Integer, Nalezena As New List(Of IntPtr)
        XQueryTree(d, XDefaultRootWindow(d), Koren, Rodic, Deti, Pocet)
        For i As Integer = 0 To Pocet - 1
            Dim w As IntPtr = Marshal.ReadIntPtr(Deti, i * IntPtr.Size)
            If XFetchName(d, w, Nazev) <> 0 AndAlso Marshal.PtrToStringAnsi(Nazev) = Titulek Then Nalezena.Add(w)
        Next
        Return Nalezena
    End Function

    ''' <summary>How many top-level windows with this title are on the screen.</summary>
    Friend Function Zobrazenych(ByVal Titulek As String) As Integer
        Dim d As IntPtr = XOpenDisplay(IntPtr.Zero)
        Try
            ' map_state of XWindowAttributes (136 bytes on 64 bits) stands at byte 92; 2 is viewable.
            Return Okna(d, Titulek).Where(Function(w)
                                              Dim Atributy(135) As Byte
                                              XGetWindowAttributes(d, w, Atributy)
                                              Return BitConverter.ToInt32(Atributy, 92) = 2
                                          End Function).Count
        Finally
            XCloseDisplay(d)
        End Try
    End Function

    ''' <summary>Waits until a top-level window has this title; returns it, or Zero when none came.</summary>
    Friend Function Najdi(ByVal Titulek As String, ByVal Sekund As Integer) As IntPtr
        Dim d As IntPtr = XOpenDisplay(IntPtr.Zero), Konec As Date = Now.AddSeconds(Sekund)
        Try
            Do
                Dim Nalezena As List(Of IntPtr) = Okna(d, Titulek)
                If Nalezena.Count > 0 Then Return Nalezena(0)
                Threading.Thread.Sleep(200)
            Loop Until Now > Konec
            Return IntPtr.Zero
        Finally
            XCloseDisplay(d)
        End Try
    End Function

    Friend Sub Zavri(ByVal w As IntPtr)
        Dim d As IntPtr = XOpenDisplay(IntPtr.Zero)
        Dim Udalost As New XClientMessageEvent With {.Typ = 33, .Okno = w, .Format = 32,
            .Zprava = XInternAtom(d, "WM_PROTOCOLS", False), .Data0 = XInternAtom(d, "WM_DELETE_WINDOW", False)}
        XSendEvent(d, w, False, IntPtr.Zero, Udalost)
        XCloseDisplay(d)
    End Sub
End Module
