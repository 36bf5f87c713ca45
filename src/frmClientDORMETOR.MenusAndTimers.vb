' Handles the client form's table, menu and timer events and sends its changes to the server as
' text commands through RozhraniServer. Row changes and deletions on dt_Contacts, and deletions on
' dt_History, become tab-separated messages, and every table event refreshes the row count in its
' tab's tooltip. While ReceiveNETData is True the contact handlers send nothing. Menu handlers
' open the other forms, delete contacts only where the Pravo_ rights flags allow it, and pick
' history sort keys. Timers send periodic messages, log out and log in again when replies stop,
' and poll registry values under "CMD" that ask for a dial, hang-up, forward, show or exit.
Imports System.Net.Sockets
Imports System.Threading
Imports System.ComponentModel
Imports System.Globalization
Imports System.Resources
Partial Public Class frmClientDORMETOR
    Inherits System.Windows.Forms.Form
#Region "FORM1"

#Region "dt_Contacts"
    ''' <summary>
    ''' Sends "SED1" with IndexAppl, Index and Typ joined by tabs for each contact row about to be
    ''' deleted, including each row deleted by the menu handlers below.
    ''' </summary>
    Private Sub dt_Contacts_RowDeleting(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) _
    Handles dt_Contacts.RowDeleting
        If ReceiveNETData = True Then Exit Sub
        Dim Vstup_Index As Integer = CInt(e.Row.Item("Index"))
        RozhraniServer.Send("SED1" + e.Row.Item("IndexAppl").ToString + vbTab + e.Row.Item("Index").ToString + vbTab + e.Row.Item("Typ").ToString)
    End Sub

    ''' <summary>
    ''' TableNewRow is raised by NewRow, before the row joins Rows, so this count leaves out the new
    ''' row; RowChanged on the add sets the tooltip again with it counted.
    ''' </summary>
    Private Sub dt_Contacts_TableNewRow(ByVal sender As Object, ByVal e As System.Data.DataTableNewRowEventArgs) Handles dt_Contacts.TableNewRow
        TabControl1.TabPages("TabPage1").ToolTipText = My.Resources.Resource1.Seznam_Msg1 + " " & dt_Contacts.Rows.Count & " " + My.Resources.Resource1.Seznam_Msg2
    End Sub

    ''' <summary>
    ''' Rows reach Unchanged when AcceptChanges commits them, and RowChanged fires for that commit
    ''' too; returning early keeps those commits from being sent a second time.
    ''' </summary>
    Private Sub dt_Contacts_RowChanged(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) _
    Handles dt_Contacts.RowChanged
        If e.Row.RowState = DataRowState.Unchanged Then Exit Sub
        If ReceiveNETData = False Then
            If e.Row.RowState = DataRowState.Modified Or e.Row.RowState = DataRowState.Added Then
                Dim Vstup_Index As Integer = CInt(e.Row.Item("Index"))
                ' The field order here (IndexAppl, Index, Typ, Skupina, NamePhone,
                ' TelephoneNumber, Mobile, HomePhone, Other, split by tabs) is the layout of the
                ' "SEE1" message, so reordering it changes what the server receives.
                RozhraniServer.Send("SEE1" + e.Row.Item("IndexAppl").ToString + vbTab + e.Row.Item("Index").ToString + vbTab + e.Row.Item("Typ").ToString + vbTab + e.Row.Item("Skupina").ToString + vbTab + e.Row.Item("NamePhone").ToString + vbTab + e.Row.Item("TelephoneNumber").ToString + vbTab + e.Row.Item("Mobile").ToString + vbTab + e.Row.Item("HomePhone").ToString + vbTab + e.Row.Item("Other").ToString)
            End If
        End If
        ' The tooltip is refreshed even when ReceiveNETData suppressed the send, so it also
        ' follows rows filled in from the network.
        TabControl1.TabPages("TabPage1").ToolTipText = My.Resources.Resource1.Seznam_Msg1 + " " & dt_Contacts.Rows.Count & " " + My.Resources.Resource1.Seznam_Msg2
    End Sub
#End Region

#Region "dt_History"
    Private Sub dt_History_RowDeleted(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) _
      Handles dt_History.RowDeleted
        TabControl1.TabPages("TabPage3").ToolTipText = My.Resources.Resource1.Export_Historie + " - " & dt_History.Rows.Count & " " + My.Resources.Resource1.Seznam_Msg2
    End Sub
    Private Sub dt_History_RowDeleting(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) _
    Handles dt_History.RowDeleting
        ' "HID1" carries IndexAppl and Index of the history row; no ReceiveNETData check applies
        ' here, so it is sent on every deletion.
        RozhraniServer.Send("HID1" + e.Row.Item("IndexAppl").ToString + vbTab + e.Row.Item("Index").ToString)
    End Sub

    Private Sub dt_History_RowChanged(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) _
    Handles dt_History.RowChanged
        TabControl1.TabPages("TabPage3").ToolTipText = My.Resources.Resource1.Export_Historie + " - " & dt_History.Rows.Count & " " + My.Resources.Resource1.Seznam_Msg2
    End Sub
#End Region
#Region "dt_CallNA"
    ''' <summary>
    ''' The dt_CallNA handlers only keep the TabPage5 tooltip count current and send nothing to the
    ''' server.
    ''' </summary>
    Private Sub dt_CallNA_RowDeleted(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) _
   Handles dt_CallNA.RowDeleted
        TabControl1.TabPages("TabPage5").ToolTipText = My.Resources.Resource1.TabPage5_ToolTipText + " - " & dt_CallNA.Rows.Count & " " + My.Resources.Resource1.Seznam_Msg2
    End Sub

    Private Sub dt_CallNA_RowChanged(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) _
        Handles dt_CallNA.RowChanged
        TabControl1.TabPages("TabPage5").ToolTipText = My.Resources.Resource1.TabPage5_ToolTipText + " - " & dt_CallNA.Rows.Count & " " + My.Resources.Resource1.Seznam_Msg2
    End Sub
    Private Sub dt_CallNA_TableNewRow(ByVal sender As Object, ByVal e As System.Data.DataTableNewRowEventArgs) _
    Handles dt_CallNA.TableNewRow
        TabControl1.TabPages("TabPage5").ToolTipText = My.Resources.Resource1.TabPage5_ToolTipText + " - " & dt_CallNA.Rows.Count & " " + My.Resources.Resource1.Seznam_Msg2
    End Sub
#End Region

    Private Sub TestWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles TestWindowToolStripMenuItem.Click
        ' Shows TabControl1, which the menu item of this name makes visible.
        TabControl1.Visible = True
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click

        Dim dr() As System.Data.DataRow
        Dim i As Integer, j As Integer
        Dim ii As System.Windows.Forms.ListBox.SelectedObjectCollection = TemplateListBox1.SelectedItems
        Dim Vr2 As System.Data.DataRowView

        ' The Index values are read into this array before any row is deleted, because deleting
        ' rows changes the view that SelectedItems is drawn from.
        Dim VstupIDs() As Integer
        Dim vru As Integer = ii.Count
        ' The prompt appears even with nothing selected, showing a count of 0; confirming it then
        ' does nothing, because of the vru check below.
        If MsgBox(My.Resources.Resource1.Seznam_DeleteMsg1 + " " & vru & " " + My.Resources.Resource1.Seznam_Msg2, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If vru >= 1 Then
                ReDim VstupIDs(vru)
                For i = 0 To vru - 1
                    Vr2 = ii.Item(i)
                    VstupIDs(i) = CInt(Vr2.Item("Index"))
                Next
                For i = 0 To vru - 1
                    ' Select returns every row whose Index matches the selected one, for example
                    ' "Index = '42'"; the outer loop handles one selected Index per pass.
                    dr = dt_Contacts.Select("Index = '" & VstupIDs(i).ToString & "'")
                    For j = 0 To dr.Count - 1

                        ' Typ 0 rows need Pravo_CentralniSeznam and Typ 1 rows need
                        ' Pravo_VlastniSeznam. A row lacking the right, or of any other Typ,
                        ' shows an error once per such row.
                        If (Pravo_CentralniSeznam AndAlso Val(dr(j).Item("Typ")) = 0) Or (Pravo_VlastniSeznam AndAlso Val(dr(j).Item("Typ")) = 1) Then
                            If Pravo_CentralniSeznam = True AndAlso Val(dr(j).Item("Typ")) = 0 Then
                                ' Delete raises RowDeleting, which sends "SED1", and AcceptChanges
                                ' then drops the row from the table at once instead of leaving it
                                ' in the Deleted state.
                                dr(j).Delete()
                                dt_Contacts.AcceptChanges()
                            ElseIf Pravo_VlastniSeznam = True AndAlso Val(dr(j).Item("Typ")) = 1 Then
                                dr(j).Delete()
                                dt_Contacts.AcceptChanges()
                            End If
                        Else
                            MsgBox(My.Resources.Resource1.Seznam_NoDelete, MsgBoxStyle.Critical, My.Resources.Resource1.Seznam_NoDeleteMsgTitle)
                        End If
                    Next

                Next

            End If
        End If
    End Sub

    Private Sub ContextMenuStrip_Polozka_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CMenuS_TelSeznam.Opening
        Dim DV2 As System.Data.DataRowView = TemplateListBox1.SelectedItem
        Dim dr() As System.Data.DataRow
        Dim i As Integer
        ' With no row selected the items keep the state set when the menu was shown.
        If DV2 Is Nothing Then Exit Sub
        ' The menu items are adjusted only when exactly one contact has the selected Index; with
        ' zero or several matches they keep their earlier state, and the loop runs once.
        dr = dt_Contacts.Select("Index = '" & DV2.Row.Item("Index").ToString & "'")
        If dr.Count = 1 Then 'KONTROLA ZDA JE JEN JEDEN ZAZNAM
            For i = 0 To dr.GetUpperBound(0)
                PridatKontaktToolStripMenuItem.Enabled = Pravo_VlastniSeznam
                ToolStripMenuItem_Centralni.Enabled = Pravo_CentralniSeznam
                ' Delete starts disabled and is enabled only for Typ 0 or Typ 1 according to the
                ' matching right, so a row with any other Typ cannot be deleted from this menu.
                DeleteToolStripMenuItem.Enabled = False
                If Val(dr(i).Item("Typ")) = 0 Then
                    DeleteToolStripMenuItem.Enabled = Pravo_CentralniSeznam
                End If
                If Val(dr(i).Item("Typ")) = 1 Then
                    DeleteToolStripMenuItem.Enabled = Pravo_VlastniSeznam
                End If
            Next
        End If
    End Sub

    Private Sub PridatKontaktToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PridatKontaktToolStripMenuItem.Click
        ' Each add handler gives the edit form the group list Skupiny, shows the form and then
        ' sets NewEnable; the own-list items use index 1 and the central items index 0, the same
        ' numbers the Typ column uses in the delete checks.
        frmEditAddContacts.MyTextBoxEdit_Organizace.MySetListofComboBoxArray = Skupiny
        frmEditAddContacts.Show()
        frmEditAddContacts.NewEnable(1) = True
    End Sub

    Private Sub ToolStripMenuItem_Centralni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Centralni.Click
        frmEditAddContacts.MyTextBoxEdit_Organizace.MySetListofComboBoxArray = Skupiny
        frmEditAddContacts.Show()
        frmEditAddContacts.NewEnable(0) = True
    End Sub

    Private Sub ToolStripMenuItem_AddVlastni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_AddVlastni.Click
        frmEditAddContacts.MyTextBoxEdit_Organizace.MySetListofComboBoxArray = Skupiny
        frmEditAddContacts.Show()
        frmEditAddContacts.NewEnable(1) = True
    End Sub

    Private Sub ToolStripMenuItem_AddCentralni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_AddCentralni.Click
        frmEditAddContacts.MyTextBoxEdit_Organizace.MySetListofComboBoxArray = Skupiny
        frmEditAddContacts.Show()
        frmEditAddContacts.NewEnable(0) = True
    End Sub

    Private Sub Timer_ISIS_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_ISIS.Tick
        ' Sends "ISIS" to the server on each tick of Timer_ISIS.
        RozhraniServer.Send("ISIS")
    End Sub

    Private Sub OdeslatZprávuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OdeslatZprávuToolStripMenuItem.Click
        frmSendMsg.ShowDialog()
    End Sub

    Private Sub ImportovatKontaktyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportovatKontaktyToolStripMenuItem.Click
        frmImport.Show()
    End Sub

    Private Sub NerušitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NerušitToolStripMenuItem.Click
        ' Sends "POO1" followed by "0" when the item reads checked at the moment of the click, and
        ' "1" otherwise; the two handlers below follow the same rule with "POM1" and "POG1".
        RozhraniServer.Send("POO1" + IIf(NerušitToolStripMenuItem.Checked = True, "0", "1").ToString)
    End Sub

    Private Sub ZtlumitMicrofonToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZtlumitMicrofonToolStripMenuItem.Click
        RozhraniServer.Send("POM1" + IIf(ZtlumitMicrofonToolStripMenuItem.Checked = True, "0", "1").ToString)
    End Sub

    Private Sub HlasováSchránkaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HlasováSchránkaToolStripMenuItem.Click
        RozhraniServer.Send("POG1" + IIf(HlasováSchránkaToolStripMenuItem.Checked = True, "0", "1").ToString)
    End Sub

    Private Sub PřesměrováníHovorůToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PřesměrováníHovorůToolStripMenuItem.Click
        frmForward.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem_CallHledej_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_CallHledej.Click
        frmSearch.Show()
    End Sub

    Private Sub ToolStripMenuItem_HistoryVlastni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_HistoryVlastni.Click
        ' With no history row selected there is nothing to take over.
        If TemplateListBox2.SelectedItems.Count = 0 Then Exit Sub
        frmEditAddContacts.MyTextBoxEdit_Organizace.MySetListofComboBoxArray = Skupiny
        frmEditAddContacts.Show()
        frmEditAddContacts.NewEnable(1) = True
        ' Only the first selected history row is used; its columns 5 and 6 are passed as the two
        ' values of a new contact, and the handler below does the same for the central list.
        Dim DRV As System.Data.DataRowView = TemplateListBox2.SelectedItems.Item(0)
        frmEditAddContacts.Napln_PolozkyNew(CStr(DRV.Row.ItemArray(5)), CStr(DRV.Row.ItemArray(6)))
    End Sub
    Private Sub ToolStripMenuItem_HistoryCentral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_HistoryCentral.Click
        If TemplateListBox2.SelectedItems.Count = 0 Then Exit Sub
        frmEditAddContacts.MyTextBoxEdit_Organizace.MySetListofComboBoxArray = Skupiny
        frmEditAddContacts.Show()
        frmEditAddContacts.NewEnable(0) = True
        Dim DRV As System.Data.DataRowView = TemplateListBox2.SelectedItems.Item(0)
        frmEditAddContacts.Napln_PolozkyNew(CStr(DRV.Row.ItemArray(5)), CStr(DRV.Row.ItemArray(6)))
    End Sub


    Private Sub ToolStripMenuItem_ZobrazitTextNaZalozkach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_ZobrazitTextNaZalozkach.Click
        ' Flipping Checked by hand raises CheckedChanged, whose handler below moves each tab's
        ' text between Text and Tag.
        ToolStripMenuItem_ZobrazitTextNaZalozkach.Checked = Not (ToolStripMenuItem_ZobrazitTextNaZalozkach.Checked)
    End Sub

    Private Sub ToolStripMenuItem_ZobrazitTextNaZalozkach_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_ZobrazitTextNaZalozkach.CheckedChanged
        ' A hidden text waits in the tab's Tag until it is shown again.
        For Each Zalozka As TabPage In TabControl1.TabPages
            If ToolStripMenuItem_ZobrazitTextNaZalozkach.Checked Then Zalozka.Text = CStr(Zalozka.Tag) Else Zalozka.Tag = Zalozka.Text : Zalozka.Text = ""
        Next
    End Sub

    Private Sub ToolStripMenuItem_SmazatVlastniSeznam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_SmazatVlastniSeznam.Click
        Dim i As Integer
        Dim dr() As System.Data.DataRow
        Dim PocetSmazanych As Integer = 0
        ' Select returns an array snapshot, so deleting rows while walking it does not shift the
        ' indexes of the loop.
        dr = dt_Contacts.Select()
        If dr.Count <> 0 Then
            For i = 0 To dr.GetUpperBound(0)
                ' Only Typ 1 rows are removed, and only when Pravo_VlastniSeznam is set; each
                ' Delete raises RowDeleting and so sends one "SED1" per row, and AcceptChanges
                ' runs once after the loop.
                If Val(dr(i).Item("Typ")) = 1 Then
                    If Pravo_VlastniSeznam = True Then
                        If Val(dr(i).Item("Typ")) = 1 Then
                            dr(i).Delete()
                            PocetSmazanych += 1
                        End If
                    End If
                End If
            Next
            dt_Contacts.AcceptChanges()
        End If
        ' The count is reported even when it is 0, which is what a user without
        ' Pravo_VlastniSeznam always sees.
        MsgBox(My.Resources.Resource1.Seznam_DeleteMsg1 + " " & PocetSmazanych & " " + My.Resources.Resource1.Seznam_DeleteAllMsg2, MsgBoxStyle.Information, My.Resources.Resource1.Seznam_DeleteAllMsgTitle)

    End Sub


    Private Sub ToolStripMenuItemHistTypu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemHistTypu.Click
        ' Each sort menu stores its key number in HistSetridPodle (1, 5, 2, 3 or 4) and then calls
        ' HistSetrid to reorder the history.
        HistSetridPodle = 1 : HistSetrid()
    End Sub

    Private Sub ToolStripMenuItemHistTelCisla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemHistTelCisla.Click
        HistSetridPodle = 5 : HistSetrid()
    End Sub

    Private Sub ToolStripMenuItemHistNazvu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemHistNazvu.Click
        HistSetridPodle = 2 : HistSetrid()
    End Sub

    Private Sub ToolStripMenuItemHistDatumCas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemHistDatumCas.Click
        HistSetridPodle = 3 : HistSetrid()
    End Sub

    Private Sub ToolStripMenuItemHistDelky_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemHistDelky.Click
        HistSetridPodle = 4 : HistSetrid()
    End Sub

    Private Sub ToolStripMenuItemHistSesVzes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemHistSesVzes.Click
        ' Reverses the direction only; HistSetrid then reorders using the key that was chosen
        ' last.
        HistSetridDown = Not (HistSetridDown)
        HistSetrid()
    End Sub

    Private Sub ToolStripMenuItem_KopirujCislo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_KopirujCislo.Click
        If TemplateListBox2.SelectedItems.Count = 0 Then Exit Sub
        Dim DRV As System.Data.DataRowView = TemplateListBox2.SelectedItems.Item(0)
        Dim Vstup As String = DRV.Row.ItemArray(6).ToString
        ' Copies column 6 of the first selected history row, the same column passed as the second
        ' value to Napln_PolozkyNew; an empty value leaves the clipboard unchanged.
        If Len(Vstup) > 0 Then Clipboard.SetText(Vstup)
    End Sub


#Region "Timer - Network Kontroly"
    Private Sub TimerNETTest_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerNETTest.Tick
        ' Nothing is checked or sent until Mpobocka has a value.
        If Len(Mpobocka) = 0 Then Exit Sub
        ' Each tick sets TESTNET_LastTimeSend to now, so this gap grows only while
        ' TESTNET_LastTimeReceive stays old; the code that sets the receive time on a reply lies
        ' outside this handler.
        Dim Prodleva As TimeSpan = TESTNET_LastTimeSend.Subtract(TESTNET_LastTimeReceive)
        If Prodleva.TotalSeconds > 20 Then
            ' The reconnect runs at most once in each minute of silence: with an Interval of 5000
            ' the limit is 5, so a gap of 62 s gives 62 Mod 60 = 2 and reconnects, while a gap of
            ' 30 s gives 30 and only sends "TESS".
            If ((CLng(Prodleva.TotalSeconds) Mod 60) >= 0) And ((CLng(Prodleva.TotalSeconds) Mod 60) < TimerNETTest.Interval / 1000) Then
                ErrorFile(My.Resources.Resource1.NET_ErrMsg1 + " " + Prodleva.TotalSeconds.ToString + My.Resources.Resource1.NET_ErrMsg2)
                ' Resetting both times makes the gap 0, so the next ticks do not try to reconnect
                ' again right away.
                TESTNET_LastTimeReceive = Now
                TESTNET_LastTimeSend = Now
                Logout()
                ' Start_Server runs only if the socket is down after Logout, and the login is sent
                ' only once the socket reports connected; if it does not connect, the gap grows
                ' again and the next minute mark retries.
                If ClientSock.Connected = False Then Start_Server()
                If ClientSock.Connected = True Then
                    RozhraniServer.Pob_ClientPrihlásit()
                    TESTNET_LastTimeReceive = Now
                    TESTNET_LastTimeSend = Now
                End If
                TimerNETTest.Enabled = True
            End If
        End If
        ' "TESS" is sent on every tick once Mpobocka is set, including right after a reconnect.
        RozhraniServer.Send("TESS")
        TESTNET_LastTimeSend = Now

    End Sub
#End Region

    Private Sub Timer_CMD_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_CMD.Tick
        ' Until Mpobocka is set, no CMD value is read or deleted, so requests written before then
        ' wait in the registry; only a nonzero CMD_Login_Stav is logged.
        If Len(Mpobocka) = 0 Then
            If CMD_Login_Stav <> 0 Then
                RegSet("Timer_CMD_Error", CMD_Login_Stav & "-" + Now.ToString, "Debug")
            End If
            Exit Sub
        End If

        RegSet("Timer_CMD", Mpobocka + "-" + Now.ToString, "Debug")
        ' Each CMD request runs once: it is carried out and then its registry value is deleted, so
        ' the next tick does not repeat it.
        If Val(RegGet("HangDown", "0", "CMD")) = 1 Then
            RozhraniServer.Pob_ClearConnection()
            RegSet("Timer_CMD_HangUp", Mpobocka + "-" + Now.ToString, "Debug")
            RegDeleteKey("HangDown", "CMD")
        End If
        If RegGet("Dial", "", "CMD").Length <> 0 Then
            RegSet("Timer_CMD_Dial", Mpobocka + "-" + Now.ToString, "Debug")
            RozhraniServer.Pob_Dial(RegGet("Dial", "", "CMD"))
            RegDeleteKey("Dial", "CMD")
        End If
        ' Only ForwardType values from 9 to 14 are handled; others stay in the registry. The "14"
        ' default in the call is never used, because the check has already found the value
        ' present.
        If Val(RegGet("ForwardType", "0", "CMD")) >= 9 And Val(RegGet("ForwardType", "0", "CMD")) <= 14 Then
            PresmerovaniSet(CInt(Val(RegGet("ForwardType", "14", "CMD"))), RegGet("ForwardNumber", "", "CMD"))
            RegDeleteKey("ForwardType", "CMD")
            RegDeleteKey("ForwardNumber", "CMD")
        End If

        If Cmd_Line = True Then
            'Cmd_Line v tomto místě je nastaveno na True, hned jak toto bude splněno bude ihned potlačeno viz dále
            If RegGet("End", "0", "CMD") = "1" Then
                ' The timer is stopped before Close so that no further tick runs, and End then
                ' ends the whole process.
                Timer_CMD.Enabled = False
                RegSet("Timer_CMD_END", Mpobocka + "-" + Now.ToString, "Debug")
                RegDeleteKey("End", "CMD")
                Me.Close()
                End
            Else
                Dim SALI() As String
                ' These requests run once, on the first tick that has Mpobocka set while Cmd_Line
                ' is True; Cmd_Line is then cleared, so later ticks only handle the CMD values.
                Zobraz()
                RozhraniServer.Send("SALS0") 'zrušení všech odebíraných skupin
                RozhraniServer.Send("SEZ10") 'čtení lokálního seznamu
                RozhraniServer.Send("SEZ11") 'čtení centrálního seznamu
                RozhraniServer.Send("POS1") 'čtení poslední kontaktu
                RozhraniServer.Send("POB1") 'čtení volaných čísel
                RozhraniServer.Send("POC1")  'čtení přijatých hovorů
                RozhraniServer.Send("POH1") 'čtení nepřijatých hovorů
                RozhraniServer.Send("POV1")  'čtení vestavěného veřejného seznamu
                ' Each group named in the semicolon-separated SASkupiny is sent as its own "SAJ1"
                ' message, and only when CALLModul is True; "a;b" gives "SAJ1a" and "SAJ1b".
                If Len(SASkupiny) <> 0 And CALLModul = True Then
                    SALI = SASkupiny.Split(";"c)
                    For Each Sl As String In SALI
                        RozhraniServer.Send("SAJ1" + Sl)
                    Next
                End If
                Cmd_Line = False
            End If
        End If
        If RegGet("WindowState", "", "CMD") = "1" Then
            RegDeleteKey("WindowState", "CMD") : Zobraz()
        End If
    End Sub
    ''' <summary>
    ''' Maps a forward box number to two codes and sends them with the value; for example TBoxNumber
    ''' 10 with Hodnota "123" gives k = 10 and j = 3 and sends "POR11", tab, "10", tab, "3", tab,
    ''' "123".
    ''' </summary>
    Friend Sub PresmerovaniSet(ByVal TBoxNumber As Integer, ByVal Hodnota As String)
        ' An empty Hodnota sends the switch flag "0" with the same k and j, and any other value
        ' sends "1".
        Dim Zapnout As Boolean = If(Len(Hodnota) <> 0, True, False)
        Dim k As Integer, j As Integer 'j - prijem ,k - forward
        ' Numbers outside 1 to 14 match no case in either Select and leave k and j at 0.
        Select Case TBoxNumber
            Case 1 To 8 : k = 11
            Case 9 To 13 : k = 10
            Case 14 : k = 12
        End Select
        Select Case TBoxNumber
            Case 1, 9 : j = 2
            Case 2, 10 : j = 3
            Case 3 : j = 8
            Case 4 : j = 9
            Case 5 : j = 5
            Case 6 : j = 6
            Case 7 : j = 11
            Case 8 : j = 12
            Case 11 : j = 7
            Case 12 : j = 4
            Case 13 : j = 13
            Case 14 : j = 1
        End Select
        RozhraniServer.Send("POR1" + If(Zapnout = True, "1", "0") + vbTab + k.ToString + vbTab + j.ToString + vbTab + Hodnota)

    End Sub

#End Region


#Region "Focus TelefonSeznamy"
    Private Sub TemplateListBox1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles TemplateListBox1.MouseHover
        ' Gives the list the input focus as soon as the pointer rests over it, so keyboard and
        ' wheel input go to it without a click.
        TemplateListBox1.Select()
    End Sub

    Private Sub TemplateListBox2_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles TemplateListBox2.MouseHover
        TemplateListBox2.Select()
    End Sub

#End Region

#Region "MyDataGridView_TelefonSeznam"
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' Clears the contact filter text and removes the border from the picture box; the handler
        ' below does the same for the history filter.
        TextBox_Filtr_TelefonniSeznam.Text = ""
        PictureBox2.BorderStyle = BorderStyle.None
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        TextBox_Filtr_Historie.Text = ""
        PictureBox1.BorderStyle = BorderStyle.None

    End Sub
#End Region

#Region "Jazyk"

    Private Sub SetLocale(ByVal locale_name As String)
        ' Prevent reentrant calls.
        ' (It might not be possible for reentrant calls to occur.)
        Static reentered As Boolean = False
        If reentered Then Exit Sub
        If Not Me.Created Then Exit Sub

        ' See if the new locale is different.
        If Thread.CurrentThread.CurrentCulture.Name = locale_name Then
            Exit Sub
        End If

        ' Change the locale.
        reentered = True
        Dim new_culture As New CultureInfo(locale_name)
        Thread.CurrentThread.CurrentUICulture = new_culture
        Thread.CurrentThread.CurrentCulture = new_culture

        ' Reload the form.
        If Not (components Is Nothing) Then components.Dispose()
        ' Removing the controls and calling InitializeComponent again builds the form anew, so its
        ' resources are loaded for the CurrentUICulture just set.
        Me.Controls.Clear()
        InitializeComponent()
        ' Reset the reentrance flag.
        reentered = False
    End Sub

    Private Sub JazykToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JazykToolStripMenuItem.Click

        ' The culture names before and after the dialog are compared, so frmStart.ExitAll is set
        ' to 2 only when the dialog changed the culture.
        Dim KulturaPred As String = Thread.CurrentThread.CurrentCulture.Name
        frmLanguage.ShowDialog() 'Zviditelni formulář
        Dim KulturaPo As String = Thread.CurrentThread.CurrentCulture.Name
        ' The culture name is written under "Konstanty" every time the dialog closes, changed or
        ' not.
        RegSet("Language", Thread.CurrentThread.CurrentCulture.Name, "Konstanty")
        If KulturaPred <> KulturaPo Then frmStart.ExitAll = 2

    End Sub

#End Region
#Region "DataGridView_CallNA"

    Private Sub DataGridView_CallNA_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_CallNA.CellDoubleClick
        ' Columns 8 and 9 hold numbers to dial, read from CurrentCell, which the double click has
        ' made the clicked cell. The cell's double click is handled: Mono raises none for its content.
        If e.ColumnIndex = 8 Then 'Vytocit Telefon 1 
            RozhraniServer.Pob_Dial(DataGridView_CallNA.CurrentCell.Value.ToString)
        ElseIf e.ColumnIndex = 9 Then
            RozhraniServer.Pob_Dial(DataGridView_CallNA.CurrentCell.Value.ToString)
        End If
    End Sub

    Private Sub DataGridView_CallNA_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView_CallNA.Sorted
        ' Stores the sorted column's header text and SortOrder as an integer (1 ascending, 2
        ' descending) under "Zobrazeni".
        RegSet("Call_NA_SortColumn", DataGridView_CallNA.SortedColumn.HeaderText, "Zobrazeni")
        RegSet("Call_NA_SortColumnD", CInt(DataGridView_CallNA.SortOrder), "Zobrazeni")
    End Sub

#End Region
#Region "CheckedListBox_CallNa_Group"

    Private Sub CheckedListBox_CallNa_Group_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckedListBox_CallNa_Group.SelectedValueChanged
        CheckedListBox_CallNa_Group_Set()
    End Sub
    ''' <summary>
    ''' Builds one filter clause per checked group joined by OR, with single quotes doubled;
    ''' checking A and O'B gives "MSN_Group = 'A' OR MSN_Group = 'O''B'" and the stored value
    ''' "|A#|O'B#".
    ''' </summary>
    Private Sub CheckedListBox_CallNa_Group_Set()
        Dim Vstup As String = "", Vstup2 As String = ""
        If CheckedListBox_CallNa_Group.CheckedItems.Count <> 0 Then
            For I As Integer = 0 To CheckedListBox_CallNa_Group.CheckedItems.Count - 1
                Vstup &= IIf(Len(Vstup) <> 0, " OR ", "") & "MSN_Group = '" & CheckedListBox_CallNa_Group.CheckedItems.Item(I).ToString.Replace("'", "''") & "'"
                Vstup2 += "|" + CheckedListBox_CallNa_Group.CheckedItems.Item(I).ToString + "#"
            Next
        End If
        RegSet("Call_NA_Checked", Vstup2, "Zobrazeni")
        ' With no group checked, both strings stay empty, so the binding source has no filter and
        ' the grid shows every row.
        bindingSource_CallNA.Filter = Vstup
        DataGridView_CallNA.Refresh()
    End Sub


#End Region

End Class
