Imports System.Reflection
Imports DalsaRio

''' <summary>The line as the program shows it, and the ways a user reaches it.</summary>
Public MustInherit Class HovorovyTest
    Private Const Vsechno As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    Friend Shared Sub CekejStav(ByVal Stav As Integer)
        Ui.WaitFor(Function() AktStavPobocky = Stav, 10, "line state " & Stav)
    End Sub

    Friend Shared Function Stav() As String
        Return Ui.Get(Function() Okno.ToolStripStatusTelefon.Text)
    End Function

    ''' <summary>The call buttons and Hovor items that are enabled, in menu order.</summary>
    Friend Shared Function Povoleno() As String
        Return Ui.Get(Function() String.Join(",", New ToolStripItem() {Okno.ToolStripMenuItem_OdchoziHovor, Okno.ToolStripMenuItem_PrijmoutHovor,
            Okno.ToolStripMenuItem_OdmitnoutHovor, Okno.ToolStripMenuItem_OkamzitePredaniHovoru, Okno.ToolStripMenuItem_PridrzetHovor,
            Okno.ToolStripMenuItem_ZpetKcekajicimuHovoru, Okno.ToolStripMenuItem_PredatHovor, Okno.ToolStripMenuItem_Stridani,
            Okno.ToolStripMenuItem_Konference, Okno.ToolStripMenuItem_VolaniZpet}.Where(Function(p) p.Enabled).Select(Function(p) p.Name.Substring(18))) &
            If(Okno.MyButton_Zeleny.Enabled, " green", "") & If(Okno.MyButton_Cerveny.Enabled, " red", ""))
    End Function

    Friend Shared Sub CekejPovoleno(ByVal Ocekavane As String)
        Ui.WaitFor(Function() Povoleno() = Ocekavane, 10, Ocekavane)
    End Sub

    ''' <summary>
    ''' Runs a step in the language the program's own thread runs in (Ui.Run carries the test
    ''' thread's culture into the step).
    ''' </summary>
    Friend Shared Sub VProgramu(ByVal Krok As Action)
        Ui.Run(Sub()
                   Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(RegGet("Language", "cs-CZ", "Konstanty"))
                   Krok()
               End Sub)
    End Sub

    ''' <summary>Calls a control's protected On... method, as its window does for a key or the mouse.</summary>
    Friend Shared Sub Vyvolej(ByVal Ovladac As Object, ByVal Metoda As String, ByVal e As EventArgs)
        Ovladac.GetType.GetMethod(Metoda, Vsechno, Nothing, {e.GetType}, Nothing).Invoke(Ovladac, {e})
    End Sub

    Friend Shared Sub Enter(ByVal Pole As Control)
        Vyvolej(Pole, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
    End Sub

    Friend Shared Function Radek(ByVal Seznam As ListBox, ByVal Sloupec As String, ByVal Hodnota As String) As Integer
        Return Enumerable.Range(0, Seznam.Items.Count).First(Function(i) CType(Seznam.Items(i), DataRowView)(Sloupec).ToString = Hodnota)
    End Function

    ''' <summary>Clicks a row of a template list on the named control of its template, as the mouse does.</summary>
    Friend Shared Sub Klikni(ByVal Seznam As TemplateListBox, ByVal Index As Integer, ByVal Ovladac As String)
        Seznam.TopIndex = Index
        Dim Sablona As Control = CType(GetType(TemplateListBox).GetField("mTemplItem", Vsechno).GetValue(Seznam), Control)
        Dim b As Drawing.Rectangle = Sablona.Controls(Ovladac).Bounds, r As Drawing.Rectangle = Seznam.GetItemRectangle(Index)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, r.X + b.X + b.Width \ 2, r.Y + b.Y + b.Height \ 2, 0)
        Vyvolej(Seznam, "OnMouseDown", e)
        Vyvolej(Seznam, "OnMouseUp", e)
    End Sub

    ''' <summary>A dialling step rings Eva's telephone with the program's caller text; the red button ends it.</summary>
    Friend Shared Sub Volej(ByVal Eva As Telefon, ByVal Krok As Action)
        VProgramu(Krok)
        Eva.Cekej("DISCJan Novák (201)" & vbTab)
        CekejStav(11)
        Assert.Equal("Stav: volaný se nehlásí", Stav())
        Ui.Run(Sub() Okno.MyButton_Cerveny.PerformClick())
        Eva.Cekej("STAC3" & vbTab)
        CekejStav(3)
    End Sub

    ''' <summary>Ends whatever calls the program and Eva still have, so the next test starts idle.</summary>
    Friend Shared Sub Zavesit(ByVal Eva As Telefon)
        For i = 1 To 3
            If Ui.Get(Function() AktStavPobocky) = 3 Then Exit For
            Ui.Run(Sub() RozhraniServer.Pob_ClearConnection())
            Try
                CekejStav(3)
            Catch ex As TimeoutException
            End Try
        Next
        Eva.Posli("CLRS")
        Eva.Posli("CLRS")
    End Sub
End Class

Public Class CallTests
    Inherits HovorovyTest

    Private Shared Function Eva() As Telefon
        Klient.Start()
        CekejStav(3)
        Return New Telefon("svoboda", "heslo2")
    End Function

    <Fact>
    Public Sub DialFromKeypadDialBoxContactAndHistoryRingsTheOtherEnd()
        Using Eva As Telefon = CallTests.Eva()
            Try
                Volej(Eva, Sub()
                               Okno.TabControl1.SelectedTab = Okno.TabPage2
                               Okno.TextBoxDial.Text = ""
                               For Each k In {Okno.Key2, Okno.Key0, Okno.Key9, Okno.KeyBackspace, Okno.Key2}
                                   k.PerformClick()
                               Next
                               Assert.Equal("202", Okno.TextBoxDial.Text)
                               Okno.MyButton_Zeleny.PerformClick()
                           End Sub)
                Volej(Eva, Sub()
                               Okno.TextBoxDial.Text = "202"
                               Enter(Okno.TextBoxDial)
                           End Sub)
                ' A contact: picked with the mouse, then the green button; and its telephone icon.
                For Each Ikona In {"LblText1", "PB_TelephoneNumber"}
                    Volej(Eva, Sub()
                                   Okno.TabControl1.SelectedTab = Okno.TabPage1
                                   Okno.TextBox_Filtr_TelefonniSeznam.Text = ""
                                   Klikni(Okno.TemplateListBox1, Radek(Okno.TemplateListBox1, "NamePhone", "Eva Svobodová"), Ikona)
                                   If Ikona = "LblText1" Then Okno.MyButton_Zeleny.PerformClick()
                               End Sub)
                Next
                Volej(Eva, Sub()
                               Okno.TabControl1.SelectedTab = Okno.TabPage3
                               Okno.ComboBox_Historie.SelectedIndex = 0
                               Okno.TextBox_Filtr_Historie.Text = ""
                               Klikni(Okno.TemplateListBox2, Radek(Okno.TemplateListBox2, "TelephoneNumber", "202"), "TB_Datum")
                               Okno.ToolStripMenuItem_OdchoziHovor.PerformClick()
                           End Sub)
            Finally
                Zavesit(Eva)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub DialledNumberTakesPrefixPlusAndAskedDigitAndNothingTypedDialsNothing()
        Klient.Start()
        CekejStav(3)
        For Each Cislo In {"+420 202|000420202", "241555666|0241555666", "0241555666|0241555666", "024155566?|0241555666"}
            Dim Typed = Cislo.Split("|"c)(0), Sent = Cislo.Split("|"c)(1)
            Dim Pred = Ui.Get(Function() Okno.dt_History.Rows.Count)
            Dim Otazka = Ui.Modal(Sub() VProgramu(Sub()
                                                      Okno.TabControl1.SelectedTab = Okno.TabPage2
                                                      Okno.TextBoxDial.Text = Typed
                                                      Enter(Okno.TextBoxDial)
                                                  End Sub),
                                  Sub(f)
                                      f.Controls.OfType(Of TextBox).First.Text = "6"
                                      f.Controls.OfType(Of Button).First(Function(b) b.DialogResult = DialogResult.OK).PerformClick()
                                  End Sub)
            Assert.Equal(Typed.EndsWith("?"), Otazka.Contains("?"))
            CekejStav(11)
            Ui.Run(Sub() Okno.MyButton_Cerveny.PerformClick())
            ' The stand-in enters the number it was sent in the history.
            Ui.WaitFor(Function() Okno.dt_History.Rows.Count = Pred + 1 AndAlso
                           Okno.dt_History.Select("TelephoneNumber = '" & Sent & "'").Length > 0, 10, "the history of " & Sent)
            CekejStav(3)
        Next
        ' Nothing typed: the program asks for the digit in place of %, and cancelled, dials nothing.
        Dim Prazdne = Ui.Modal(Sub() VProgramu(Sub()
                                                   Okno.TextBoxDial.Text = ""
                                                   Okno.MyButton_Zeleny.PerformClick()
                                               End Sub))
        Assert.Contains("% v čísle %", Prazdne)
        Assert.Equal("", Ui.Get(Function() Okno.UserDisplay.VytocitCislo))
        Assert.Equal("Stav: volno", Stav())
    End Sub

    <Fact>
    Public Sub IncomingCallShowsCallerAndIsAnsweredAndEndedFromButtonsMenuTrayAndBalloon()
        Dim Balon As Action = Sub() GetType(frmClientDORMETOR).GetMethod("NotifyIcon1_BalloonTipClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Okno, {Okno.NotifyIcon1, EventArgs.Empty})
        Dim Prijmi() As Action = {Sub() Okno.MyButton_Zeleny.PerformClick(), Sub() Okno.ToolStripMenuItem_PrijmoutHovor.PerformClick(),
                                  Sub() Okno.ToolStripMenuItem_TryPrijmoutHovor.PerformClick(), Balon}
        Dim Ukonci() As Action = {Sub() Okno.MyButton_Cerveny.PerformClick(), Sub() Okno.ToolStripMenuItem_OdmitnoutHovor.PerformClick(),
                                  Sub() Okno.ToolStripMenuItem_TryOdmitnoutHovor.PerformClick(), Sub() Okno.MyButton_Cerveny.PerformClick()}
        Using Eva As Telefon = CallTests.Eva()
            Try
                For Each i In {0, 1, 2, 3}
                    Eva.Posli("DIAS201")
                    Ui.WaitFor(Function() Okno.UserDisplay.Controls("txtRadek1").Text = "Eva Svobodová (202)", 10, "the caller on the display")
                    CekejPovoleno("PrijmoutHovor,OdmitnoutHovor,OkamzitePredaniHovoru green red")
                    Ui.Run(Sub()
                               Assert.Equal("Eva Svobodová (202)", Okno.NotifyIcon1.BalloonTipText)
                               Assert.Equal("Stav: příchozí hovor", Okno.ToolStripStatusTelefon.Text)
                               Assert.True(Okno.ToolStripMenuItem_TryPrijmoutHovor.Enabled)
                               Prijmi(i)()
                           End Sub)
                    Eva.Cekej("STAC2" & vbTab)
                    CekejPovoleno("OdmitnoutHovor,PridrzetHovor red")
                    Assert.Equal("Stav: hovor", Stav())
                    Ui.Run(Ukonci(i))
                    Eva.Cekej("STAC3" & vbTab)
                    CekejPovoleno("OdchoziHovor green")
                Next
            Finally
                Zavesit(Eva)
            End Try
        End Using
    End Sub

    Private Shared Sub Konzultuj(ByVal Cislo As String, Optional ByVal Kontakt As String = "")
        Ui.Modal(Sub() Okno.ToolStripMenuItem_PridrzetHovor.PerformClick(),
                 Sub(f)
                     Dim s = CType(f, frmSeznamV)
                     If Kontakt = "" Then s.TextBox1.Text = Cislo Else Klikni(s.TemplateListBox1, Radek(s.TemplateListBox1, "NamePhone", Kontakt), "PB_TelephoneNumber")
                     Assert.Equal(Cislo, s.TextBox1.Text)
                     s.Button1.PerformClick()
                 End Sub)
    End Sub

    Private Shared Sub VolejEvu(ByVal Eva As Telefon)
        VProgramu(Sub()
                      Okno.TabControl1.SelectedTab = Okno.TabPage2
                      Okno.TextBoxDial.Text = "202"
                      Okno.MyButton_Zeleny.PerformClick()
                  End Sub)
        Eva.Cekej("STAC1" & vbTab)
        Eva.Posli("ANSS")
        CekejPovoleno("OdmitnoutHovor,PridrzetHovor red")
    End Sub

    <Fact>
    Public Sub HoldConsultBackAlternateConferenceTransfersAndCallbackFollowTheLine()
        Using Eva As Telefon = CallTests.Eva()
            Try
                VolejEvu(Eva)
                Konzultuj("203")
                CekejPovoleno("OdmitnoutHovor,ZpetKcekajicimuHovoru,PredatHovor,VolaniZpet red")
                Assert.Equal("Stav: volaný se nehlásí", Stav())
                Ui.Run(Sub() Okno.ToolStripMenuItem_ZpetKcekajicimuHovoru.PerformClick())
                CekejPovoleno("OdmitnoutHovor,PridrzetHovor red")
                ' A contact picked in the list of frmSeznamV; the outside number answers.
                Konzultuj("0241555666", "Autoservis Kovář")
                CekejPovoleno("OdmitnoutHovor,PredatHovor,Stridani,Konference red")
                Ui.Run(Sub() Okno.ToolStripMenuItem_Stridani.PerformClick())
                Ui.WaitFor(Function() RozhraniServer.IsInPridrzeni() = "0241555666", 10, "the outside party on hold")
                Ui.Run(Sub() Okno.ToolStripMenuItem_Konference.PerformClick())
                Eva.Cekej("STAC0" & vbTab)
                CekejStav(0)
                CekejPovoleno("OdmitnoutHovor,PridrzetHovor red")
                ' Leaving the conference leaves Eva with the outside party.
                Ui.Run(Sub() Okno.ToolStripMenuItem_OdmitnoutHovor.PerformClick())
                Eva.Cekej("STAC2" & vbTab)
                CekejStav(3)
                Eva.Posli("CLRS")
                Eva.Cekej("STAC3" & vbTab)

                ' Transfer: Eva is joined with the consulted party.
                VolejEvu(Eva)
                Konzultuj("0241555666")
                CekejPovoleno("OdmitnoutHovor,PredatHovor,Stridani,Konference red")
                Ui.Run(Sub() Okno.ToolStripMenuItem_PredatHovor.PerformClick())
                Eva.Cekej("DISCAutoservis Kovář (0241555666)" & vbTab)
                CekejStav(3)
                Eva.Posli("CLRS")
                Eva.Cekej("STAC3" & vbTab)

                ' Immediate transfer of a ringing call to the number in the dial box.
                Eva.Posli("DIAS201")
                CekejStav(1)
                VProgramu(Sub()
                              Okno.TabControl1.SelectedTab = Okno.TabPage2
                              Okno.TextBoxDial.Text = "0241555666"
                              Okno.ToolStripMenuItem_OkamzitePredaniHovoru.PerformClick()
                          End Sub)
                CekejStav(3)
                Eva.Cekej("STAC2" & vbTab)
                Eva.Posli("CLRS")
                Eva.Cekej("STAC3" & vbTab)

                ' Callback: Eva is busy; the stand-in calls her again once she hangs up.
                Eva.Posli("DIAS0241555666")
                Eva.Cekej("STAC11" & vbTab)
                VProgramu(Sub()
                              Okno.TextBoxDial.Text = "202"
                              Okno.MyButton_Zeleny.PerformClick()
                          End Sub)
                CekejPovoleno("OdmitnoutHovor,ZpetKcekajicimuHovoru,VolaniZpet red")
                Assert.Equal("Stav: obsazeno", Stav())
                Ui.Run(Sub() Okno.ToolStripMenuItem_VolaniZpet.PerformClick())
                Ui.WaitFor(Function() Okno.UserDisplay.Controls("txtRadek1").Text = "Zpětné volání: Eva Svobodová (202)", 10, "the callback")
                Eva.Posli("CLRS")
                Eva.Cekej("STAC1" & vbTab)
                CekejStav(11)
            Finally
                Zavesit(Eva)
            End Try
        End Using
    End Sub
End Class
