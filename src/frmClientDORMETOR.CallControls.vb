' Wires the main window's menus, tray icon, dial keypad and green/red buttons to the Pob_*
' telephony calls, and also filters and sorts the call history view, switches menus between the
' logged-in and logged-out states, and shows or hides the window according to settings read by
' RegGet. Call actions that need a number get it from Zjisti_Cislo, which takes Seznam_Number
' first and clears it, and otherwise reads the selection on the active tab, with "%" meaning
' nothing usable was found. The keypad, TextBoxDial and UserDisplay.VytocitCislo are kept in step
' through each other's change events. History filtering joins FilterH_Vyber with FilterH_Skupina
' into DataH.RowFilter, so whichever part changes must rebuild the whole expression.
Partial Public Class frmClientDORMETOR
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the text part of the history filter on every keystroke and reapplies it together
    ''' with the group part. With the HledejOdHistorie setting at its default, typing Nov gives
    ''' NamePhone LIKE '*Nov*', which matches anywhere in the value; with the setting at "0" it
    ''' gives 'Nov*', which matches only from the start of the value.
    ''' </summary>
    Private Sub TextBox_Filtr_Historie_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Filtr_Historie.TextChanged
        ''----- Aktivovane vyhledavaní od začátku textu nebo od začátku slova -----
        Dim find_od_text As Boolean = IIf(RegGet("HledejOdHistorie", "1", "Konstanty") = "0", False, True)

        ' Nothing is filtered until DataC exists and reports IsInitialized, so early text events
        ' during form setup are ignored.
        If Not DataC Is Nothing AndAlso DataC.IsInitialized Then
            If Len(TextBox_Filtr_Historie.Text) = 0 Then
                ' Empty text removes only the text condition; the group condition in
                ' FilterH_Skupina still applies on the last line.
                FilterH_Vyber = ""
                TextBox_Filtr_Historie.BackColor = System.Drawing.SystemColors.Window '' obnova barvy pozadí
                PictureBox1.BorderStyle = Windows.Forms.BorderStyle.None   ' Vypnuti kresleni ramecku
            Else
                PictureBox1.BorderStyle = Windows.Forms.BorderStyle.Fixed3D   ' Zapnuti kresleni ramecku

                ' Apostrophes are doubled so the typed text stays inside the quoted literal of the
                ' RowFilter expression, e.g. O'Neil becomes O''Neil, and *, %, [ and ] are
                ' bracketed so LIKE takes them as typed, e.g. a*b becomes a[*]b.
                Dim hledanyText As String = System.Text.RegularExpressions.Regex.Replace(Replace(TextBox_Filtr_Historie.Text, "'", "''"), "[*%\[\]]", "[$0]")
                ' The three column tests are ORed inside parentheses, so the AND added below binds
                ' to the whole text condition and not only to its last column.
                FilterH_Vyber = "( NamePhone LIKE '" + IIf(find_od_text, "*", "").ToString + hledanyText + _
                             "*' OR TelephoneNumber LIKE '" + IIf(find_od_text, "*", "").ToString + hledanyText + _
                             "*' OR OtherSearch LIKE '" + IIf(find_od_text, "*", "").ToString + hledanyText + "*' )"

                ' A pink background and the framed picture box show that a text filter is active;
                ' both are reset when the box is emptied.
                TextBox_Filtr_Historie.BackColor = Color.LightPink      '' zmena barvy pozadí
            End If
            ' " AND " is inserted only when both parts are non-empty. For example, an empty text
            ' with FilterH_Skupina set leaves just the group condition, and two empty parts give
            ' an empty RowFilter, which shows every row.
            DataH.RowFilter = FilterH_Vyber + IIf((Len(FilterH_Vyber) <> 0) And (Len(FilterH_Skupina) <> 0), " AND ", "") + FilterH_Skupina
        End If
    End Sub

    ''' <summary>
    ''' Returns the history group selection to its first entry and puts the filter24no image back on
    ''' the button.
    ''' </summary>
    Private Sub Button_History_Vse_Click(sender As Object, e As EventArgs) Handles Button_History_Vse.Click
        ComboBox_Historie.SelectedIndex = 0
        Button_History_Vse.BackgroundImage = My.Resources.Resource1.filter24no
    End Sub

    ''' <summary>
    ''' Applies the sort chosen by HistSetridPodle (1 to 5) to DataH and checks only the matching
    ''' menu item. HistSetridDown reverses only the primary key, and Zacatek DESC stays as the
    ''' secondary key so equal keys list newest first. For example, 2 with Down False gives
    ''' "NamePhone,Zacatek DESC". Any value outside 1 to 5 leaves both the sort and the check marks
    ''' unchanged.
    ''' </summary>
    Private Sub HistSetrid()
        ' The direction menu item mirrors the flag before the sort is chosen.
        ToolStripMenuItemHistSesVzes.Checked = HistSetridDown

        Select Case HistSetridPodle
            Case 1
                ' IIf returns Object, so ToString turns the chosen sort expression back into a
                ' string for DataView.Sort.
                DataH.Sort = IIf(HistSetridDown = False, "Typ,NamePhone,Zacatek DESC", "Typ DESC,NamePhone,Zacatek DESC").ToString
                ToolStripMenuItemHistTypu.Checked = True
                ToolStripMenuItemHistNazvu.Checked = False
                ToolStripMenuItemHistDatumCas.Checked = False
                ToolStripMenuItemHistDelky.Checked = False
                ToolStripMenuItemHistTelCisla.Checked = False
            Case 2
                DataH.Sort = IIf(HistSetridDown = False, "NamePhone,Zacatek DESC", "NamePhone DESC,Zacatek DESC").ToString
                ToolStripMenuItemHistTypu.Checked = False
                ToolStripMenuItemHistNazvu.Checked = True
                ToolStripMenuItemHistDatumCas.Checked = False
                ToolStripMenuItemHistDelky.Checked = False
                ToolStripMenuItemHistTelCisla.Checked = False
            Case 3
                ' Sorting by date has no secondary key, so Down flips the only key from
                ' oldest-first to newest-first.
                DataH.Sort = IIf(HistSetridDown = False, "Zacatek", "Zacatek DESC").ToString
                ToolStripMenuItemHistTypu.Checked = False
                ToolStripMenuItemHistNazvu.Checked = False
                ToolStripMenuItemHistDatumCas.Checked = True
                ToolStripMenuItemHistDelky.Checked = False
                ToolStripMenuItemHistTelCisla.Checked = False
            Case 4
                DataH.Sort = IIf(HistSetridDown = False, "Delka,Zacatek DESC", "Delka DESC,Zacatek DESC").ToString
                ToolStripMenuItemHistTypu.Checked = False
                ToolStripMenuItemHistNazvu.Checked = False
                ToolStripMenuItemHistDatumCas.Checked = False
                ToolStripMenuItemHistDelky.Checked = True
                ToolStripMenuItemHistTelCisla.Checked = False
            Case 5
                DataH.Sort = IIf(HistSetridDown = False, "TelephoneNumber,Zacatek DESC", "TelephoneNumber DESC,Zacatek DESC").ToString
                ToolStripMenuItemHistTypu.Checked = False
                ToolStripMenuItemHistNazvu.Checked = False
                ToolStripMenuItemHistDatumCas.Checked = False
                ToolStripMenuItemHistDelky.Checked = False
                ToolStripMenuItemHistTelCisla.Checked = True
        End Select
    End Sub

    Private Sub ToolStripMenuItem_ZmenitHeslo_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_ZmenitHeslo.Click
        frmPasswdChange.Show()
    End Sub


    Private Sub OAplikaciToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles OAplikaciToolStripMenuItem1.Click
        frmAboutBox1.Show()

    End Sub

    Private Sub NastaveníToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NastaveníToolStripMenuItem.Click
        ' The dialog is modal, so the Dispose below runs only after the user closes the settings
        ' window.
        frmSetting.ShowDialog()
        ' Under Mono a dialog kept after the main window was made anew (opacity, taskbar) is later
        ' found disposed when shown again; each opening gets a new one.
        frmSetting.Dispose()

    End Sub


    Private Sub ToolStripMenuItem_Ukoncit_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Ukoncit.Click
        Me.Close()

    End Sub

    Private Sub StavovýŘádekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StavovýŘádekToolStripMenuItem.Click
        ' Only flips the check mark; the CheckedChanged handler below does the showing or hiding,
        ' so code that sets Checked directly gets the same result.
        StavovýŘádekToolStripMenuItem.Checked = Not StavovýŘádekToolStripMenuItem.Checked
    End Sub

    Private Sub StavovýŘádekToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles StavovýŘádekToolStripMenuItem.CheckedChanged
        StatusStrip1.Visible = StavovýŘádekToolStripMenuItem.Checked
    End Sub

    Private Sub ZáložkyVytáčeníToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZáložkyVytáčeníToolStripMenuItem.Click
        ' Same pattern as the status bar: the click toggles Checked and the CheckedChanged handler
        ' sets the tab control's visibility.
        ZáložkyVytáčeníToolStripMenuItem.Checked = Not ZáložkyVytáčeníToolStripMenuItem.Checked

    End Sub

    Private Sub ZáložkyVytáčeníToolStripMenuItem_CheckedChanged(sender As Object, e As EventArgs) Handles ZáložkyVytáčeníToolStripMenuItem.CheckedChanged
        TabControl1.Visible = ZáložkyVytáčeníToolStripMenuItem.Checked
    End Sub


    Private Sub ToolStripMenuItem_Display_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Display.Click
        ' The click toggles Checked and the CheckedChanged handler shows or hides UserDisplay.
        ToolStripMenuItem_Display.Checked = Not ToolStripMenuItem_Display.Checked

    End Sub

    Private Sub ToolStripMenuItem_Display_CheckedChanged(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Display.CheckedChanged
        UserDisplay.Visible = ToolStripMenuItem_Display.Checked

    End Sub

    Private Sub ToolStripMenuItem_VolaniZpet_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_VolaniZpet.Click
        Pob_CallBack()

    End Sub

    Private Sub ToolStripMenuItem_OdchoziHovor_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_OdchoziHovor.Click
        ' Zjisti_Cislo may return "%" when no number could be found, and that value is passed to
        ' Pob_Dial unchanged.
        Pob_Dial(Zjisti_Cislo)

    End Sub

    Private Sub ToolStripMenuItem_PrijmoutHovor_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_PrijmoutHovor.Click
        Pob_Answer()

    End Sub

    Private Sub ToolStripMenuItem_OdmitnoutHovor_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_OdmitnoutHovor.Click
        Pob_ClearConnection()

    End Sub

    Private Sub ToolStripMenuItem_OkamzitePredaniHovoru_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_OkamzitePredaniHovoru.Click
        ' The transfer target comes from the same lookup as dialing, so Seznam_Number, when set,
        ' takes priority over the selection on the active tab.
        Pob_PredatPrichoziHovor(Zjisti_Cislo)

    End Sub

    Private Sub ToolStripMenuItem_PridrzetHovor_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_PridrzetHovor.Click
        frmSeznamV.ShowDialog()
        ' Each opening gets a new picker: a kept one lists the contacts of the main window it was
        ' made with, which under Mono stays even after the main window is made anew (language).
        frmSeznamV.Dispose()
        ' Zjisti_Cislo runs only after the picker has closed, so a non-empty Seznam_Number at that
        ' point is used before the tab selection.
        Pob_Pridrzeni(Zjisti_Cislo)
    End Sub

    Private Sub ToolStripMenuItem_ZpetKcekajicimuHovoru_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_ZpetKcekajicimuHovoru.Click
        Pob_Zpet()

    End Sub

    Private Sub ToolStripMenuItem_PredatHovor_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_PredatHovor.Click
        Pob_Predani()

    End Sub

    Private Sub ToolStripMenuItem_Stridani_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Stridani.Click
        Pob_Stridani()

    End Sub

    Private Sub ToolStripMenuItem_Konference_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Konference.Click
        Pob_Konference()

    End Sub


    ''' <summary>
    ''' Puts the window in its logged-out state: call and contact menus are disabled while login and
    ''' Tools stay available, the tabs and both call buttons are disabled, and all four data tables
    ''' are emptied so no data from the previous session remains.
    ''' </summary>
    Private Sub NoLogin()
        ToolStripMenuItem_ZmenitHeslo.Enabled = False
        ToolStripMenuItem_Prihlasitse.Enabled = True
        ToolStripMenuItem_Odhlasitse.Enabled = False
        HovorToolStripMenuItem.Enabled = False
        NastrojeToolStripMenuItem.Enabled = True
        ToolStripMenuItem_Call.Enabled = False
        ToolStripMenuItem_AddVlastni.Enabled = False
        ToolStripMenuItem_AddCentralni.Enabled = False
        ImportovatKontaktyToolStripMenuItem.Enabled = False
        ToolStripMenuItem_SmazatVlastniSeznam.Enabled = False
        PřesměrováníHovorůToolStripMenuItem.Enabled = False
        NerušitToolStripMenuItem.Enabled = False
        ZtlumitMicrofonToolStripMenuItem.Enabled = False
        HlasováSchránkaToolStripMenuItem.Enabled = False
        OdeslatZprávuToolStripMenuItem.Enabled = False
        ToolStripMenuItem_Zobrazit.Enabled = False
        UserDisplay.Povolit = False
        TabControl1.Visible = False

        MyButton_Zeleny.Enabled = False
        MyButton_Cerveny.Enabled = False

        dt_Contacts.Clear()
        dt_History.Clear()
        dt_Call_Fronta.Clear()
        dt_Call_SA.Clear()
        ' Both contact filters are cleared before Filtr_TelefonniSeznam reapplies them, so the
        ' list does not keep the old search text or group for the next login.
        Filter_Skupina = ""
        Filter_Vyber = ""
        Filtr_TelefonniSeznam()

    End Sub

    ''' <summary>
    ''' Enables the logged-in menus. The call menu and the contact-list editing items follow
    ''' CALLModul and the Pravo_* rights, and the red button stays disabled here.
    ''' </summary>
    Private Sub Login()
        ' The Then branch is empty: when AsWindows is set to anything other than "0", password
        ' change keeps whatever state it had, which after NoLogin is disabled.
        If IIf(RegGet("AsWindows", "0", "PBXServer") = "0", False, True) Then
        Else
            ToolStripMenuItem_ZmenitHeslo.Enabled = True
        End If

        ToolStripMenuItem_Prihlasitse.Enabled = False
        ToolStripMenuItem_Odhlasitse.Enabled = True
        HovorToolStripMenuItem.Enabled = True
        NastrojeToolStripMenuItem.Enabled = True

        ToolStripMenuItem_Call.Enabled = CALLModul
        ToolStripMenuItem_AddVlastni.Enabled = Pravo_VlastniSeznam
        ToolStripMenuItem_AddCentralni.Enabled = Pravo_CentralniSeznam
        ToolStripMenuItem_SmazatVlastniSeznam.Enabled = Pravo_VlastniSeznam

        ImportovatKontaktyToolStripMenuItem.Enabled = True
        PřesměrováníHovorůToolStripMenuItem.Enabled = True
        NerušitToolStripMenuItem.Enabled = True
        ZtlumitMicrofonToolStripMenuItem.Enabled = True
        HlasováSchránkaToolStripMenuItem.Enabled = True
        OdeslatZprávuToolStripMenuItem.Enabled = True
        ToolStripMenuItem_Zobrazit.Enabled = True

        ' The display is given the extension in Mpobocka before it is enabled.
        UserDisplay.Pobocka = Mpobocka
        UserDisplay.Povolit = True

        ' NoLogin hid the tabs; this restores the user's choice from the menu check mark.
        TabControl1.Visible = ZáložkyVytáčeníToolStripMenuItem.Checked



        MyButton_Zeleny.Enabled = True
        MyButton_Cerveny.Enabled = False



    End Sub

    ''' <summary>
    ''' Hides the call-handling and feature items when the server type is exactly "3000" and shows
    ''' them for any other string. Only Visible is changed; Enabled stays under the control of Login
    ''' and NoLogin.
    ''' </summary>
    Friend Sub Set_Menu(ByVal TypPBX As String)
        ''----- Dle typu nadrizeného serveru behem loginu provede uporounost -----
        Dim flag As Boolean
        If TypPBX = "3000" Then
            flag = False
        Else
            flag = True
        End If
        ToolStripMenuItem_OkamzitePredaniHovoru.Visible = flag
        ToolStripMenuItem_PridrzetHovor.Visible = flag
        ToolStripMenuItem_ZpetKcekajicimuHovoru.Visible = flag
        ToolStripMenuItem_PredatHovor.Visible = flag
        ToolStripMenuItem_Stridani.Visible = flag
        ToolStripMenuItem_Konference.Visible = flag
        ToolStripMenuItem_VolaniZpet.Visible = flag
        ToolStripMenuItem_Call.Visible = flag


        PřesměrováníHovorůToolStripMenuItem.Visible = flag
        NerušitToolStripMenuItem.Visible = flag
        ZtlumitMicrofonToolStripMenuItem.Visible = flag
        HlasováSchránkaToolStripMenuItem.Visible = flag
        OdeslatZprávuToolStripMenuItem.Visible = flag


    End Sub


    ''' <summary>
    ''' Appends two generated rows to the contact table and two to the history table. Each list is
    ''' unbound while rows are added and bound again afterwards.
    ''' </summary>
    Public Sub CreateDataSourceC2()
        Dim Row As DataRow
        Dim i As Integer

        TemplateListBox1.DataSource = Nothing
        For i = 0 To 1

            Row = dt_Contacts.NewRow()                         ' naplní všecni fieldy
            Randomize()
            ' Index is the row count before the add, so the new rows continue the numbering: with
            ' 5 existing rows they get 5 and 6.
            Row("Index") = dt_Contacts.Rows.Count
            Row("IndexAppl") = dt_Contacts.Rows.Count

            ' Int(66 * Rnd()) lies in 0 to 65, so the group names run from "Skupina 1" to "Skupina
            ' 66"; Typ below is 0 to 3 and Status is 1 to 6.
            Row("Skupina") = "Skupina " + CStr(CInt(Int((66 * Rnd()) + 1)))

            Row("Typ") = CInt(Int((4 * Rnd())))
            Row("Status") = CInt(Int((6 * Rnd()) + 1))
            Row("NamePhone") = GenerujJmena()
            Row("TelephoneNumber") = GenerujTelCislo() + " - " + dt_Contacts.Rows.Count.ToString

            ' Only the second generated contact (i = 1) gets mobile and home numbers; the first
            ' gets empty strings in both columns.
            Row("Mobile") = IIf(i = 1, GenerujTelCislo(), "")
            Row("HomePhone") = IIf(i = 1, GenerujTelCislo(), "")

            dt_Contacts.Rows.Add(Row)
        Next

        TemplateListBox1.ControlStaticTooltipTextClear()
        TemplateListBox1.DataSource = DataC


        TemplateListBox2.DataSource = Nothing
        For i = 0 To 1

            Row = dt_History.NewRow()                         ' naplní všecni fieldy
            Randomize()
            ' History Index is the loop counter, so every call writes 0 and 1 whatever rows
            ' already exist.
            Row("Index") = i
            Row("Typ") = CInt(Int((6 * Rnd()) + 1))
            ' The start time is now plus 1 to 20 days and then plus 1 to 20 hours, so every
            ' generated call lies in the future; Delka is 1 to 600.
            Row("Zacatek") = DateAdd(DateInterval.Hour, CInt(Int((20 * Rnd()) + 1)), (DateAdd(DateInterval.Day, CInt(Int((20 * Rnd()) + 1)), Now())))
            Row("Delka") = CInt(Int((600 * Rnd()) + 1))
            Row("NamePhone") = GenerujJmena()
            Row("TelephoneNumber") = i.ToString + "-" + GenerujTelCislo()

            dt_History.Rows.Add(Row)
        Next
        TemplateListBox2.DataSource = DataH


    End Sub

    ''' <summary>
    ''' Appends two generated rows to the call queue table and two to the group table, then binds
    ''' each to its list. The group rows carry fixed group values, and their two state columns are 0
    ''' or 1.
    ''' </summary>
    Public Sub CreateDataSourceCall()
        Dim Row As DataRow
        Dim i As Integer

        For i = 0 To 1

            Row = dt_Call_Fronta.NewRow()                         ' naplní všecni fieldy
            Randomize()
            TemplateListBox3.DataSource = Nothing
            Row("Index") = dt_Contacts.Rows.Count
            Row("Call_Typ") = CInt(Int((4 * Rnd())))
            Row("SkupinaSA") = "222"

            Row("NamePhone") = GenerujJmena()
            Row("TelephoneNumber") = GenerujTelCislo() + " - " + dt_Contacts.Rows.Count.ToString

            dt_Call_Fronta.Rows.Add(Row)
        Next
        TemplateListBox3.ControlStaticTooltipTextClear()
        TemplateListBox3.DataSource = DataCall_Fronta


        TemplateListBox4.DataSource = Nothing

        For i = 0 To 1

            Row = dt_Call_SA.NewRow()                         ' naplní všecni fieldy
            Randomize()
            Row("Index") = i
            Row("SkupinaSA") = "2222"
            Row("SkupinaSAName") = "MojeSA"
            ' Int(2 * Rnd()) is 0 or 1, the only two states generated.
            Row("StavPob") = CInt(Int((2 * Rnd())))
            Row("StavSA") = CInt(Int((2 * Rnd())))

            Row("NamePhone") = GenerujJmena()
            Row("TelephoneNumber") = i.ToString + "-" + GenerujTelCislo()

            dt_Call_SA.Rows.Add(Row)
        Next
        TemplateListBox4.DataSource = DataCall_SA
    End Sub


    ''' <summary>
    ''' Adds a row to the contact view and deletes it again at the last index, where AddNew placed
    ''' it. The row count ends unchanged, but the view raises its list-change notifications to bound
    ''' controls.
    ''' </summary>
    Private Sub RefreshRecords()
        DataC.AddNew()
        DataC.Delete(DataC.Count - 1)
    End Sub

    Private Sub MyButton_Zeleny_Click(sender As Object, e As EventArgs) Handles MyButton_Zeleny.Click

        Stisk_Zeleny()

    End Sub

    ''' <summary>
    ''' The green action depends on the extension state: while ringing it answers, while idle it
    ''' dials the number from Zjisti_Cislo, and in any other state it does nothing. Both the button
    ''' and Enter in TextBoxDial come here.
    ''' </summary>
    Private Sub Stisk_Zeleny()
        Select Case AktStavPobocky
            Case S01_ringState
                Pob_Answer()

            Case S03_idleState
                Pob_Dial(Zjisti_Cislo)

        End Select
    End Sub

    ''' <summary>
    ''' Picks the number for a call action in this order: Seznam_Number, then the active tab's
    ''' selection. "%" is returned whenever no number can be found.
    ''' </summary>
    Private Function Zjisti_Cislo() As String         ' zjišťuje potřebné číslo ze struktury 
        Dim row As Data.DataRowView
        Dim Fn As Integer

        ' Len is used as a Boolean, so any non-empty Seznam_Number wins; it is cleared at once so
        ' it is used by one call only.
        If Len(Seznam_Number) Then        ' přednostní jsou data která přicházejí ze SC 
            Zjisti_Cislo = Seznam_Number
            Seznam_Number = ""
        Else
            Select Case Me.TabControl1.SelectedTab.Name
                Case "TabPage1" '' Seernam kontaktu

                    ' With no selection or an empty list, the contact tab falls back to the raw
                    ' text of its filter box, which may itself be empty.
                    If ((TemplateListBox1.SelectedIndex <> -1) And (TemplateListBox1.Items.Count <> 0)) Then

                        row = TemplateListBox1.Items(TemplateListBox1.SelectedIndex)

                        '' vyhledá první neprázdné číslo pokud je ve filedech - Čísla
                        Fn = 6
                        ' Scans columns 6, 7 and 8 for the first non-empty number. For example,
                        ' with column 6 empty and column 7 holding 123, Fn stops at 7 and 123 is
                        ' returned; with all three empty Fn reaches 9 and the result is "%".
                        While ((Len(row.Item(Fn)) = 0) AndAlso (Fn <= 8))
                            Fn = Fn + 1
                        End While
                        '' pokud je sem dekodovat, je řádek označen
                        If Fn <= 8 Then
                            ' When Fn is 8 or less the loop stopped on a non-empty value, so this
                            ' test passes and "%" is not reached here.
                            If Len(row.Item(Fn)) Then
                                Zjisti_Cislo = row.Item(Fn).ToString
                            Else
                                Zjisti_Cislo = "%"
                            End If
                        Else
                            Zjisti_Cislo = "%"  ''- chyba cent.seznam !
                        End If
                    Else
                        Zjisti_Cislo = TextBox_Filtr_TelefonniSeznam.Text
                    End If

                Case "TabPage2"                         ''' display
                    ' The display tab dials whatever has been typed or pasted into the display's
                    ' number.
                    If Len(UserDisplay.VytocitCislo) Then
                        Zjisti_Cislo = UserDisplay.VytocitCislo
                    Else
                        Zjisti_Cislo = "%"  ''- chyba display !
                    End If

                Case "TabPage3"                        '' historie
                    If ((TemplateListBox2.SelectedIndex <> -1) And (TemplateListBox2.Items.Count <> 0)) Then
                        ''        .SelectedIndex je z Items
                        row = TemplateListBox2.Items(TemplateListBox2.SelectedIndex)
                        ' History rows keep the number in column 6; an empty value there gives
                        ' "%".
                        If Len(row.Item(6)) Then              '  označen
                            Zjisti_Cislo = row.Item(6).ToString
                        Else
                            Zjisti_Cislo = "%"    ''- chyba history !
                        End If
                    Else
                        Zjisti_Cislo = "%"    ''- chyba history !
                    End If
                ' Any tab with a name other than the three above returns "%".
                Case Else
                    Zjisti_Cislo = "%"    ''- chyba other !
            End Select
        End If
    End Function

    Private Sub MyButton_Cerveny_Click(sender As Object, e As EventArgs) Handles MyButton_Cerveny.Click
        ' States 0 to 2 and 4 to 13 clear the connection; state 3 and any value above 13 ignore
        ' the red button.
        Select Case AktStavPobocky
            Case 0, 1, 2, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13
                Pob_ClearConnection()

        End Select
    End Sub

    Private Sub MyButton_Stredni_Click(sender As Object, e As EventArgs) Handles MyButton_Stredni.Click
    End Sub

    Private Sub Key1_Click(sender As Object, e As EventArgs) Handles Key1.Click
        ' Each keypad key appends one character to the display number; Change_DialNumber then
        ' carries it to TextBoxDial.
        UserDisplay.VytocitCislo = UserDisplay.VytocitCislo + "1"
    End Sub

    Private Sub Key2_Click(sender As Object, e As EventArgs) Handles Key2.Click
        UserDisplay.VytocitCislo = UserDisplay.VytocitCislo + "2"
    End Sub

    Private Sub Key3_Click(sender As Object, e As EventArgs) Handles Key3.Click
        UserDisplay.VytocitCislo = UserDisplay.VytocitCislo + "3"

    End Sub

    Private Sub Key4_Click(sender As Object, e As EventArgs) Handles Key4.Click
        UserDisplay.VytocitCislo = UserDisplay.VytocitCislo + "4"

    End Sub

    Private Sub Key5_Click(sender As Object, e As EventArgs) Handles Key5.Click
        UserDisplay.VytocitCislo = UserDisplay.VytocitCislo + "5"

    End Sub

    Private Sub Key6_Click(sender As Object, e As EventArgs) Handles Key6.Click
        UserDisplay.VytocitCislo = UserDisplay.VytocitCislo + "6"

    End Sub

    Private Sub Key7_Click(sender As Object, e As EventArgs) Handles Key7.Click
        UserDisplay.VytocitCislo = UserDisplay.VytocitCislo + "7"

    End Sub

    Private Sub Key8_Click(sender As Object, e As EventArgs) Handles Key8.Click
        UserDisplay.VytocitCislo = UserDisplay.VytocitCislo + "8"

    End Sub

    Private Sub Key9_Click(sender As Object, e As EventArgs) Handles Key9.Click
        UserDisplay.VytocitCislo = UserDisplay.VytocitCislo + "9"

    End Sub

    Private Sub KeyHvezda_Click(sender As Object, e As EventArgs) Handles KeyHvezda.Click
        UserDisplay.VytocitCislo = UserDisplay.VytocitCislo + "*"

    End Sub

    Private Sub Key0_Click(sender As Object, e As EventArgs) Handles Key0.Click
        UserDisplay.VytocitCislo = UserDisplay.VytocitCislo + "0"

    End Sub

    Private Sub KeyKrizek_Click(sender As Object, e As EventArgs) Handles KeyKrizek.Click
        UserDisplay.VytocitCislo = UserDisplay.VytocitCislo + "#"

    End Sub

    Private Sub KeyBackspace_Click(sender As Object, e As EventArgs) Handles KeyBackspace.Click
        ' Does nothing on an empty number; otherwise it drops the last character, for example 1234
        ' becomes 123.
        If Len(UserDisplay.VytocitCislo) Then
            UserDisplay.VytocitCislo = UserDisplay.VytocitCislo.Substring(0, Len(UserDisplay.VytocitCislo) - 1)
        End If
    End Sub

    Private Sub TextBoxDial_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxDial.KeyPress
        ' Enter in the dial box acts like the green button, answering or dialing according to the
        ' state.
        If e.KeyChar = vbCr Then
            Stisk_Zeleny()
        End If

    End Sub

    Private Sub TextBoxDial_TextChanged(sender As Object, e As EventArgs) Handles TextBoxDial.TextChanged
        ' Typing in the box updates the display number; the display's Change_DialNumber event
        ' below writes changes back the other way.
        UserDisplay.VytocitCislo = TextBoxDial.Text

    End Sub

    Private Sub UserDisplay_Change_DialNumber(Number As String) Handles UserDisplay.Change_DialNumber
        TextBoxDial.Text = Number
    End Sub


    Private Sub NotifyIcon1_BalloonTipClicked(sender As Object, e As EventArgs) Handles NotifyIcon1.BalloonTipClicked
        ' Clicking the balloon answers only while the extension is ringing; in other states the
        ' click is ignored.
        If AktStavPobocky = S01_ringState Then
            Pob_Answer()
        End If
    End Sub

    Private Sub NotifyIcon1_DoubleClick(sender As Object, e As EventArgs) Handles NotifyIcon1.DoubleClick
        ' Double-click and mouse double-click both restore the window through Zobraz.
        Me.Zobraz()
    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        Me.Zobraz()
    End Sub

    Private Sub ToolStripMenuItem_TryPrijmoutHovor_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_TryPrijmoutHovor.Click
        Pob_Answer()
    End Sub

    Private Sub ToolStripMenuItem_TryOdmitnoutHovor_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_TryOdmitnoutHovor.Click
        Pob_ClearConnection()
    End Sub

    Private Sub ToolStripMenuItem1_Try_Ukoncit_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1_Try_Ukoncit.Click
        ' Close is followed by End, which ends the whole process immediately.
        Close()
        End
    End Sub

    Private Sub ToolStripMenuItem_Zobrazit_HiPath_CTI_klienta_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Zobrazit_HiPath_CTI_klienta.Click
        Zobraz()
    End Sub

    ''' <summary>
    ''' Restores and raises the window. TopMost is first forced on so the window comes above others,
    ''' and then it is set from VzdyNaVrchu, which is off by default. Taskbar button and tray icon
    ''' follow ZobrLista and ZobrOznamOblast, both on by default.
    ''' </summary>
    Private Sub Zobraz()
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        Me.BringToFront()
        Me.TopMost = True
        Me.ShowInTaskbar = IIf(RegGet("ZobrLista", "1", "Konstanty") = "0", False, True)

        NotifyIcon1.Visible = IIf(RegGet("ZobrOznamOblast", "1", "Konstanty") = "0", False, True)
        Me.TopMost = IIf(RegGet("VzdyNaVrchu", "0", "Konstanty") = "0", False, True)
    End Sub


    Private Sub Skryj()
        Me.WindowState = FormWindowState.Minimized
        ' The window is hidden only when the taskbar button is off and the tray icon is on, so it
        ' can still be reached from the tray; in every other case it just stays minimized.
        If Not CBool(IIf(RegGet("ZobrLista", "1", "Konstanty") = "0", False, True)) Then
            If CBool(IIf(RegGet("ZobrOznamOblast", "1", "Konstanty") = "0", False, True)) Then
                Me.Hide()
            End If
        End If
        Me.ShowInTaskbar = IIf(RegGet("ZobrLista", "1", "Konstanty") = "0", False, True)
        NotifyIcon1.Visible = IIf(RegGet("ZobrOznamOblast", "1", "Konstanty") = "0", False, True)
    End Sub


    ''' <summary>
    ''' Hides the window, the taskbar button and the tray icon together, whatever the settings say.
    ''' </summary>
    Private Sub SkryjAll()
        Me.Hide()
        Me.ShowInTaskbar = False
        NotifyIcon1.Visible = False
    End Sub

    Private Sub OnlineToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OnlineToolStripMenuItem.Click
        ' Presence codes used by the menu: 0 online, 3, 4, 5 and 6 for the other states, each with
        ' its own indicator color below.
        Call NastavStavPobocky(0)
    End Sub


    Private Sub DovolenáToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DovolenáToolStripMenuItem.Click
        Call NastavStavPobocky(3)

    End Sub

    Private Sub MimoFirmuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MimoFirmuToolStripMenuItem.Click
        Call NastavStavPobocky(4)

    End Sub

    Private Sub NepřítomenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NepřítomenToolStripMenuItem.Click
        Call NastavStavPobocky(5)
    End Sub

    Private Sub PřítomenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PřítomenToolStripMenuItem.Click
        Call NastavStavPobocky(6)

    End Sub

    ''' <summary>
    ''' Saves the code under StavPobocky, sends it through Pob_ClientPobockaStav and sets the status
    ''' indicator image. A code other than 0 and 3 to 6 is still saved and sent, but the image stays
    ''' as it was.
    ''' </summary>
    Private Sub NastavStavPobocky(Stav As Integer)
        RegSet("StavPobocky", Stav.ToString, "Konstanty")
        Pob_ClientPobockaStav(Stav)

        Select Case Stav
            Case 0
                ToolStripDropDownButtonKdeJsem.Image = My.Resources.Resource1.Zelena
            Case 3
                ToolStripDropDownButtonKdeJsem.Image = My.Resources.Resource1.Cervena
            Case 4
                ToolStripDropDownButtonKdeJsem.Image = My.Resources.Resource1.Fialova
            Case 5
                ToolStripDropDownButtonKdeJsem.Image = My.Resources.Resource1.Zluta
            Case 6
                ToolStripDropDownButtonKdeJsem.Image = My.Resources.Resource1.Modra
        End Select


    End Sub


    Private Sub dt_Contacts_RowDeleted(sender As Object, e As DataRowChangeEventArgs) Handles dt_Contacts.RowDeleted
        ' After each deletion the contacts tab tooltip shows the remaining row count between the
        ' two resource messages.
        TabControl1.TabPages("TabPage1").ToolTipText = My.Resources.Resource1.Seznam_Msg1 + " " + dt_Contacts.Rows.Count.ToString + " " + My.Resources.Resource1.Seznam_Msg2
    End Sub

End Class
