Imports DalsaRio

''' <summary>The phone books of tab 1: as they arrive, shown, filtered, sorted and edited.</summary>
Public Class PhoneBookTests
    Inherits HovorovyTest

    Private Shared Function Pole(ByVal Sloupec As String) As String()
        Return Okno.DataC.Cast(Of DataRowView).Select(Function(r) r(Sloupec).ToString).ToArray
    End Function

    Private Shared Sub Knihy(Optional ByVal Jmeno As String = "novak", Optional ByVal Heslo As String = "heslo1")
        Klient.Start(Jmeno, Heslo)
        Ui.WaitFor(Function() Okno.dt_Contacts.Select("NamePhone = 'Tiskárna Merkur'").Length = 1 AndAlso Okno.TemplateListBox1.DataSource IsNot Nothing, 10, "the books")
    End Sub

    <Fact>
    Public Sub BooksArriveFilteredByGroupTextAndTypeSortedAndShowExtensionState()
        Knihy()
        Try
            Ui.Run(Sub()
                       Okno.TabControl1.SelectedTab = Okno.TabPage1
                       Assert.Equal(Okno.dt_Contacts.Rows.Count, Okno.TemplateListBox1.Items.Count)
                       Assert.Equal(Okno.Skupiny, Okno.ComboBox_VyberSkupiny.Items.Cast(Of String))
                       Assert.Contains("Osobní", Okno.Skupiny)
                       Okno.ComboBox_VyberSkupiny.SelectedItem = "Dodavatelé"
                       Assert.Equal({"Autoservis Kovář", "Tiskárna Merkur"}, Pole("NamePhone"))
                       Okno.Button_Seznam_Vse.PerformClick()
                       ' The text at the start of a field (name, numbers, group, extra fields), or anywhere.
                       Okno.TextBox_Filtr_TelefonniSeznam.Text = "svob"
                       Assert.Equal({"0|202"}, Pole("Typ").Zip(Pole("TelephoneNumber"), Function(t, c) t & "|" & c))
                       RegSet("HledejOdKontakty", "1", "Konstanty")
                       Okno.TextBox_Filtr_TelefonniSeznam.Text = "Svob"
                       Assert.Equal({"Eva Svobodová", "Eva Svobodová"}, Pole("NamePhone"))
                       Okno.TextBox_Filtr_TelefonniSeznam.Text = ""
                       ' Type menu: the own book off, back on, then the central off and back on.
                       Okno.ToolStripMenuItemKontaktVlastni.PerformClick()
                       Assert.All(Pole("Typ"), Sub(t) Assert.Equal("0", t))
                       Okno.ToolStripMenuItemKontaktVlastni.PerformClick()
                       Okno.ToolStripMenuItemKontaktCentralni.PerformClick()
                       Assert.All(Pole("Typ"), Sub(t) Assert.Equal("1", t))
                       Assert.Contains("MUDr. Hájek", Pole("NamePhone"))
                       Okno.ToolStripMenuItemKontaktCentralni.PerformClick()
                       Assert.Equal(Okno.dt_Contacts.Rows.Count, Okno.DataC.Count)
                       ' Sort menu: each key, then the other way round.
                       For Each Razeni In {Tuple.Create(Okno.ToolStripMenuItemTypuKontaktu, "Typ"), Tuple.Create(Okno.ToolStripMenuItemSkupinaKontaktu, "Skupina"),
                                           Tuple.Create(Okno.ToolStripMenuItemNazvuKontaktu, "NamePhone")}
                           Razeni.Item1.PerformClick()
                           Dim Serazene = Pole(Razeni.Item2).OrderBy(Function(x) x, StringComparer.CurrentCultureIgnoreCase).ToArray
                           Assert.Equal(Serazene, Pole(Razeni.Item2))
                           Okno.ToolStripMenuItemSestupneVzestupne.PerformClick()
                           Assert.Equal(Serazene.Reverse, Pole(Razeni.Item2))
                           Okno.ToolStripMenuItemSestupneVzestupne.PerformClick()
                       Next
                   End Sub)
            ' An extension's state: POS2 changes the icon of the contacts with that number.
            Klient.Ustredna("201 POS2 202|31")
            Ui.WaitFor(Function() Okno.dt_Contacts.Select("TelephoneNumber = '202'").All(Function(r) r("Status").ToString = "31"), 10, "POS2")
            Ui.Run(Sub()
                       Okno.ToolStripMenuItemPrihlaseni_Odhlaseni_kontaktu.PerformClick()
                       Okno.ToolStripMenuItemSestupneVzestupne.PerformClick()
                       Assert.Equal("31", Pole("Status")(0))
                       Okno.ToolStripMenuItemSestupneVzestupne.PerformClick()
                   End Sub)
        Finally
            Klient.Ustredna("201 POS2 202|0")
            Ui.Run(Sub()
                       RegSet("HledejOdKontakty", "0", "Konstanty")
                       Okno.ToolStripMenuItemNazvuKontaktu.PerformClick()
                   End Sub)
        End Try
    End Sub

    Private Shared ReadOnly Property Editor As frmEditAddContacts
        Get
            Return DalsaRio.My.MyProject.Forms.frmEditAddContacts
        End Get
    End Property

    ''' <summary>Types a value into a field of the contact form, opening it first if it shows a value.</summary>
    Private Shared Sub Pis(ByVal Pole As MyTextBoxEdit, ByVal Hodnota As String)
        If Pole.LabelHodnota.Visible Then Vyvolej(Pole.LabelHodnota, "OnClick", EventArgs.Empty)
        Pole.ComboBox2.Text = Hodnota
    End Sub

    ''' <summary>Fills the contact form: name, group, number, mobile, and extra fields "label=value".</summary>
    Private Shared Sub Vypln(ByVal Jmeno As String, ByVal Skupina As String, ByVal Cislo As String, ByVal Mobil As String, ParamArray Dalsi() As String)
        Pis(Editor.MyTextBox_Prijmeni, Jmeno)
        Pis(Editor.MyTextBoxEdit_Organizace, Skupina)
        Pis(Editor.MyTextBoxEdit_TelefonniCislo, Cislo)
        Pis(Editor.MyTextBoxEdit_Mobil, Mobil)
        For Each d In Dalsi
            Editor.Button_AddField.PerformClick()
            Dim Polozka = Editor.SplitContainer1.Panel2.Controls.OfType(Of MyContactItem).Last
            Vyvolej(Polozka.MePictureBox, "OnClick", EventArgs.Empty)
            Polozka.MeTextBoxEdit.ComboBox1.SelectedItem = d.Split("="c)(0)
            Pis(Polozka.MeTextBoxEdit, d.Split("="c)(1))
        Next
    End Sub

    Private Shared Function Kontakt(ByVal Jmeno As String) As DataRow
        Return Okno.dt_Contacts.Select("NamePhone = '" & Jmeno & "'").FirstOrDefault
    End Function

    <Fact>
    Public Sub ContactsAddedToBothBooksAndEditedReachTheServerAndAreDeleted()
        Knihy()
        Ui.Run(Sub()
                   ' The own book from the Nastroje menu, with an extra field.
                   Okno.ToolStripMenuItem_AddVlastni.PerformClick()
                   Vypln("Zkouška Vlastní", "Testy", "0601000001", "0777000001", "E-mail=vlastni@test.cz")
                   Editor.Button_EditUlozit.PerformClick()
                   ' The central book from the list's context menu: two contacts, the first with Pridat.
                   Okno.ToolStripMenuItem_Centralni.PerformClick()
                   Vypln("Zkouška Centrální 1", "Testy", "0601000002", "")
                   Editor.Button_Zpet.PerformClick()
                   Pis(Editor.MyTextBox_Prijmeni, "Zkouška Centrální 2")
                   Editor.Button_EditUlozit.PerformClick()
               End Sub)
        Ui.WaitFor(Function() {"Zkouška Vlastní", "Zkouška Centrální 1", "Zkouška Centrální 2"}.All(Function(j) Kontakt(j) IsNot Nothing AndAlso Kontakt(j)("IndexAppl").ToString <> ""), 10, "SEW2 of the new contacts")
        ' Edited from its item's edit icon: Upravit, a new number, Ulozit.
        Ui.Run(Sub()
                   Klikni(Okno.TemplateListBox1, Radek(Okno.TemplateListBox1, "NamePhone", "Zkouška Vlastní"), "PB_Detail")
                   Assert.Equal("vlastni@test.cz", Editor.SplitContainer1.Panel2.Controls.OfType(Of MyContactItem).Single.MeTextBoxEdit.MyHodnotaText)
                   Editor.Button_EditUlozit.PerformClick()
                   Pis(Editor.MyTextBoxEdit_TelefonniCislo, "0601000009")
                   Editor.Button_EditUlozit.PerformClick()
               End Sub)
        ' After a new log-in the stand-in sends them back as they were saved.
        Klient.Prihlas("novak", "heslo1")
        Knihy()
        Ui.WaitFor(Function() Kontakt("Zkouška Centrální 2") IsNot Nothing, 10, "the new contacts")
        Ui.Run(Sub()
                   Dim v = Kontakt("Zkouška Vlastní")
                   Assert.Equal("1|Testy|0601000009|0777000001|E-mail=vlastni@test.cz", String.Join("|", v("Typ"), v("Skupina"), v("TelephoneNumber"), v("Mobile"), v("Other")))
                   Assert.Equal("0|0601000002", Kontakt("Zkouška Centrální 1")("Typ").ToString & "|" & Kontakt("Zkouška Centrální 1")("TelephoneNumber").ToString)
                   Assert.Equal("0|0601000002", Kontakt("Zkouška Centrální 2")("Typ").ToString & "|" & Kontakt("Zkouška Centrální 2")("TelephoneNumber").ToString)
               End Sub)
        ' Deleted together, after the question.
        Dim Otazka = Ui.Modal(Sub()
                                  Okno.TemplateListBox1.ClearSelected()
                                  For Each j In {"Zkouška Vlastní", "Zkouška Centrální 1", "Zkouška Centrální 2"}
                                      Okno.TemplateListBox1.SetSelected(Radek(Okno.TemplateListBox1, "NamePhone", j), True)
                                  Next
                                  Okno.DeleteToolStripMenuItem.PerformClick()
                              End Sub, Sub(f) f.DialogResult = DialogResult.Yes)
        Assert.Contains("Smazání 3 položek", Otazka)
        Klient.Prihlas("novak", "heslo1")
        Knihy()
        Assert.Empty(Ui.Get(Function() Okno.dt_Contacts.Select("NamePhone LIKE 'Zkouška*'")))
    End Sub

    <Fact>
    Public Sub DeleteWithoutTheRightIsRefusedAndTheWholeOwnBookGoes()
        Knihy("svoboda", "heslo2")
        Dim Vlastni = Ui.Get(Function() Okno.dt_Contacts.Select("Typ = 1").Select(Function(r) String.Join(vbTab, "", "0", "1", r("Skupina"), r("NamePhone"), r("TelephoneNumber"), r("Mobile"), r("HomePhone"), r("Other"))).ToList)
        Try
            Ui.Run(Sub()
                       Okno.ToolStripMenuItem_AddVlastni.PerformClick()
                       Vypln("Zkouška Svobodová", "Testy", "0601000003", "")
                       Editor.Button_EditUlozit.PerformClick()
                   End Sub)
            Ui.WaitFor(Function() Kontakt("Zkouška Svobodová") IsNot Nothing AndAlso Kontakt("Zkouška Svobodová")("IndexAppl").ToString <> "", 10, "SEW2")
            ' Her own contact goes; the central one (no right to it) stays, with a message.
            Dim Hlasky = Ui.Modal(Sub()
                                      Okno.TemplateListBox1.ClearSelected()
                                      Okno.TemplateListBox1.SetSelected(Radek(Okno.TemplateListBox1, "NamePhone", "Zkouška Svobodová"), True)
                                      Okno.TemplateListBox1.SetSelected(Radek(Okno.TemplateListBox1, "NamePhone", "Recepce"), True)
                                      Okno.DeleteToolStripMenuItem.PerformClick()
                                  End Sub, Sub(f) f.DialogResult = DialogResult.Yes)
            Assert.Contains("Tuto položku nelze smazat.", Hlasky)
            Assert.Null(Ui.Get(Function() Kontakt("Zkouška Svobodová")))
            Assert.NotNull(Ui.Get(Function() Kontakt("Recepce")))
            ' The whole own book.
            Hlasky = Ui.Modal(Sub() Okno.ToolStripMenuItem_SmazatVlastniSeznam.PerformClick())
            Assert.Contains("Smazání " & Vlastni.Count & " položek z vlastního seznamu proběhlo.", Hlasky)
            Klient.Prihlas("svoboda", "heslo2")
            Knihy("svoboda", "heslo2")
            Assert.Empty(Ui.Get(Function() Okno.dt_Contacts.Select("Typ = 1")))
            Assert.NotNull(Ui.Get(Function() Kontakt("Recepce")))
        Finally
            Using Eva As New Telefon("svoboda", "heslo2")
                For Each k In Vlastni
                    If Ui.Get(Function() Okno.dt_Contacts.Select("Typ = 1").Length) = 0 Then Eva.Posli("SEE1" & k)
                Next
            End Using
        End Try
    End Sub
End Class
