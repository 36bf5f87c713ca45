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
        Dim Recepce = Ui.Get(Function() Okno.dt_Contacts.Select("NamePhone = 'Recepce'")(0)("IndexAppl").ToString)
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
                       ' Wildcard and bracket characters are searched for as typed.
                       Okno.TextBox_Filtr_TelefonniSeznam.Text = "a*b["
                       Assert.Empty(Pole("NamePhone"))
                       Okno.TextBox_Filtr_TelefonniSeznam.Text = ""
                       ' With no row selected, a left click below the last row and the row keys do nothing.
                       Okno.TemplateListBox1.ClearSelected()
                       Dim Pod As New MouseEventArgs(MouseButtons.Left, 1, 5, Okno.TemplateListBox1.GetItemRectangle(Okno.TemplateListBox1.Items.Count - 1).Bottom + 5, 0)
                       Vyvolej(Okno.TemplateListBox1, "OnMouseDown", Pod)
                       Vyvolej(Okno.TemplateListBox1, "OnMouseUp", Pod)
                       For Each Klavesa In {Keys.Left, Keys.Right, Keys.Tab}
                           GetType(TemplateListBox).GetMethod("ProcessCmdKey", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Okno.TemplateListBox1, {New Message(), Klavesa})
                       Next
                       Assert.Equal(-1, Okno.TemplateListBox1.SelectedIndex)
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
            ' One contact line (SEI2) changes a contact; one of another extension's own book is left out.
            Klient.Ustredna("201 SEI2 1|202|Cizí kontakt|Firma|299||||9999")
            Klient.Ustredna("201 SEI2 0||Recepce hlavní|Firma|200||||" & Recepce)
            Ui.WaitFor(Function() Okno.dt_Contacts.Select("NamePhone = 'Recepce hlavní'").Length = 1, 10, "SEI2")
            Assert.Null(Ui.Get(Function() Okno.dt_Contacts.Select("NamePhone = 'Cizí kontakt'").FirstOrDefault))
        Finally
            Klient.Ustredna("201 SEI2 0||Recepce|Firma|200||||" & Recepce)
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
            ' The picked type is only the grey hint of the value field, which waits for the value.
            Assert.Equal("|True", Polozka.MeTextBoxEdit.MyHodnotaText & "|" & Polozka.MeTextBoxEdit.ComboBox2.Visible)
            Pis(Polozka.MeTextBoxEdit, d.Split("="c)(1))
        Next
    End Sub

    Private Shared Function Kontakt(ByVal Jmeno As String) As DataRow
        Return Okno.dt_Contacts.Select("NamePhone = '" & Jmeno & "'").FirstOrDefault
    End Function

    ''' <summary>Waits until the stand-in has confirmed these new contacts (SEW2 gives their server index).</summary>
    Private Shared Sub CekejSEW2(ParamArray Jmena() As String)
        Ui.WaitFor(Function() Jmena.All(Function(j) Kontakt(j) IsNot Nothing AndAlso Kontakt(j)("IndexAppl").ToString <> ""), 10, "SEW2 of " & String.Join(", ", Jmena))
    End Sub

    ''' <summary>Right-clicks a row of a template list, which opens the list's context menu.</summary>
    Private Shared Sub Menu(ByVal Seznam As TemplateListBox, ByVal Index As Integer)
        Dim r = Seznam.GetItemRectangle(Index)
        Vyvolej(Seznam, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, r.X + 5, r.Y + 5, 0))
    End Sub

    ''' <summary>Selects the contacts and deletes them from the context menu, answering yes; returns the messages.</summary>
    Private Shared Function Smaz(ParamArray Jmena() As String) As String
        Return Ui.Modal(Sub()
                            Okno.TabControl1.SelectedTab = Okno.TabPage1
                            Okno.TemplateListBox1.ClearSelected()
                            For Each j In Jmena
                                Okno.TemplateListBox1.SetSelected(Radek(Okno.TemplateListBox1, "NamePhone", j), True)
                            Next
                            Menu(Okno.TemplateListBox1, Okno.TemplateListBox1.SelectedIndex)
                            Okno.DeleteToolStripMenuItem.PerformClick()
                        End Sub, Sub(f) f.DialogResult = DialogResult.Yes)
    End Function

    <Fact>
    Public Sub ContactsAddedToBothBooksAndEditedReachTheServerAndAreDeleted()
        Knihy()
        Ui.Run(Sub()
                   ' The own book from the Nastroje menu, with an extra field.
                   Okno.ToolStripMenuItem_AddVlastni.PerformClick()
                   Vypln("Zkouška Vlastní", "Testy", "0601000001", "0777000001", "E-mail=vlastni@test.cz")
                   Editor.Button_EditUlozit.PerformClick()
                   ' The central book from the list's context menu, with no row selected (as after the
                   ' start): two contacts, the first with Pridat.
                   Okno.TemplateListBox1.ClearSelected()
                   Menu(Okno.TemplateListBox1, 0)
                   Okno.ToolStripMenuItem_Centralni.PerformClick()
                   Vypln("Zkouška Centrální 1", "Testy", "0601000002", "")
                   Editor.Button_Zpet.PerformClick()
                   Pis(Editor.MyTextBox_Prijmeni, "Zkouška Centrální 2")
                   Editor.Button_EditUlozit.PerformClick()
               End Sub)
        CekejSEW2("Zkouška Vlastní", "Zkouška Centrální 1", "Zkouška Centrální 2")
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
        Assert.Equal({"1|Testy|0601000009|0777000001|E-mail=vlastni@test.cz", "0|Testy|0601000002||", "0|Testy|0601000002||"},
                     Ui.Get(Function() {"Zkouška Vlastní", "Zkouška Centrální 1", "Zkouška Centrální 2"}.Select(Function(j) String.Join("|", Kontakt(j)("Typ"), Kontakt(j)("Skupina"), Kontakt(j)("TelephoneNumber"), Kontakt(j)("Mobile"), Kontakt(j)("Other"))).ToArray))
        Assert.Contains("Smazání 3 položek", Smaz("Zkouška Vlastní", "Zkouška Centrální 1", "Zkouška Centrální 2"))
        Klient.Prihlas("novak", "heslo1")
        Knihy()
        Assert.Empty(Ui.Get(Function() Okno.dt_Contacts.Select("NamePhone LIKE 'Zkouška*'")))
    End Sub

    <Fact>
    Public Sub WithoutTheCentralRightDeleteAndImportAreRefusedAndTheWholeOwnBookGoes()
        Knihy("svoboda", "heslo2")
        ' Neither import into the central book gets as far as the file dialog.
        Dim Odmitnuti = Soubor(Function() Import.CmdOutlook, "", 1, False, False) & Soubor(Function() Import.Import, "", 1, False, False)
        Assert.Contains("Do zvoleného seznamu nemáte právo zapisovat.", Odmitnuti)
        Assert.Contains("Nemáte oprávnění k importu do zvoleného seznamu.", Odmitnuti)
        Assert.DoesNotContain("Import dat (", Odmitnuti)
        Ui.Run(Sub() Import.Close())
        ' Her own book as SEE1 lines, to put it back at the end.
        Dim Vlastni = Ui.Get(Function() Okno.dt_Contacts.Select("Typ = 1").Select(Function(r) String.Join(vbTab, "SEE1", "0", "1", r("Skupina"), r("NamePhone"), r("TelephoneNumber"), r("Mobile"), r("HomePhone"), r("Other"))).ToList)
        Dim Pridej = Sub(Jmeno As String)
                         Ui.Run(Sub()
                                    Okno.ToolStripMenuItem_AddVlastni.PerformClick()
                                    Vypln(Jmeno, "Testy", "0601000003", "")
                                    Editor.Button_EditUlozit.PerformClick()
                                End Sub)
                         CekejSEW2(Jmeno)
                     End Sub
        Try
            Pridej("Adam Zkouška 1")
            Pridej("Adam Zkouška 2")
            ' Her own contact (first in the list, where the menu opens) goes; the central one (no
            ' right to it) stays, with a message.
            Assert.Contains("Tuto položku nelze smazat.", Smaz("Adam Zkouška 1", "Recepce"))
            Assert.Null(Ui.Get(Function() Kontakt("Adam Zkouška 1")))
            Assert.NotNull(Ui.Get(Function() Kontakt("Recepce")))
            ' A contact added now has an index no other row has: confirmed, and deleted alone.
            Pridej("Adam Zkouška 3")
            Smaz("Adam Zkouška 3")
            Assert.NotNull(Ui.Get(Function() Kontakt("Adam Zkouška 2")))
            ' The whole own book.
            Assert.Contains("Smazání " & Vlastni.Count + 1 & " položek z vlastního seznamu proběhlo.", Ui.Modal(Sub() Okno.ToolStripMenuItem_SmazatVlastniSeznam.PerformClick()))
            Klient.Prihlas("svoboda", "heslo2")
            Knihy("svoboda", "heslo2")
            Assert.Empty(Ui.Get(Function() Okno.dt_Contacts.Select("Typ = 1")))
        Finally
            If Ui.Get(Function() Okno.dt_Contacts.Select("Typ = 1").Length) = 0 Then
                Using Eva As New Telefon("svoboda", "heslo2")
                    Vlastni.ForEach(Sub(k) Eva.Posli(k))
                    Eva.Posli("TESS")
                    Eva.Cekej("TESC")
                End Using
            End If
        End Try
    End Sub

    <Fact>
    Public Sub HistoryEntryAddedToTheOwnBookKeepsItsNumber()
        Knihy()
        Ui.WaitFor(Function() Okno.TemplateListBox2.Items.Count > 0, 10, "the history")
        Dim Cislo As String = ""
        Ui.Run(Sub()
                   Okno.TabControl1.SelectedTab = Okno.TabPage3
                   Klikni(Okno.TemplateListBox2, 0, "TB_Datum")
                   Cislo = CType(Okno.TemplateListBox2.SelectedItem, DataRowView)("TelephoneNumber").ToString
                   Menu(Okno.TemplateListBox2, 0)
                   Okno.ToolStripMenuItem_HistoryVlastni.PerformClick()
                   Assert.Equal(Cislo, Editor.MyTextBoxEdit_TelefonniCislo.MyHodnotaText)
                   Pis(Editor.MyTextBox_Prijmeni, "Zkouška z historie")
                   Pis(Editor.MyTextBoxEdit_Organizace, "Testy")
                   Editor.Button_EditUlozit.PerformClick()
               End Sub)
        Klient.Prihlas("novak", "heslo1")
        Knihy()
        Ui.WaitFor(Function() Kontakt("Zkouška z historie") IsNot Nothing, 10, "the contact from the history")
        Assert.Equal("1|" & Cislo, Ui.Get(Function() Kontakt("Zkouška z historie")("Typ").ToString & "|" & Kontakt("Zkouška z historie")("TelephoneNumber").ToString))
        Smaz("Zkouška z historie")
    End Sub

    Private Shared ReadOnly Property Import As frmImport
        Get
            Return DalsaRio.My.MyProject.Forms.frmImport
        End Get
    End Property

    ''' <summary>
    ''' Opens Nastroje > import and export, chooses the separator, quotes and book (0 own, 1 central,
    ''' 2 history), presses the button and gives the file dialog the file; returns the messages.
    ''' </summary>
    Private Shared Function Soubor(ByVal Tlacitko As Func(Of Button), ByVal Cesta As String, ByVal Kniha As Integer, ByVal Strednik As Boolean, ByVal Uvozovky As Boolean) As String
        Return Ui.Modal(Sub()
                            Okno.ImportovatKontaktyToolStripMenuItem.PerformClick()
                            For Each Volba In {If(Strednik, Import.OptOdd2, Import.OptOdd1), {Import.OptSez1, Import.OptSez2, Import.OptSez3}(Kniha)}
                                Volba.Checked = True
                            Next
                            Import.ChkUvoz.Checked = Uvozovky
                            Tlacitko().PerformClick()
                        End Sub,
                        Sub(f)
                            If f.GetType.Name <> "DialogForm" Then f.Close() : Return
                            f.Controls.OfType(Of ComboBox).First(Function(c) c.GetType Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = Cesta
                            CType(f.AcceptButton, Button).PerformClick()
                        End Sub)
    End Function

    <Fact>
    Public Sub ImportedFilesReachTheBooksAndExportsWriteTheBooksAndTheHistory()
        Knihy()
        Dim Adresar = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath, IO.Path.GetRandomFileName)).FullName
        Try
            ' A CSV export with a header row of field names, commas and quotes, into the own book: a
            ' quoted comma, a contact already there, and a row with a field too many. Mail is the
            ' ending of E-mail.
            Dim Csv = IO.Path.Combine(Adresar, "kontakty.csv")
            IO.File.WriteAllLines(Csv, {"""Skupina"",""Jméno"",""Telefon"",""Mobil"",""Domů"",""E-mail"",""Mail""",
                                        """Import"",""Importovaný, Jan"",""0602000001"","""","""",""jan@test.cz"",""""",
                                        "Import,Chybný,0602000009,,,,,navíc",
                                        """Osobní"",""MUDr. Hájek"",""0224333444"","""","""","""",""""",
                                        """Import"",""Importovaná Eva"",""0602000002"",""0777000002"","""","""",""eva@test.cz"""}, Text.Encoding.Default)
            Dim Hlasky = Soubor(Function() Import.CmdOutlook, Csv, 0, False, True)
            Assert.Contains("Chybný,0602000009", Hlasky)
            Assert.Contains("Zpracováno řádků: 4 " & vbCrLf & "Nově přidáno: 2 " & vbCrLf & "Již v seznamu: 1 " & vbCrLf & "Chybných řádků: 1", Hlasky)
            ' A DSW file (fixed columns, no header), semicolons, into the central book: a short row, one
            ' without a name and one with a filled column past the known ones.
            Dim Dsw = IO.Path.Combine(Adresar, "kontakty.dsw")
            Dim Radek = Function(Jmeno As String, Sloupcu As Integer) String.Join(";", Enumerable.Range(0, Sloupcu).Select(Function(i) If(i = 5, "Import", If(i = 6, Jmeno, If(i = 18, "0602000003", If(i >= 40, "z DSW", ""))))))
            IO.File.WriteAllLines(Dsw, {Radek("Importovaný DSW", 41), "Import;krátký;řádek", Radek("", 41), Radek("Široký", 53)}, Text.Encoding.Default)
            Assert.Contains("Zpracováno řádků: 4 " & vbCrLf & "Nově přidáno: 1 " & vbCrLf & "Již v seznamu: 0 " & vbCrLf & "Chybných řádků: 3", Soubor(Function() Import.Import, Dsw, 1, True, False))
            CekejSEW2("Importovaný, Jan", "Importovaná Eva", "Importovaný DSW")
            ' Exports: the own book with commas and quotes, the central one with semicolons, the history.
            Dim Pocty = Ui.Get(Function() {Okno.dt_Contacts.Select("Typ = 1").Length, Okno.dt_Contacts.Select("Typ = 0").Length, Okno.dt_History.Rows.Count})
            For Each k In {0, 1, 2}
                Dim Cesta = IO.Path.Combine(Adresar, "export" & k & ".csv")
                Assert.Contains("Bylo exportováno " & Pocty(k) & " záznamů.", Soubor(Function() Import.Export, Cesta, k, k = 1, k = 0))
                Dim Radky = IO.File.ReadAllLines(Cesta, Text.Encoding.Default)
                Assert.Equal(Pocty(k) + 1, Radky.Length)
                Assert.StartsWith({"""Group"",""NamePhone"",""TelephoneNumber"",""Mobile"",""HomePhone"",", "Group;NamePhone;TelephoneNumber;Mobile;HomePhone;", "Type,Start_Time,Long,NamePhone,TelephoneNumber,"}(k), Radky(0))
                Assert.Contains({"""Import"",""Importovaný, Jan"",""0602000001"","""","""",", "Import;Importovaný DSW;0602000003;;;", ""}(k), String.Join(vbLf, Radky))
            Next
            Assert.Contains("""jan@test.cz""", IO.File.ReadAllText(IO.Path.Combine(Adresar, "export0.csv"), Text.Encoding.Default))
            ' Without quotes, a key that ends another one still gets its column.
            Soubor(Function() Import.Export, IO.Path.Combine(Adresar, "bez.csv"), 0, False, False)
            Dim Bez = IO.File.ReadAllLines(IO.Path.Combine(Adresar, "bez.csv"), Text.Encoding.Default)
            Assert.Contains(",E-mail,", Bez(0))
            Assert.Contains(",Mail,", Bez(0))
            Assert.Contains("eva@test.cz", Bez.Single(Function(r) r.Contains("Importovaná Eva")))
            ' The stand-in has them after a new log-in.
            Klient.Prihlas("novak", "heslo1")
            Knihy()
            Assert.Equal({"1|0602000001|E-mail=jan@test.cz", "1|0602000002|Mail=eva@test.cz", "0|0602000003|Poznámka=z DSW"},
                         Ui.Get(Function() {"Importovaný, Jan", "Importovaná Eva", "Importovaný DSW"}.Select(Function(j) String.Join("|", Kontakt(j)("Typ"), Kontakt(j)("TelephoneNumber"), Kontakt(j)("Other"))).ToArray))
        Finally
            IO.Directory.Delete(Adresar, True)
            Knihy()
            Smaz(Ui.Get(Function() Okno.dt_Contacts.Select("Skupina = 'Import'").Select(Function(r) r("NamePhone").ToString).ToArray))
        End Try
    End Sub

    ''' <summary>Nastroje > Jazyk, English and back: frmStart makes the main window anew each time.</summary>
    Private Shared Sub NoveOkno()
        For Each Jazyk In {"radEn|State: idle", "radCZ|Stav: volno"}
            Dim Stare = Ui.Get(Function() Okno)
            Ui.Modal(Sub() Stare.JazykToolStripMenuItem.PerformClick(),
                     Sub(f)
                         CType(f.Controls.Find(Jazyk.Split("|"c)(0), True)(0), RadioButton).Checked = True
                         CType(f, frmLanguage).Button_OK.PerformClick()
                     End Sub)
            Ui.WaitFor(Function() Application.OpenForms.OfType(Of frmClientDORMETOR).Any(Function(o) o IsNot Stare AndAlso o.Visible) AndAlso
                           Okno.ToolStripStatusTelefon.Text = Jazyk.Split("|"c)(1), 30, "the main window made anew")
        Next
        Knihy()
    End Sub

    ''' <summary>Twice: the second time after the main window was made anew, whose contacts the picker must list.</summary>
    <Fact>
    Public Sub NumberPickedFromTheBooksIsDialledAsTheHeldCallsNewParty()
        Knihy()
        CekejStav(3)
        For Each Kolo In {1, 2}
            If Kolo = 2 Then NoveOkno()
            Using Eva As New Telefon("svoboda", "heslo2")
                Try
                    Ui.Run(Sub()
                               Okno.TabControl1.SelectedTab = Okno.TabPage2
                               Okno.TextBoxDial.Text = "202"
                               Okno.MyButton_Zeleny.PerformClick()
                           End Sub)
                    Eva.Cekej("DISC")
                    Eva.Posli("ANSS")
                    CekejStav(2)
                    Dim Pred = Ui.Get(Function() Okno.dt_History.Rows.Count)
                    ' Hovor > Pridrzet: the picker filtered by text and group, a contact's telephone icon, OK.
                    Dim Nabidka As String() = Nothing, Vybrano As String = "", Hvezda As Integer = -1
                    Ui.Modal(Sub() Okno.ToolStripMenuItem_PridrzetHovor.PerformClick(),
                             Sub(f)
                                 Dim Seznam = CType(f, frmSeznamV)
                                 Seznam.TextBox_Filtr_TelefonniSeznam.Text = "0*["
                                 Hvezda = Seznam.TemplateListBox1.Items.Count
                                 Seznam.TextBox_Filtr_TelefonniSeznam.Text = "0"
                                 Seznam.ComboBox_VyberSkupiny.SelectedItem = "Dodavatelé"
                                 Nabidka = Seznam.TemplateListBox1.Items.Cast(Of DataRowView).Select(Function(r) r("NamePhone").ToString).OrderBy(Function(j) j).ToArray
                                 If Nabidka.Contains("Autoservis Kovář") Then Klikni(Seznam.TemplateListBox1, Radek(Seznam.TemplateListBox1, "NamePhone", "Autoservis Kovář"), "PB_TelephoneNumber")
                                 Vybrano = Seznam.TextBox1.Text
                                 Seznam.Button1.PerformClick()
                             End Sub)
                    Assert.Equal({"Autoservis Kovář", "Tiskárna Merkur"}, Nabidka)
                    ' Wildcard and bracket characters are searched for as typed.
                    Assert.Equal(0, Hvezda)
                    Assert.Equal("0241555666", Vybrano)
                    ' Eva waits on hold while the number rings back, then talks.
                    Ui.WaitFor(Function() RozhraniServer.IsInPridrzeni() = "202", 10, "the held call")
                    CekejStav(11)
                    CekejStav(2)
                    Ui.Run(Sub() Okno.MyButton_Cerveny.PerformClick())
                    Ui.WaitFor(Function() Okno.dt_History.Rows.Count > Pred, 10, "the SADC of the call")
                    Assert.Equal("0241555666", Ui.Get(Function() Okno.dt_History.Rows(Okno.dt_History.Rows.Count - 1)("TelephoneNumber").ToString))
                Finally
                    Zavesit(Eva)
                End Try
            End Using
        Next
    End Sub
End Class
