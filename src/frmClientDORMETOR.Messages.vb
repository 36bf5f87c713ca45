Imports System.Text.RegularExpressions
Partial Public Class frmClientDORMETOR
    Inherits Form

    ''' <summary>
    ''' Vykonej drains the receive buffer one message at a time. Each message ends in Tab followed
    ''' by CR. Its first four characters select a Case below, and the tab-terminated fields after
    ''' them go into Parametry. A message whose terminator has not arrived yet stays in UdelejPrikaz
    ''' until the next call.
    ''' </summary>
    Private Sub Vykonej()
        Dim p_Typ As String
        Dim PrikazTEL As String
        ' Slots 0 to 40, so a message can carry up to 41 fields; each message fills them from
        ' index 0 and the unused tail is reset to empty strings before dispatch.
        Dim Parametry(40) As String
        Dim Index As Integer
        Dim Index2 As Integer
        Dim c_Rows() As DataRow
        Dim novy_radek As DataRow
        Dim These As DataRow
        ' ReceiveNETData stays True while buffered messages are being dispatched and is cleared
        ' only after the loop ends.
        ReceiveNETData = True
        Dim i As Integer
        ' Appending keeps any incomplete tail left by an earlier call, so a message split across
        ' two socket reads is joined before it is parsed.
        UdelejPrikaz = UdelejPrikaz & ClientSock.GetData()
        ' The loop runs only while the buffer is longer than five characters and holds a Tab+CR
        ' terminator; whatever follows the last terminator remains buffered.
        Do While Len(UdelejPrikaz) > 5 AndAlso InStr(UdelejPrikaz, vbTab & vbCr) <> 0
            ' InStr is 1-based. For "TESC" Tab CR it returns 5, so Index is 6: the message keeps
            ' its trailing Tab, and both terminator characters are removed from the buffer.
            Index = InStr(UdelejPrikaz, vbTab & vbCr) + 1
            PrikazTEL = UdelejPrikaz.Substring(0, Index - 1)
            UdelejPrikaz = UdelejPrikaz.Substring(Index)
            ' The first four characters are the message type; the rest is the Tab-separated field
            ' list, still ending in the Tab kept above.
            p_Typ = PrikazTEL.Substring(0, 4)
            PrikazTEL = PrikazTEL.Substring(4)
            Dim counter As Integer
            counter = 0
            i = 1
            ' i starts at 1 only to enter the loop. Each pass copies the text before the next Tab
            ' into Parametry(counter). For "0" Tab "ABC" Tab, this gives Parametry(0)="0",
            ' Parametry(1)="ABC" and counter=2.
            Do While i <> 0
                i = InStr(1, PrikazTEL, vbTab)
                If i <> 0 Then
                    Parametry(counter) = PrikazTEL.Substring(0, i - 1)
                    PrikazTEL = PrikazTEL.Substring(i)
                    counter = counter + 1
                End If
            Loop
            Dim IndexZbytku As Integer
            ' Clearing the unused slots stops fields from an earlier, longer message leaking into
            ' this one, because the handlers read fixed indices such as Parametry(18) without
            ' checking counter.
            For IndexZbytku = counter To Parametry.GetUpperBound(0)
                Parametry(IndexZbytku) = ""
            Next
            ' A type with no matching Case is consumed from the buffer and ignored.
            Select Case p_Typ
                Case "LOGC"
                    ' Val of an empty or non-numeric field is 0, so such a result is handled the
                    ' same as an explicit 0 and takes the accepted-login path.
                    If Val(Parametry(0)) = 0 Then
                        Typ_PBX = Parametry(1)
                        ' The PBX type is also written to the registry under value "Type" in
                        ' section "PBXServer".
                        RegSet("Type", Typ_PBX, "PBXServer")
                        Mpobocka = Parametry(2) 'nastaveni cisla pobocky
                        Verze_Server = Parametry(3)
                        ' Fields 4 to 13 map onto Opravneni(0) to Opravneni(9), and any nonzero
                        ' number becomes True; for example Parametry(6)="1" sets Opravneni(2),
                        ' which enables TabPage4 below.
                        For Index = 4 To 13
                            Module1.Opravneni(Index - 4) = IIf(CInt(Val(Parametry(Index))) = 0, False, True)
                        Next
                        Pravo_CentralniSeznam = Module1.Opravneni(0)
                        Pravo_VlastniSeznam = Module1.Opravneni(1)
                        Zobrazeni = Val(Parametry(14))
                        ' Any value under 12345, including the 0 from an empty field, is replaced
                        ' by 34521.
                        If Zobrazeni < 12345 Then Zobrazeni = 34521
                        ' The session continues only when the server's version string equals the
                        ' client's Verze exactly; otherwise the else branch refuses the login.
                        If Verze_Server = Verze Then
                            RozhraniServer.Send("STAS")
                            ' Field 18 must be exactly "1". dt_CallNA is cleared before NAIS is
                            ' sent, so rows from an earlier session do not stay in the table that
                            ' the NAIC case fills.
                            If Parametry(18) = "1" Then 'uzivatel ma povoleny modul call center overview
                                CallSA_Modul = True
                                ' Looking up a page by key returns Nothing when it is absent, so a
                                ' repeated login message does not add the page twice.
                                If TabControl1.TabPages.Item("TabPage5") Is Nothing Then TabControl1.TabPages.Add(TabPage5)
                                dt_CallNA.Clear()
                                RozhraniServer.Send("NAIS")

                            Else
                                CallSA_Modul = False
                                ' The page is removed only if present, so logging in again without
                                ' the module leaves the tab set consistent.
                                If TabControl1.TabPages.Item("TabPage5") IsNot Nothing Then
                                    TabControl1.TabPages.Remove(TabControl1.TabPages.Item("TabPage5"))
                                End If

                            End If
                            If Module1.Opravneni(2) Then
                                CALLModul = True
                                ' TabPage4 is inserted at position 3 rather than appended, to keep
                                ' it at that place in the tab order.
                                If TabControl1.TabPages.Item("TabPage4") Is Nothing Then TabControl1.TabPages.Insert(3, TabPage4)
                                ' SASkupiny is a semicolon-separated list; each entry is sent
                                ' below as its own SAJ1 request.
                                SASkupiny = Parametry(15)
                            Else
                                CALLModul = False
                                If TabControl1.TabPages.Item("TabPage4") IsNot Nothing Then
                                    TabControl1.TabPages.Remove(TabControl1.TabPages.Item("TabPage4"))
                                End If
                            End If
                            ' Fields 16 and 17 overwrite Statni and Max_IntPobocky only when they
                            ' are non-empty, so an empty field keeps the earlier value.
                            If Len(Parametry(16)) <> 0 Then
                                Statni = Parametry(16) 'statni(zakaz tlaceni) - nastaveni zobrazovanych Prefixu na lince
                            End If
                            If Len(Parametry(17)) <> 0 Then
                                Max_IntPobocky = Val(Parametry(17)) 'maximalni delka interniho cisla - jen tam kde jsou ustredny
                            End If

                            ' The menu and the login state are set up before any of the follow-up
                            ' requests are sent.
                            Set_Menu(Typ_PBX)
                            Login()
                            If Cmd_Line = False Then
                                ' Interactive start-up sends a batch of queries; the Select has
                                ' cases for POS2, POB2, POC2, POH2, POV2 and ZKRC that consume the
                                ' matching replies.
                                RozhraniServer.Send("SALS0")
                                RozhraniServer.Send("SEZ10")
                                RozhraniServer.Send("SEZ11")
                                RozhraniServer.Send("POS1")
                                RozhraniServer.Send("POB1") 'zjisti nastaveni nerusit
                                RozhraniServer.Send("POC1")
                                RozhraniServer.Send("POH1")
                                RozhraniServer.Send("POV1")
                                RozhraniServer.Send("ZKRS")
                                ' Both operands of this And are evaluated. SASkupiny "12;34" sends
                                ' SAJ112 and SAJ134; an empty entry, such as one after a trailing
                                ' semicolon, sends a bare SAJ1.
                                If Len(SASkupiny) <> 0 And CALLModul Then
                                    Dim superList() As String = SASkupiny.Split(";")
                                    For Each s As String In superList
                                        RozhraniServer.Send("SAJ1" + s)
                                    Next
                                End If
                            Else
                                ' In command-line mode no queries are sent; CMD_Login_Stav 1
                                ' records success, and 2 is set in the failure branches.
                                CMD_Login_Stav = 1
                            End If
                            ' The tray tooltip shows the form title and the logged-in extension;
                            ' STOC resets it to the title alone.
                            NotifyIcon1.Text = Me.Text & " - " & Mpobocka
                        Else
                            ' Clearing Mpobocka makes every handler guarded by Len(Mpobocka)
                            ' ignore later telephony events until a successful login.
                            CMD_Login_Stav = 2
                            Mpobocka = ""
                            MsgBox("Nesouhlasí verze CTI Serveru (" & Verze_Server & ") s verzí CTI klienta (" & Verze & ")." & vbCrLf & "Nainstalujte prosím správnou verzi klienta.", MsgBoxStyle.Critical, "Nesouhlasí verze")
                            NoLogin()
                        End If
                    Else
                        ' A nonzero result code means the credentials were rejected; the session
                        ' ends the same way as on a version mismatch.
                        CMD_Login_Stav = 2
                        Mpobocka = ""
                        MsgBox("Zadali jste chybné jméno nebo heslo pro přihlášení.", MsgBoxStyle.Critical, "Chybné přihlášení")
                        NoLogin()
                    End If
                Case "STOC"
                    ' Mpobocka is cleared only on a zero result, but NoLogin and the tooltip reset
                    ' run for any result.
                    If Val(Parametry(0)) = 0 Then
                        Mpobocka = ""
                    End If
                    NoLogin()
                    NotifyIcon1.Text = Me.Text
                Case "PWDC"
                    ' A zero result shows the success box and any other value shows the failure
                    ' box.
                    If Val(Parametry(0)) = 0 Then
                        MsgBox("Vaše heslo bylo změněno.", MsgBoxStyle.Information, "Změna hesla")
                    Else
                        MsgBox("Vaše heslo nebylo změněno.", MsgBoxStyle.Critical, "Změna hesla")
                    End If
                Case "ZKRC"
                    'zkratky
                    If dt_Key.Rows.Count = 12 Then
                        For Index = 0 To 11
                            dt_Key.Rows.Item(Index).Item(0) = Parametry(Index * 3)
                            dt_Key.Rows.Item(Index).Item(2) = CInt(Val(Parametry(Index * 3 + 1)))
                            ' Column 2 keeps the numeric code and column 1 its Keys enum name, so
                            ' code 112 is shown as "F1".
                            dt_Key.Rows.Item(Index).Item(1) = CType(CInt(Val(Parametry(Index * 3 + 1))), Keys).ToString
                            ' Each modifier column is True when its MOD_ bit is set in the mask
                            ' field.
                            dt_Key.Rows.Item(Index).Item(3) = IIf((CInt(Val(Parametry(Index * 3 + 2))) And MOD_ALT) = 0, False, True)
                            dt_Key.Rows.Item(Index).Item(4) = IIf((CInt(Val(Parametry(Index * 3 + 2))) And MOD_CONTROL) = 0, False, True)
                            dt_Key.Rows.Item(Index).Item(5) = IIf((CInt(Val(Parametry(Index * 3 + 2))) And MOD_SHIFT) = 0, False, True)
                            dt_Key.Rows.Item(Index).Item(6) = IIf((CInt(Val(Parametry(Index * 3 + 2))) And MOD_WIN) = 0, False, True)
                        Next
                        ' The hotkeys are registered again so the new table takes effect at once.
                        RegisterKeyShort()
                    End If
                Case "SEF2", "SEN2", "SEL2", "SEI2" 'SEzNam
                    ' Entries are accepted only for this extension or when the owner field is
                    ' empty.
                    If Parametry(1) = Mpobocka Or Parametry(1) = "" Then
                        ' SEF2 unbinds the list box so rows can be added without it following each
                        ' change; SEL2 binds it again below.
                        If p_Typ = "SEF2" Then TemplateListBox1.DataSource = Nothing
                        ' The match key is IndexAppl (field 8) together with Typ (field 0). Each
                        ' matching row is overwritten; with no match, a new row gets Index =
                        ' current row count as text, so a table of 3 rows gives "3".
                        c_Rows = dt_Contacts.Select("IndexAppl = '" & Parametry(8).Trim & "' AND Typ='" & Parametry(0).Trim & "'")
                        If c_Rows.Count = 0 Then
                            novy_radek = dt_Contacts.NewRow
                            novy_radek.Item("Index") = dt_Contacts.Rows.Count.ToString.Trim
                            novy_radek.Item("IndexAppl") = Parametry(8).Trim
                            novy_radek.Item("Typ") = Parametry(0)
                            novy_radek.Item("Skupina") = Parametry(3).Trim
                            novy_radek.Item("NamePhone") = Parametry(2).Trim
                            novy_radek.Item("TelephoneNumber") = Parametry(4).Trim
                            novy_radek.Item("Mobile") = Parametry(5).Trim
                            novy_radek.Item("HomePHone") = Parametry(6).Trim
                            novy_radek.Item("Other") = Parametry(7).Trim
                            ' OtherSearch is the searchable form of Other produced by
                            ' ZbavSePolozek; both update paths keep them in step.
                            novy_radek.Item("OtherSearch") = ZbavSePolozek(Parametry(7).Trim)
                            dt_Contacts.Rows.Add(novy_radek)
                            novy_radek = Nothing
                        Else
                            For Index = 0 To c_Rows.GetUpperBound(0)
                                c_Rows(Index).BeginEdit()
                                c_Rows(Index).Item("IndexAppl") = Parametry(8).Trim
                                c_Rows(Index).Item("Typ") = Parametry(0)
                                c_Rows(Index).Item("Skupina") = Parametry(3).Trim
                                c_Rows(Index).Item("NamePhone") = Parametry(2).Trim
                                c_Rows(Index).Item("TelephoneNumber") = Parametry(4).Trim
                                c_Rows(Index).Item("Mobile") = Parametry(5).Trim
                                c_Rows(Index).Item("HomePHone") = Parametry(6).Trim
                                c_Rows(Index).Item("Other") = Parametry(7).Trim
                                c_Rows(Index).Item("OtherSearch") = ZbavSePolozek(Parametry(7).Trim)
                                c_Rows(Index).EndEdit()
                            Next
                        End If
                        ' SEL2 rebinds DataC, re-sorts with KontaktySetrid and selects the first
                        ' item when the list is not empty.
                        If p_Typ = "SEL2" Then
                            TemplateListBox1.DataSource = DataC
                            TemplateListBox1.Invalidate()
                            KontaktySetrid()
                            If TemplateListBox1.Items.Count <> 0 Then
                                TemplateListBox1.SelectedIndex = 0
                            End If
                        End If
                        ' Only SEL2 and SEI2 commit; rows from SEF2 and SEN2 stay in Added or
                        ' Modified state until one of those arrives.
                        If p_Typ = "SEL2" Or p_Typ = "SEI2" Then dt_Contacts.AcceptChanges()
                    End If
                Case "SED2" 'Smazani polozky
                    ' Field 0 "0" means the deletion succeeded; the local row is removed only when
                    ' exactly one row matches both IndexAppl and Index, otherwise nothing happens
                    ' and no message is shown.
                    If Parametry(0) = "0" Then
                        c_Rows = dt_Contacts.Select("IndexAppl = '" & Parametry(1).Trim & "' AND Index='" & Parametry(2).Trim & "'")
                        If c_Rows.Count = 1 Then
                            For Index = 0 To c_Rows.GetUpperBound(0)
                                c_Rows(Index).Delete()
                            Next
                            dt_Contacts.AcceptChanges()
                        End If
                    Else
                        MsgBox("Položku se nepovedlo smazat. Proveďte prosím obnovu seznamu.", MsgBoxStyle.Critical, "Položka nesmazána")
                    End If
                Case "POS2" 'Zmena cisla pobocky
                    ' Every contact row with this TelephoneNumber gets the new Status, committed
                    ' at once.
                    c_Rows = dt_Contacts.Select("TelephoneNumber='" & Parametry(0).Trim & "'")
                    If c_Rows.Count <> 0 Then
                        For Index = 0 To c_Rows.GetUpperBound(0)
                            c_Rows(Index).BeginEdit()
                            c_Rows(Index).Item("Status") = Parametry(1).Trim
                            c_Rows(Index).EndEdit()
                            c_Rows(Index).AcceptChanges()
                            Dim r As Rectangle
                            ' DataC is the view behind the list box, so the item's position there
                            ' gives its rectangle; only that item is repainted, not the whole
                            ' list. The Items.Count check covers a list box that holds fewer items
                            ' than the view.
                            For Index2 = 0 To DataC.Count - 1
                                If CInt(DataC.Item(Index2).Item("Index")) = CInt(c_Rows(Index).Item("Index")) AndAlso TemplateListBox1.Items.Count > Index2 Then
                                    r = TemplateListBox1.GetItemRectangle(Index2)
                                    TemplateListBox1.Invalidate(r)
                                    Exit For
                                End If
                            Next
                        Next

                    End If
                    If CALLModul Then
                        ' The same status change is copied to the call-center table as StavPob and
                        ' repainted in TemplateListBox4, but only while that module is enabled.
                        c_Rows = dt_Call_SA.Select("TelephoneNumber='" & Parametry(0).Trim & "'")
                        If c_Rows.Count <> 0 Then
                            For Index = 0 To c_Rows.GetUpperBound(0)
                                c_Rows(Index).BeginEdit()
                                c_Rows(Index).Item("StavPob") = Parametry(1).Trim
                                c_Rows(Index).EndEdit()
                                c_Rows(Index).AcceptChanges()
                                Dim r As Rectangle
                                For Index2 = 0 To DataCall_SA.Count - 1
                                    If CInt(DataCall_SA.Item(Index2).Item("Index")) = CInt(c_Rows(Index).Item("Index")) Then
                                        r = TemplateListBox4.GetItemRectangle(Index2)
                                        TemplateListBox4.Invalidate(r)
                                        Exit For
                                    End If
                                Next
                            Next
                        End If
                    End If
                Case "POA2" 'status pro ACDA ve smysl vsechny polozky
                    'Vlastni
                    Dim OpravneniOneLine(Parametry.GetUpperBound(0)) As String
                    ' The sized Dim is replaced by the Split result; field 0 holds numbers
                    ' separated by VerticalTab.
                    OpravneniOneLine = Parametry(0).Split(ControlChars.VerticalTab)
                    ' The checklist is rebuilt only while frmSendMsg is visible; when the form is
                    ' hidden, the message only runs the contact lookups.
                    If frmSendMsg.Visible Then frmSendMsg.CheckedListBox1.Items.Clear()
                    For Each s As String In OpravneniOneLine
                        If Len(s) <> 0 Then
                            c_Rows = dt_Contacts.Select("TelephoneNumber='" & s & "'")
                            If c_Rows.Count <> 0 Then
                                ' A contact in both books is listed once, or the message goes to it twice.
                                For Index = 0 To c_Rows.GetUpperBound(0)
                                    If frmSendMsg.Visible AndAlso Not frmSendMsg.CheckedListBox1.Items.Contains(c_Rows(Index).Item("NamePhone").ToString & " (" & s & ")") Then frmSendMsg.CheckedListBox1.Items.Add(c_Rows(Index).Item("NamePhone").ToString & " (" & s & ")")
                                Next
                            ElseIf frmSendMsg.Visible Then
                                ' A number with no contact row is listed as "Pobočka n (n)", using
                                ' the number itself as the name.
                                frmSendMsg.CheckedListBox1.Items.Add("Pobočka " & s & " (" & s & ")")
                            End If
                        End If
                    Next
                Case "SEE2", "SEW2" 'Editace skupiny - Vlastni
                    ' Only a single row matching Index (field 0) is updated; its IndexAppl becomes
                    ' field 1 and is committed at once.
                    c_Rows = dt_Contacts.Select("Index='" & Parametry(0).Trim & "'")
                    If c_Rows.Count = 1 Then
                        c_Rows(0).BeginEdit()
                        c_Rows(0).Item("IndexAppl") = Parametry(1).Trim
                        c_Rows(0).EndEdit()
                        c_Rows(0).AcceptChanges()
                    End If
                Case "POB2" 'Zmena Nerusit
                    ' The menu check is set only when field 0 is numerically 1; any other value,
                    ' including empty, clears it.
                    NerušitToolStripMenuItem.Checked = IIf(Val(Parametry(0)) = 1, True, False)
                Case "POC2" 'Zmena HL.SCHR
                    HlasováSchránkaToolStripMenuItem.Checked = IIf(Val(Parametry(0)) = 1, True, False)
                Case "POH2" 'Zmena Ztlum MIC
                    ZtlumitMicrofonToolStripMenuItem.Checked = IIf(Val(Parametry(0)) = 1, True, False)
                Case "POV2" 'Presmerovani hovoru
                    ' Presmerovani is set first, then frmForward.Init is called.
                    Presmerovani = Parametry(0)
                    frmForward.Init()
                Case "SAJ2"
                    ' Field 0 is split on ";": item 0 is the group id, item 1 its name, and items
                    ' from index 2 on are extension numbers, so "7;G;101;102" yields rows for 101
                    ' and 102 named in group "G (7)".
                    Dim OpravneniOneLine() As String = Parametry(0).Split(";") 'Jednotlive pobocky
                    For Index = 2 To OpravneniOneLine.Count - 1
                        ' index and Index are the same variable, since VB names are
                        ' case-insensitive.
                        If Len(OpravneniOneLine(index)) <> 0 Then
                            c_Rows = dt_Contacts.Select("TelephoneNumber='" & OpravneniOneLine(index) & "'") 'zda patri do vlastniho seznamu
                            novy_radek = dt_Call_SA.NewRow
                            ' Call-center Index values are 1-based (row count + 1), unlike the
                            ' 0-based count used for contacts.
                            novy_radek.Item("Index") = dt_Call_SA.Rows.Count + 1
                            novy_radek.Item("SkupinaSA") = OpravneniOneLine(0)
                            novy_radek.Item("SkupinaSAName") = OpravneniOneLine(1) & " (" & OpravneniOneLine(0) & ")"
                            novy_radek.Item("StavSA") = 0 'zatim je necinna
                            ' A number found in the contact book takes its name and current
                            ' Status; otherwise the row gets a generated name and StavPob 0.
                            If c_Rows.Count <> 0 Then
                                novy_radek.Item("NamePhone") = c_Rows(0).Item("NamePHone").ToString & " (" & OpravneniOneLine(Index) & ")"
                                novy_radek.Item("StavPob") = c_Rows(0).Item("Status")
                            Else
                                novy_radek.Item("NamePhone") = "Pobočka " & OpravneniOneLine(Index)
                                novy_radek.Item("StavPob") = 0
                            End If
                            novy_radek.Item("TelephoneNumber") = OpravneniOneLine(index)
                            ' A POK1 request is sent for each member, and the POK2 case fills in
                            ' its StavSA.
                            RozhraniServer.Send("POK1" & OpravneniOneLine(Index))
                            dt_Call_SA.Rows.Add(novy_radek)
                            novy_radek = Nothing
                        End If
                    Next
                    ' Rebinding after the loop makes TemplateListBox4 show the newly added rows.
                    TemplateListBox4.DataSource = DataCall_SA
                Case "POK2" 'Zobrazit stav pobocek
                    If CALLModul Then
                        ' StavSA is set on each call-center row with this number, committed, and
                        ' only that item is repainted, found by matching Index in DataCall_SA.
                        c_Rows = dt_Call_SA.Select("TelephoneNumber='" & Parametry(0).Trim & "'")
                        If c_Rows.Count <> 0 Then
                            For Index = 0 To c_Rows.GetUpperBound(0)
                                c_Rows(Index).BeginEdit()
                                c_Rows(Index).Item("StavSA") = Parametry(1).Trim
                                c_Rows(Index).EndEdit()
                                c_Rows(Index).AcceptChanges()
                                Dim r As Rectangle
                                For Index2 = 0 To DataCall_SA.Count - 1
                                    If CInt(DataCall_SA.Item(Index2).Item("Index")) = CInt(c_Rows(Index).Item("Index")) Then
                                        r = TemplateListBox4.GetItemRectangle(Index2)
                                        TemplateListBox4.Invalidate(r)
                                        Exit For
                                    End If
                                Next
                            Next
                        End If
                    End If
                Case "SAP2"
                    ' Queue rows are keyed by field 0. Field 1 selects the action: "2" deletes and
                    ' "3" updates an existing row, and "1" adds a row only when none exists. Other
                    ' combinations change nothing.
                    c_Rows = dt_Call_Fronta.Select("Index='" & Parametry(0) & "'")
                    If c_Rows.Count <> 0 Then
                        If Parametry(1) = "2" Then
                            For Each These In c_Rows
                                These.Delete()
                            Next
                            dt_Call_Fronta.AcceptChanges()
                        End If
                        If Parametry(1) = "3" Then
                            For Each These In c_Rows
                                These.Item("Call_Typ") = Parametry(5)
                                These.Item("SkupinaSA") = Parametry(2)
                                ' NamePhone joins field 3 and field 6 with a space, on both the
                                ' update and the insert path.
                                These.Item("NamePhone") = Parametry(3) & " " & Parametry(6)
                                These.Item("TelephoneNumber") = Parametry(3)
                                These.Item("ForwardTo") = Parametry(4)
                            Next
                            dt_Call_Fronta.AcceptChanges()
                        End If
                    Else
                        If Parametry(1) = "1" Then
                            Dim Radek_Fronta As DataRow
                            Radek_Fronta = dt_Call_Fronta.NewRow
                            Radek_Fronta.Item("Index") = Parametry(0)
                            Radek_Fronta.Item("Call_Typ") = Parametry(5)
                            Radek_Fronta.Item("SkupinaSA") = Parametry(2)
                            Radek_Fronta.Item("NamePhone") = Parametry(3) & " " & Parametry(6)
                            Radek_Fronta.Item("TelephoneNumber") = Parametry(3)
                            ' A newly queued entry starts with an empty ForwardTo; only action "3"
                            ' fills it, from field 4.
                            Radek_Fronta.Item("ForwardTo") = ""
                            dt_Call_Fronta.Rows.Add(Radek_Fronta)
                        End If
                    End If
                    ' The queue list is repainted after every SAP2, whether or not a row changed.
                    TemplateListBox3.Invalidate()
                Case "CEMC", "CEAC", "CATC" 'Vyber polozky v editacnim okne bez historie
                    ' CEMC unbinds the contact list before rows arrive; CERC binds it again.
                    If p_Typ = "CEMC" Then
                        TemplateListBox1.DataSource = Nothing
                    End If
                    ' There is no lookup first, so every one of these messages appends a new row
                    ' with Typ 4, even when the same entry arrives again.
                    Novy_Radek = dt_Contacts.NewRow
                    Novy_Radek.Item("Index") = dt_Contacts.Rows.Count.ToString.Trim
                    Novy_Radek.Item("IndexAppl") = Parametry(10).Trim
                    Novy_Radek.Item("Typ") = 4
                    Novy_Radek.Item("Skupina") = Parametry(1).Trim
                    Novy_Radek.Item("NamePhone") = Parametry(0).Trim
                    Novy_Radek.Item("TelephoneNumber") = Parametry(5).Trim
                    Novy_Radek.Item("Mobile") = Parametry(6).Trim
                    Novy_Radek.Item("HomePHone") = Parametry(7).Trim
                    ' Other is built from "key=value" pairs, each ended by VerticalTab, and empty
                    ' fields are skipped; field 2 "X" with field 8 "a@b" and the rest empty gives
                    ' "Adresa=X" VT "E-mail=a@b" VT.
                    Novy_Radek.Item("Other") = IIf(Len(Parametry(2)) <> 0, "Adresa=" & Parametry(2) & ControlChars.VerticalTab, "").ToString & IIf(Len(Parametry(3)) <> 0, "Město=" & Parametry(3) & ControlChars.VerticalTab, "").ToString & IIf(Len(Parametry(4)) <> 0, "PSČ=" & Parametry(4) & ControlChars.VerticalTab, "").ToString & IIf(Len(Parametry(8)) <> 0, "E-mail=" & Parametry(8) & ControlChars.VerticalTab, "").ToString & _
                            IIf(Len(Parametry(9)) <> 0, "Poznámka=" & Parametry(9) & ControlChars.VerticalTab, "").ToString
                    Novy_Radek.Item("OtherSearch") = ZbavSePolozek(Novy_Radek.Item("Other").ToString)
                    dt_Contacts.Rows.Add(Novy_Radek)
                    Novy_Radek = Nothing
                Case "CERC" 'Vyber polozky v editacnim okne a historii
                    ' This rebinding ends a batch begun by CEMC; HistSetrid re-sorts after it.
                    TemplateListBox1.DataSource = DataC
                    TemplateListBox1.Invalidate()
                    HistSetrid()
                Case "SAMC", "SALC", "SADC"
                    If p_Typ = "SAMC" Then
                        ' SAMC unbinds the history list; SARC binds DataH again.
                        TemplateListBox2.DataSource = Nothing
                    End If
                    ' Records are kept only when field 2 equals this extension; a record whose
                    ' IndexAppl (field 12) is already present is skipped, not updated.
                    If Parametry(2) = Mpobocka Then
                        c_Rows = dt_History.Select("IndexAppl = '" & Parametry(12) & "'")
                        If c_Rows.Count = 0 Then
                            novy_radek = dt_History.NewRow
                            ' History Index is the row count stored as a number, so a table of 4
                            ' rows gives 4.
                            novy_radek.Item("Index") = dt_History.Rows.Count
                            novy_radek.Item("IndexAppl") = Parametry(12)
                            novy_radek.Item("Typ") = Parametry(0)
                            ' The start time passes through LAN_Date and the length through
                            ' PrevedCisloNaCas before being stored.
                            novy_radek.Item("Zacatek") = LAN_Date(Parametry(3))
                            novy_radek.Item("Delka") = PrevedCisloNaCas(Parametry(4))
                            novy_radek.Item("NamePhone") = Parametry(5)
                            novy_radek.Item("TelephoneNumber") = Parametry(1)
                            novy_radek.Item("Other") = IIf(Len(Parametry(6)) <> 0, "Organizace=" & Parametry(6) & ControlChars.VerticalTab, "").ToString & _
                             IIf(Len(Parametry(7)) <> 0, "Adresa=" & Parametry(7) & ControlChars.VerticalTab, "").ToString & _
                             IIf(Len(Parametry(8)) <> 0, "Město=" & Parametry(8) & ControlChars.VerticalTab, "").ToString & _
                             IIf(Len(Parametry(9)) <> 0, "PSČ=" & Parametry(9) & ControlChars.VerticalTab, "").ToString & _
                             IIf(Len(Parametry(10)) <> 0, "E-mail=" & Parametry(10) & ControlChars.VerticalTab, "").ToString & _
                             IIf(Len(Parametry(11)) <> 0, "Poznámka=" & Parametry(11) & ControlChars.VerticalTab, "").ToString
                            novy_radek.Item("OtherSearch") = ZbavSePolozek(novy_radek.Item("Other").ToString)
                            dt_History.Rows.Add(novy_radek)
                            If TemplateListBox2.DataSource IsNot Nothing Then
                                TemplateListBox2.Invalidate()
                                ' The first item is selected only while the list is sorted
                                ' descending by column 3.
                                If HistSetridDown And HistSetridPodle = 3 Then
                                    If TemplateListBox2.Items.Count <> 0 Then
                                        TemplateListBox2.SelectedIndex = 0
                                    End If
                                End If
                            End If
                            novy_radek = Nothing
                        End If
                    End If
                    ' The purge runs only while the history list is bound; after SAMC it is
                    ' unbound, so a batch is not trimmed while it is still loading.
                    If Not IsNothing(TemplateListBox2.DataSource) Then
                        If IIf(RegGet("AutMazani", "0", "Konstanty") = "0", False, True) Then
                            ' The user is asked at most once per run, and only in the first
                            ' instance; with MsgZobraz set, the purge is confirmed without asking.
                            ' MazaniHistoriePoprve is cleared after the first pass, so later
                            ' messages reuse that answer.
                            If MazaniHistoriePoprve And CommandLine.PrevInstance() = False Then
                                If Not CBool(IIf(RegGet("MsgZobraz", "0", "Konstanty") = "0", False, True)) Then
                                    If MsgBox("Chcete nyní smazat záznamy z historie ?", MsgBoxStyle.YesNo, "Mazání historie") = vbYes Then
                                        MazaniHistoriePotvrzeno = True
                                    Else
                                        MazaniHistoriePotvrzeno = False
                                    End If
                                Else
                                    MazaniHistoriePotvrzeno = True
                                End If
                            End If
                            MazaniHistoriePoprve = False
                            If MazaniHistoriePotvrzeno And dt_History.Rows.Count > 0 Then
                                Dim PocetDnu, PocetZazn As Integer
                                ' PocetDnu defaults to 5 days and PocetZazn to 200 records.
                                PocetDnu = Val(RegGet("PocetDnu", "5", "Konstanty"))
                                PocetZazn = Val(RegGet("PocetZazn", "200", "Konstanty"))
                                ' With ANDOR nonzero (the default), old rows are deleted only when
                                ' the table exceeds PocetZazn, oldest first, and deletion stops at
                                ' the limit. For example, 230 rows with 50 older than 5 days loses
                                ' the 30 oldest and keeps 20 old ones.
                                If IIf(RegGet("ANDOR", "1", "Konstanty") = "0", False, True) Then
                                    If dt_History.Rows.Count > PocetZazn Then
                                        c_Rows = dt_History.Select("Zacatek < '" & DateAdd("d", -PocetDnu, Now()) & "'", "Zacatek") 'smazani je starsi, jak maximalni povolena doba
                                        If c_Rows.Count <> 0 Then
                                            For Index = 0 To c_Rows.GetUpperBound(0)
                                                ' Committing after each Delete removes the row at
                                                ' once; otherwise deleted rows would still count in
                                                ' Rows.Count and this limit check would never stop
                                                ' the loop.
                                                If dt_History.Rows.Count <= PocetZazn Then Exit For
                                                c_Rows(Index).Delete()
                                                dt_History.AcceptChanges()
                                            Next
                                            dt_History.AcceptChanges()
                                        End If

                                    End If
                                Else
                                    ' With ANDOR "0", every row older than PocetDnu days is
                                    ' deleted first, whatever the count.
                                    c_Rows = dt_History.Select("Zacatek < '" & DateAdd("d", -PocetDnu, Now()) & "'", "Zacatek") 'smazani je starsi, jak maximalni povolena doba
                                    If c_Rows.Count <> 0 Then
                                        For Index = 0 To c_Rows.GetUpperBound(0)
                                            c_Rows(Index).Delete()
                                            dt_History.AcceptChanges()
                                        Next
                                        dt_History.AcceptChanges()
                                    End If
                                    If dt_History.Rows.Count > PocetZazn Then
                                        ' Only if the table is still over the limit, rows of any
                                        ' age before now are deleted, oldest first, until exactly
                                        ' PocetZazn remain.
                                        c_Rows = dt_History.Select("Zacatek < '" & DateAdd("d", 0, Now()) & "'", "Zacatek") 'smazani je starsi, jak maximalni povolena doba
                                        If c_Rows.Count <> 0 Then
                                            For Index = 0 To c_Rows.GetUpperBound(0)
                                                If dt_History.Rows.Count <= PocetZazn Then Exit For
                                                c_Rows(Index).Delete()
                                                dt_History.AcceptChanges()
                                            Next
                                            dt_History.AcceptChanges()
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Case "SARC" 'HISTORIE
                    ' Binding DataH here re-enables both the display and the automatic purge
                    ' above.
                    TemplateListBox2.DataSource = DataH
                    TemplateListBox2.Invalidate()
                Case "STAC" 'status pobocky
                    ' State is tracked only while logged in; without an extension it is forced to
                    ' 888.
                    If Len(Mpobocka) <> 0 Then
                        ' When AktStavPobocky differs from field 1, VymazIS is called.
                        If AktStavPobocky <> Val(Parametry(1)) Then
                            RozhraniServer.VymazIS()
                        End If
                        ' These tests use the previous AktStavPobocky, so they must run before it
                        ' is updated. Entering idle from any other state hides the window when
                        ' Minimalizuj is set, and going from idle to dial shows it when Zvednout
                        ' is set.
                        If AktStavPobocky <> S03_idleState And Val(Parametry(0)) = S03_idleState And IIf(RegGet("Minimalizuj", "0", "Konstanty") = "0", False, True) Then
                            Skryj()
                        End If
                        If AktStavPobocky = S03_idleState And Val(Parametry(0)) = S04_dialState And IIf(RegGet("Zvednout", "0", "Konstanty") = "0", False, True) Then
                            Zobraz()
                        End If
                        ' Only values up to 13, or 888, are stored; any other state leaves the
                        ' previous one in place.
                        If Val(Parametry(0)) <= 13 Or Val(Parametry(0)) = 888 Then AktStavPobocky = Val(Parametry(0))
                    Else
                        AktStavPobocky = 888
                    End If
                    ' ZmenaStavuPobocky runs for every STAC, with either the updated state or the
                    ' old one.
                    ZmenaStavuPobocky(AktStavPobocky)
                    'Zmena stavu pobocky
                Case "ISIC"
                    If Len(Mpobocka) <> 0 Then
                        ' Fields 0 to 2 are passed through as they are; field 3 becomes True only
                        ' when it is numerically 1.
                        RozhraniServer.SetInConferenceInStridaniSetInPridrzeniInAktKonference(Parametry(0), Parametry(1), Parametry(2), IIf(Val(Parametry(3)) = 1, True, False))
                        ZmenaStavuPobocky(AktStavPobocky)
                        'Zmena Stavu pobocky
                    Else
                        ' Without a logged-in extension the stored data is cleared instead.
                        RozhraniServer.VymazIS()
                    End If
                Case "DISC" 'zobrazeni ID_Text
                    ' The window is shown only when Zobrazit is set and Minimalizovat is not.
                    If IIf(RegGet("Zobrazit", "0", "Konstanty") = "0", False, True) Then
                        If IIf(RegGet("Minimalizovat", "0", "Konstanty") = "0", False, True) Then
                        Else : Zobraz()
                        End If
                    End If
                    ' The balloon needs both ZobrOznamOblast and ZobrBublina, which default to
                    ' "1", and is shown for 10000 ms.
                    If IIf(RegGet("ZobrOznamOblast", "1", "Konstanty") = "0", False, True) And IIf(RegGet("ZobrBublina", "1", "Konstanty") = "0", False, True) Then
                        NotifyIcon1.BalloonTipText = Parametry(0)
                        NotifyIcon1.ShowBalloonTip(10000)
                    End If
                    UserDisplay.DisplayText = Parametry(0)
                    ' Field 1 is forwarded as a CALS request only when it is non-empty and the
                    ' call module is enabled; the CALC case handles the reply.
                    If Len(Parametry(1)) <> 0 And CALLModul Then
                        RozhraniServer.Send("CALS" & Parametry(1))
                    End If
                Case "CALC" 'Potvrzeni otevreni call okna s pobockou
                    If Len(Mpobocka) <> 0 Then
                        If Val(Parametry(0)) <> 0 And CALLModul Then
                            ' OknaCall has ten slots, and a slot is free while its ID is 0. The
                            ' first free slot gets a new frmCall, whose Ind_I records the slot
                            ' number that CANC matches against.
                            For Index = 0 To 9
                                If OknaCall(Index).ID = 0 Then
                                    OknaCall(Index).Frm = New frmCall
                                    OknaCall(Index).ID = Val(Parametry(0))

                                    OknaCall(Index).Frm.Show()
                                    OknaCall(Index).Frm.Text = "Nová událost (" & Parametry(1) & " - " & Parametry(2) & ")"
                                    OknaCall(Index).Frm.ID = Val(Parametry(0))
                                    OknaCall(Index).Frm.Ind_I = Index

                                    OknaCall(Index).Frm.TxtIdent0.Text = Parametry(1)
                                    OknaCall(Index).Frm.TxtIdent1.Text = Parametry(2)
                                    ' Field 4 goes through Nahrad_CRLF with "," before it is
                                    ' shown.
                                    OknaCall(Index).Frm.TxtIdent2.Text = Nahrad_CRLF(Parametry(4), ",")
                                    OknaCall(Index).Frm.TxtIdent3.Text = Parametry(5)
                                    OknaCall(Index).Frm.RTBInfo.Text = Parametry(6)
                                    ' Moving the caret to the end and scrolling shows the newest
                                    ' part of the history text.
                                    OknaCall(Index).Frm.RTBInfo.SelectionStart = OknaCall(Index).Frm.RTBInfo.TextLength
                                    OknaCall(Index).Frm.RTBInfo.ScrollToCaret()
                                    OknaCall(Index).Frm.RTBNew.Text = ""
                                    OknaCall(Index).Frm.RTBNew.Select()
                                    If RegGet("Konstanty", "0", "ZobrazitCALL") = "1" Then
                                        OknaCall(Index).Frm.WindowState = FormWindowState.Minimized
                                    End If
                                    Exit For
                                End If
                            Next
                            ' Exit For leaves Index below 10, so Index = 10 here means all ten
                            ' slots were taken and no window was opened.
                            If Index = 10 Then
                                MsgBox("Máte otevřeno příliš mnoho oken historie zákazníka", MsgBoxStyle.Critical, "Otevřeno mnoho oken")
                            End If
                        End If
                    End If
                Case "CANC"
                    If Len(Mpobocka) <> 0 Then
                        ' Field 0 must be 0; the first window whose ID equals field 1 and whose
                        ' Ind_I equals field 2 is closed, and any further matches stay open.
                        If Val(Parametry(0)) = 0 Then
                            For Index = 0 To 9
                                If (Val(Parametry(1))) = OknaCall(Index).ID Then
                                    If OknaCall(Index).Frm.Ind_I = Val(Parametry(2)) Then
                                        OknaCall(Index).Frm.Close()
                                        Exit For
                                    End If
                                End If
                            Next
                            ' When the search window carries that ID, a CDIS request is sent with
                            ' it.
                            If (Val(Parametry(1))) = OknoSearch.ID Then
                                RozhraniServer.Send("CDIS" & Parametry(1))
                            End If
                        End If
                    End If
                Case "CHLC" 'zmena hlasky o nalezeni nejakeho vyhledaneho zaznamu...
                    If Len(Mpobocka) <> 0 Then
                        frmSearch.GetFind(Parametry(0), Parametry(1))
                    End If
                Case "CDIC" 'Potvrzeni otevreni search okna
                    If Len(Mpobocka) <> 0 Then
                        If Val(Parametry(0)) <> 0 And CALLModul Then
                            ' A single search window is reused; a new frmCall is created only when
                            ' OknoSearch.ID is 0.
                            If OknoSearch.ID = 0 Then
                                OknoSearch.Frm = New frmCall
                            End If
                            OknoSearch.ID = Val(Parametry(0))
                            OknoSearch.Frm.Show()
                            OknoSearch.Frm.Text = "Vyhledat záznam - " & Parametry(1) & " z " & Parametry(2)
                            OknoSearch.Frm.ID = Val(Parametry(0))
                            ' Ind_I 888 lies outside the 0 to 9 slot numbers given to CALC
                            ' windows.
                            OknoSearch.Frm.Ind_I = 888
                            OknoSearch.Frm.TxtIdent0.Text = Parametry(1)
                            OknoSearch.Frm.TxtIdent1.Text = Parametry(2)
                            OknoSearch.Frm.TxtIdent2.Text = Nahrad_CRLF(Parametry(4), ",")
                            OknoSearch.Frm.TxtIdent3.Text = Parametry(5)
                            OknoSearch.Frm.RTBInfo.Text = Parametry(6)
                            OknoSearch.Frm.RTBInfo.SelectionStart = OknoSearch.Frm.RTBInfo.TextLength
                            OknoSearch.Frm.RTBInfo.ScrollToCaret()
                            OknoSearch.Frm.RTBNew.Text = ""
                            OknoSearch.Frm.RTBNew.Select()
                            If RegGet("Konstanty", "0", "ZobrazitCALL") = "1" Then
                                OknoSearch.Frm.WindowState = FormWindowState.Minimized
                            End If
                        End If
                    End If
                Case "PRIC" 'prenos telefonniho cisla do pole v aplikaci ...
                    ' The command template is read from the registry; %i is replaced by field 0,
                    ' %p by the extension and %t by the current time.
                    If Len(RegGet("Konstanty", "", "CommandIN")) <> 0 Then
                        Dim cmd As String
                        cmd = RegGet("Konstanty", "", "CommandIN")
                        ' The characters & | < > ^ " % ( ) ! , ; = and all whitespace are removed
                        ' from the two values before substitution, so "+420 123&x" becomes
                        ' "+420123x".
                        cmd = cmd.Replace("%i", Regex.Replace(If(Parametry(0), ""), "[&|<>^""%()!,;=\s]", ""))
                        cmd = cmd.Replace("%p", Regex.Replace(If(Mpobocka, ""), "[&|<>^""%()!,;=\s]", ""))
                        cmd = cmd.Replace("%t", Now.ToString)
                        ' The command runs through cmd /c in a minimized window with focus.
                        Shell("cmd /c " + cmd, AppWinStyle.MinimizedFocus)
                    End If
                Case "NAIC"

                    ' The filter has no quotes, so Index is compared as a number. An existing row
                    ' is overwritten, and a missing one is added.
                    c_Rows = dt_CallNA.Select("Index = " & Parametry(0).Trim)
                    If c_Rows.Count = 0 Then
                        novy_radek = dt_CallNA.NewRow
                        novy_radek.Item("Index") = Parametry(0)
                        novy_radek.Item("Cas") = LAN_Date(Parametry(1).Trim)
                        novy_radek.Item("Pobocka") = Parametry(2).Trim
                        novy_radek.Item("Tel_Cislo") = Parametry(3).Trim
                        novy_radek.Item("Nazev") = Parametry(4).Trim
                        novy_radek.Item("MSN_Group") = Parametry(5).Trim
                        novy_radek.Item("Pocet_hovoru") = Parametry(6).Trim
                        novy_radek.Item("Cas_Aktualizace") = LAN_Date(Parametry(7).Trim)
                        dt_CallNA.Rows.Add(novy_radek)
                        novy_radek = Nothing
                    Else
                        c_Rows(0).BeginEdit()
                        c_Rows(0).Item("Index") = Parametry(0).Trim
                        c_Rows(0).Item("Cas") = LAN_Date(Parametry(1).Trim)
                        c_Rows(0).Item("Pobocka") = Parametry(2).Trim
                        c_Rows(0).Item("Tel_Cislo") = Parametry(3).Trim
                        c_Rows(0).Item("Nazev") = Parametry(4).Trim
                        c_Rows(0).Item("MSN_Group") = Parametry(5).Trim
                        c_Rows(0).Item("Pocet_Hovoru") = Parametry(6).Trim
                        c_Rows(0).Item("Cas_Aktualizace") = LAN_Date(Parametry(7).Trim)
                        c_Rows(0).EndEdit()
                    End If
                    ' The Index column is hidden again after each change to the grid's table.
                    DataGridView_CallNA.Columns.Item("Index").Visible = False
                Case "NADC"
                    c_Rows = dt_CallNA.Select("Index = " & Parametry(0).Trim)
                    If c_Rows.Count <> 0 Then
                        ' Only the first matching row is deleted.
                        c_Rows(0).Delete()
                    End If
                    DataGridView_CallNA.Columns.Item("Index").Visible = False
                Case "NAIE"
                    Dim m_List As String = ""
                    Dim m_ListChecked As String = ""
                    Dim List() As String
                    ' The saved checked list has the form "|name#|name#".
                    m_ListChecked = RegGet("Call_NA_Checked", "", "Zobrazeni")
                    m_List = m_ListChecked
                    ' Each distinct MSN_Group is appended in that form; saved "|A#" with table
                    ' groups A and B gives "|A#|B#".
                    For Index = 0 To dt_CallNA.Rows.Count - 1
                        If InStr(m_List, "|" & dt_CallNA.Rows(Index).Item("MSN_Group").ToString() & "#") = 0 Then
                            m_List = m_List & "|" & dt_CallNA.Rows(Index).Item("MSN_Group").ToString() & "#"
                        End If
                    Next
                    CheckedListBox_CallNa_Group.Items.Clear()
                    ' Splitting on "#" and removing "|" gives the group names; a name is checked
                    ' when it appears in the saved list, so A is checked and B is not.
                    List = m_List.Split("#")
                    For Each s As String In List
                        If s.Trim <> "" Then
                            CheckedListBox_CallNa_Group.Items.Add(s.Trim.Replace("|", ""), IIf(InStr(m_ListChecked, "|" & s.Trim.Replace("|", "") & "#") <> 0, True, False))
                        End If
                    Next
                    ' The list box's check settings are applied to the grid once the list is
                    ' rebuilt.
                    CheckedListBox_CallNa_Group_Set()
                    DataGridView_CallNA.Columns.Item("Index").Visible = False
                Case "TESC"
                    ' The receipt time of each TESC is kept in TESTNET_LastTimeReceive.
                    TESTNET_LastTimeReceive = Now
            End Select
        Loop
        ' The flag is cleared only once every complete message in the buffer has been dispatched.
        ReceiveNETData = False
    End Sub
End Class
