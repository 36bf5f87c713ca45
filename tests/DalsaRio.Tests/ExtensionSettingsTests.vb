Imports DalsaRio

''' <summary>
''' Presence, the extension's flags, call forwarding, messages, the settings dialog, the view
''' menu and the about box, each driven through the main window's menus and dialogs.
''' </summary>
Public Class ExtensionSettingsTests

    Private Shared Function Radky(ByVal Cislo As String) As DataRow()
        Return Okno.dt_Contacts.Select("TelephoneNumber='" & Cislo & "'")
    End Function

    ''' <summary>
    ''' What Ui.Modal does with the named dialog, once it is ready (Obsluha may pump messages and
    ''' so be called again); any other modal window is closed.
    ''' </summary>
    Private Shared Function Dialog(Of T As Form)(ByVal Obsluha As Action(Of T), Optional ByVal Pripraven As Func(Of T, Boolean) = Nothing) As Action(Of Form)
        Dim Hotovo As Boolean = False
        Return Sub(f)
                   If Not TypeOf f Is T Then f.Close() : Exit Sub
                   If Hotovo OrElse (Pripraven IsNot Nothing AndAlso Not Pripraven(CType(f, T))) Then Exit Sub
                   Hotovo = True
                   Obsluha(CType(f, T))
               End Sub
    End Function

    ''' <summary>Quits as Soubor/Ukončit does up to the close itself, then logs in anew.</summary>
    Private Shared Sub KonecAZnovu()
        Ui.Run(Sub() Okno.ClosingFrm())
        Ui.Run(Sub() Okno.ToolStripMenuItem_Prihlasitse.PerformClick())
        Ui.WaitFor(Function() Okno.ToolStripMenuItem_Odhlasitse.Enabled, 15, "the log-in after the restart")
        Ui.Run(Sub() Okno.NotifyIcon1.Visible = True)
    End Sub

    <Fact>
    Public Sub PresenceIsSentRememberedAndSeenByTheOtherSide()
        Klient.Start()
        Using Eva As New Telefon("svoboda", "heslo2")
            Dim Ikona As Drawing.Image = Ui.Get(Function() Okno.ToolStripDropDownButtonKdeJsem.Image)
            Ui.Run(Sub() Okno.DovolenáToolStripMenuItem.PerformClick())
            Eva.Cekej("POS2201" & vbTab & "30")
            Ui.Run(Sub()
                       Assert.NotSame(Ikona, Okno.ToolStripDropDownButtonKdeJsem.Image)
                       Assert.Equal("3", RegGet("StavPobocky", "", "Konstanty"))
                   End Sub)
            Ui.Run(Sub() Okno.MimoFirmuToolStripMenuItem.PerformClick())
            Eva.Cekej("POS2201" & vbTab & "40")
            Eva.Posli("STBS5")
            Ui.WaitFor(Function() Radky("202").All(Function(r) CStr(r("Status")) = "50"), 10, "Eva's contacts away")
            Eva.Posli("STBS0")
            Ui.Run(Sub() Okno.OnlineToolStripMenuItem.PerformClick())
            Eva.Cekej("POS2201" & vbTab & "0")
            Assert.Equal("0", Ui.Get(Function() RegGet("StavPobocky", "", "Konstanty")))
        End Using
    End Sub

    <Fact>
    Public Sub FlagsToggleOnTheServerAndTheCheckFollowsItsAnswer()
        Klient.Start()
        For Each Polozka As Func(Of ToolStripMenuItem) In {Function() Okno.NerušitToolStripMenuItem,
                Function() Okno.ZtlumitMicrofonToolStripMenuItem, Function() Okno.HlasováSchránkaToolStripMenuItem}
            Dim Zapnuto As Boolean = Ui.Get(Function() Polozka().Checked)
            Ui.Run(Sub() Polozka().PerformClick())
            Ui.WaitFor(Function() Polozka().Checked <> Zapnuto, 10, Polozka().Text)
            Ui.Run(Sub() Polozka().PerformClick())
            Ui.WaitFor(Function() Polozka().Checked = Zapnuto, 10, Polozka().Text)
        Next
        ' The check shows what the server says, whoever changed it.
        Klient.Ustredna("201 POB2 1")
        Ui.WaitFor(Function() Okno.NerušitToolStripMenuItem.Checked, 10, "POB2 1")
        Ui.Run(Sub() Okno.NerušitToolStripMenuItem.PerformClick())
        Ui.WaitFor(Function() Not Okno.NerušitToolStripMenuItem.Checked, 10, "POB2 0")
    End Sub

    <Fact>
    Public Sub ForwardingIsSetAndComesBackFromTheServer()
        Klient.Start()
        Dim Box = Function(d As frmForward, i As Integer) CType(d.TableLayoutPanel1.Controls("TextBox" & i), TextBox)
        Ui.Modal(Sub() Okno.PřesměrováníHovorůToolStripMenuItem.PerformClick(), Dialog(Of frmForward)(
                 Sub(d)
                     Box(d, 2).Text = "777123456"
                     Box(d, 10).Text = " 203 "
                     Box(d, 14).Text = ""
                     d.OK.PerformClick()
                 End Sub))
        Ui.WaitFor(Function() Presmerovani.Split(Chr(11))(9) = "203" AndAlso Presmerovani.Split(Chr(11))(13) = "", 10, "POV2")
        Dim Hodnoty As String = ""
        Ui.Modal(Sub() Okno.PřesměrováníHovorůToolStripMenuItem.PerformClick(), Dialog(Of frmForward)(
                 Sub(d)
                     Hodnoty = Box(d, 2).Text & "|" & Box(d, 10).Text & "|" & Box(d, 14).Text
                     Box(d, 2).Text = ""
                     Box(d, 10).Text = ""
                     Box(d, 14).Text = "0602111201"
                     d.OK.PerformClick()
                 End Sub))
        Assert.Equal("777123456|203|", Hodnoty)
        Ui.WaitFor(Function() Presmerovani.Replace(Chr(11), "") = "0602111201", 10, "the forwarding as it was")
    End Sub

    <Fact>
    Public Sub MessageGoesOnceOrRepeatedToTheMarkedExtensions()
        Klient.Start()
        Using Eva As New Telefon("svoboda", "heslo2")
            Dim Behem As Boolean = False
            Dim Odeslat = Sub(Text As String, Opakovat As Boolean)
                              Ui.Run(Sub() DalsaRio.My.MyProject.Forms.frmSendMsg.CheckedListBox1.Items.Clear())
                              Ui.Modal(Sub() Okno.OdeslatZprávuToolStripMenuItem.PerformClick(), Dialog(Of frmSendMsg)(
                                  Sub(d)
                                      d.TextBox1.Text = Text
                                      d.ButtonOznac.PerformClick()
                                      Assert.Equal(d.CheckedListBox1.Items.Count, d.CheckedListBox1.CheckedItems.Count)
                                      d.ButtonOdznac.PerformClick()
                                      Assert.False(d.Button_Send.Enabled) ' no recipient
                                      d.Button_Send.PerformClick()
                                      Assert.True(d.Visible)
                                      If d.CheckBoxSort.Enabled Then d.CheckBoxSort.Checked = True
                                      Dim Eva202 As Integer = Enumerable.Range(0, d.CheckedListBox1.Items.Count).Single(Function(i) CStr(d.CheckedListBox1.Items(i)).EndsWith("(202)"))
                                      d.CheckedListBox1.SetItemChecked(Eva202, True)
                                      d.TextBox1.Text = ""
                                      Assert.False(d.Button_Send.Enabled) ' no text
                                      d.TextBox1.Text = Text
                                      d.RadioButton1.Checked = Not Opakovat
                                      d.RadioButton2.Checked = Opakovat
                                      ' Mid-send, ticking and unticking another extension leaves Send disabled.
                                      d.BeginInvoke(Sub()
                                                        d.CheckedListBox1.SetItemChecked(If(Eva202 = 0, 1, 0), True)
                                                        d.CheckedListBox1.SetItemChecked(If(Eva202 = 0, 1, 0), False)
                                                        Behem = Behem Or d.Button_Send.Enabled
                                                    End Sub)
                                      d.Button_Send.PerformClick()
                                  End Sub, Function(d) d.CheckedListBox1.Items.Count >= 3)) ' once POA2 is here
                          End Sub
            Odeslat("Porada v 10", False)
            Odeslat("Porada zrušena", True)
            Assert.EndsWith("(201): Porada v 10" & vbTab, Eva.Cekej("DISC"))
            Assert.EndsWith("(201): Porada zrušena" & vbTab, Eva.Cekej("DISC"))
            Assert.EndsWith("(201): Porada zrušena" & vbTab, Eva.Cekej("DISC"))
            Assert.False(Behem)
            Eva.Posli("POZ1201" & vbTab & "Rozumím" & vbTab & "0" & vbTab & "1")
            Ui.WaitFor(Function() Okno.UserDisplay.DisplayText.EndsWith("(202): Rozumím"), 10, "the answer on the display")
        End Using
    End Sub

    ''' <summary>Fills the third speed-dial key as a user does: number, Ctrl, then the key pressed in its cell.</summary>
    Private Shared Sub Klavesa(ByVal d As frmSetting, ByVal Cislo As String, ByVal Ctrl As Boolean, ByVal Tlacitko As Keys)
        Dim Radek As DataRowView = CType(d.DataGridKey.Rows(2).DataBoundItem, DataRowView)
        Radek("Number") = Cislo
        Radek("CTRL") = Ctrl
        Radek.EndEdit()
        d.DataGridKey.CurrentCell = d.DataGridKey.Rows(2).Cells(1)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(d.DataGridKey, {New KeyEventArgs(Tlacitko)})
    End Sub

    Private Shared Sub Stranka(ByVal d As frmSetting, ByVal Index As Integer)
        GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(d.OutlookBar1, {New MouseEventArgs(MouseButtons.Left, 1, 5, Index * d.OutlookBar1.ButtonHeight + 5, 0)})
    End Sub

    <Fact>
    Public Sub SettingsAreLoadedStoredAndUsed()
        Klient.Start()
        Dim Poradi As Integer = Ui.Get(Function() Zobrazeni), Nove As Integer
        Dim Zpravy As String = Ui.Modal(Sub() Okno.NastaveníToolStripMenuItem.PerformClick(), Dialog(Of frmSetting)(
            Sub(d)
                Assert.Equal("127.0.0.1|" & Klient.Port, d.TxtServer.Text & "|" & d.TxtPort.Text)
                d.TxtServer.Text = "localhost"
                Stranka(d, 1)
                Assert.True(d.MyGroupPanel1.Visible)
                d.TrackBar1.Value = 80
                Assert.Equal(0.8, Okno.Opacity, 2)
                Stranka(d, 2)
                d.CheckBox_ZobrNaListe.Checked = False
                d.ListBox_Sort.SelectedIndex = 2
                d.But_Up.PerformClick()
                Stranka(d, 3)
                Assert.False(d.DataGridKey.Columns(2).Visible)
                Klavesa(d, "203", True, Keys.F3)
                d.ButtonOK.PerformClick()
            End Sub))
        Assert.DoesNotContain("Nastala chyba", Zpravy)
        Ui.Run(Sub()
                   Assert.False(Okno.ShowInTaskbar)
                   Assert.Equal("localhost|80|0", RegGet("IP", "", "PBXServer") & "|" & RegGet("Pruhlednost", "", "Konstanty") & "|" & RegGet("ZobrLista", "", "Konstanty"))
                   Nove = Zobrazeni
                   Zobrazeni = 0
                   RegSet("Pruhlednost", "100", "Konstanty")
                   RegSet("ZobrLista", "1", "Konstanty")
                   Okno.Opacity = 1
                   Okno.ShowInTaskbar = True
               End Sub)
        ' Cancel keeps what is stored.
        Ui.Modal(Sub() Okno.NastaveníToolStripMenuItem.PerformClick(), Dialog(Of frmSetting)(
            Sub(d)
                d.TxtServer.Text = "jinde"
                d.ButtonCancel.PerformClick()
            End Sub))
        Assert.Equal("localhost", Ui.Get(Function() RegGet("IP", "", "PBXServer")))
        ' The next connection goes to the new address; the server gives back the keys and the order.
        KonecAZnovu()
        Ui.Run(Sub()
                   Assert.Equal("203|F3|True", Okno.dt_Key.Rows(2)(0).ToString & "|" & Okno.dt_Key.Rows(2)(1).ToString & "|" & Okno.dt_Key.Rows(2)(4).ToString)
                   Assert.NotEqual(Poradi, Nove)
                   Assert.Equal(Nove, Zobrazeni)
                   Zobrazeni = Poradi
               End Sub)
        ' Opened a third time, the dialog puts the settings back.
        Ui.Modal(Sub() Okno.NastaveníToolStripMenuItem.PerformClick(), Dialog(Of frmSetting)(
            Sub(d)
                d.TxtServer.Text = "127.0.0.1"
                Stranka(d, 3)
                Klavesa(d, "", False, Keys.Delete)
                d.ButtonOK.PerformClick()
            End Sub))
        Assert.Equal("127.0.0.1", Ui.Get(Function() RegGet("IP", "", "PBXServer")))
    End Sub

    <Fact>
    Public Sub ViewMenuHidesShowsAndRemembers()
        Klient.Start()
        Dim Polozky As Func(Of ToolStripMenuItem)() = {Function() Okno.ToolStripMenuItem_Display, Function() Okno.ZáložkyVytáčeníToolStripMenuItem,
                                                        Function() Okno.StavovýŘádekToolStripMenuItem, Function() Okno.ToolStripMenuItem_ZobrazitTextNaZalozkach}
        Dim Stav = Function() Okno.UserDisplay.Visible & "|" & Okno.TabControl1.Visible & "|" & Okno.StatusStrip1.Visible & "|" & Okno.TabControl1.TabPages(0).Text
        Ui.Run(Sub() Array.ForEach(Polozky, Sub(p) p().PerformClick()))
        Assert.Equal("False|False|False|", Ui.Get(Stav))
        KonecAZnovu()
        Ui.Run(Sub() Assert.Equal("0000", RegGet("Display", "", "Zobrazeni") & RegGet("Seznamy", "", "Zobrazeni") & RegGet("StavovyRadek", "", "Zobrazeni") & RegGet("TextNaZalozkach", "", "Zobrazeni")))
        Ui.Run(Sub() Array.ForEach(Polozky, Sub(p) p().PerformClick()))
        Assert.Equal("True|True|True|Kontakty", Ui.Get(Stav))
        Ui.Run(Sub() Okno.OAplikaciToolStripMenuItem1.PerformClick())
        Ui.Run(Sub()
                   Dim Okenko As frmAboutBox1 = DalsaRio.My.MyProject.Forms.frmAboutBox1
                   Assert.True(Okenko.Visible AndAlso Okenko.Text.StartsWith("O aplikaci "))
                   Assert.Equal("Verze " & GetType(frmAboutBox1).Assembly.GetName().Version.ToString, Okenko.LabelVersion.Text)
                   Okenko.OKButton.PerformClick()
               End Sub)
    End Sub
End Class
