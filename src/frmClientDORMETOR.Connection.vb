' Builds the in-memory tables and views behind the form's list boxes and its CallNA grid, and
' drives the socket link to the server. InicializaceDataProfix must run before any view is used:
' it defines each table's columns, wraps each table in a DataView, and binds the views to the
' template list boxes and the grid. Login goes from the menu click through Prihlaseni to
' Start_Server, which connects and starts TimerNET, and then logs the client in on the server.
' Socket events set the shared fields DataReceived and CasTimerNET. TimerNET_Tick polls them,
' either calling Vykonej or stretching its own interval while idle.
Partial Public Class frmClientDORMETOR
    Inherits System.Windows.Forms.Form

    'Databaze Data
    REM =============================== DEKLARACE TIMERY NET ================================= START

    '========================   INICIALIZACE ===========================================
    Private Sub InicializaceDataProfix()
        REM DataTable Key
        dt_Key.Columns.Add(New DataColumn("Number", GetType(String)))
        dt_Key.Columns.Add(New DataColumn("Key", GetType(String)))
        dt_Key.Columns.Add(New DataColumn("KeyNum", GetType(Integer)))
        dt_Key.Columns.Add(New DataColumn("ALT", GetType(Boolean)))
        dt_Key.Columns.Add(New DataColumn("CTRL", GetType(Boolean)))
        dt_Key.Columns.Add(New DataColumn("SHIFT", GetType(Boolean)))
        dt_Key.Columns.Add(New DataColumn("WIN", GetType(Boolean)))

        ' The view is made only after all key columns exist, and before the placeholder rows are
        ' added, so those rows show through it at once.
        DataKey = New DataView(dt_Key)

        ' Adds exactly twelve rows (N runs 1 to 12). Each starts empty, with Keys.None stored as
        ' its text name, KeyNum 0 and every modifier False, so any of the positions 0 to 11 can be
        ' read before real keys are stored.
        For N As Long = 1 To 12 Step 1
            Dim dtRow As DataRow = dt_Key.NewRow
            dtRow("Number") = "" : dtRow("Key") = Keys.None.ToString : dtRow("KeyNum") = 0 : dtRow("ALT") = False : dtRow("CTRL") = False : dtRow("SHIFT") = False : dtRow("WIN") = False
            dt_Key.Rows.Add(dtRow)
            dtRow = Nothing
        Next
        REM DataTable Contacts Pridani Sloupcu
        dt_Contacts.Columns.Add(New DataColumn("Index", GetType(Integer)))
        dt_Contacts.Columns.Add(New DataColumn("IndexAppl", GetType(String)))
        dt_Contacts.Columns.Add(New DataColumn("Typ", GetType(Integer)))
        dt_Contacts.Columns.Add(New DataColumn("Status", GetType(Integer)))
        dt_Contacts.Columns.Add(New DataColumn("Skupina", GetType(String)))
        dt_Contacts.Columns.Add(New DataColumn("NamePhone", GetType(String)))
        dt_Contacts.Columns.Add(New DataColumn("TelephoneNumber", GetType(String)))
        dt_Contacts.Columns.Add(New DataColumn("Mobile", GetType(String)))
        dt_Contacts.Columns.Add(New DataColumn("HomePhone", GetType(String)))
        dt_Contacts.Columns.Add(New DataColumn("Other", GetType(String)))
        dt_Contacts.Columns.Add(New DataColumn("OtherSearch", GetType(String)))

        ' DataC is built once the contact columns exist and before KontaktySetrid is called and
        ' before TemplateListBox1 is bound to it further down.
        DataC = New DataView(dt_Contacts)
        KontaktySetrid()
        REM DataTable History Pridani Sloupcu
        dt_History.Columns.Add(New DataColumn("Index", GetType(Integer)))
        dt_History.Columns.Add(New DataColumn("IndexAppl", GetType(String)))
        dt_History.Columns.Add(New DataColumn("Typ", GetType(Integer)))
        dt_History.Columns.Add(New DataColumn("Zacatek", GetType(DateTime)))
        dt_History.Columns.Add(New DataColumn("Delka", GetType(String)))
        dt_History.Columns.Add(New DataColumn("NamePhone", GetType(String)))
        dt_History.Columns.Add(New DataColumn("TelephoneNumber", GetType(String)))
        dt_History.Columns.Add(New DataColumn("Read", GetType(String)))
        dt_History.Columns.Add(New DataColumn("Other", GetType(String)))
        dt_History.Columns.Add(New DataColumn("OtherSearch", GetType(String)))
        ' As with contacts, DataH is created after its columns and before HistSetrid and the
        ' TemplateListBox2 binding.
        DataH = New DataView(dt_History)
        HistSetrid()

        ' ReDim leaves Skupiny with one element, whose text comes from the resource
        ' VsechnyKontakty.
        ReDim Skupiny(0)
        Skupiny(0) = My.Resources.Resource1.VsechnyKontakty
        TemplateListBox1.TemplateItemName = "UserPolozka"
        ' The list box reads rows through DataC, not dt_Contacts directly, so the view's sort and
        ' filter decide what it shows.
        TemplateListBox1.DataSource = DataC
        TemplateListBox1.TooltipCtrl = ToolTip1
        TemplateListBox1.ItemHeight = 30
        TemplateListBox2.TemplateItemName = "HistoryPolozka"
        TemplateListBox2.DataSource = DataH
        TemplateListBox2.ItemHeight = 28

        REM DataTable CallFronta Pridani Sloupcu
        dt_Call_Fronta.Columns.Add(New DataColumn("Index", GetType(Integer)))
        dt_Call_Fronta.Columns.Add(New DataColumn("Call_Typ", GetType(Integer)))
        dt_Call_Fronta.Columns.Add(New DataColumn("SkupinaSA", GetType(String)))
        dt_Call_Fronta.Columns.Add(New DataColumn("NamePhone", GetType(String)))
        dt_Call_Fronta.Columns.Add(New DataColumn("TelephoneNumber", GetType(String)))
        dt_Call_Fronta.Columns.Add(New DataColumn("ForwardTo", GetType(String)))
        DataCall_Fronta = New DataView(dt_Call_Fronta)
        ' Rows are ordered by the integer Call_Typ ascending, so a row with type 1 shows above one
        ' with type 2, whatever order they were added in.
        DataCall_Fronta.Sort = "Call_Typ"

        REM DataTable CallSA Pridani Sloupcu
        dt_Call_SA.Columns.Add(New DataColumn("Index", GetType(Integer)))
        dt_Call_SA.Columns.Add(New DataColumn("SkupinaSA", GetType(String)))
        dt_Call_SA.Columns.Add(New DataColumn("SkupinaSAName", GetType(String)))
        dt_Call_SA.Columns.Add(New DataColumn("StavPob", GetType(Integer)))
        dt_Call_SA.Columns.Add(New DataColumn("StavSA", GetType(Integer)))
        dt_Call_SA.Columns.Add(New DataColumn("NamePhone", GetType(String)))
        dt_Call_SA.Columns.Add(New DataColumn("TelephoneNumber", GetType(String)))
        DataCall_SA = New DataView(dt_Call_SA)
        ' Sorts by SkupinaSA, then by NamePhone within a group. Both are strings, so "10" sorts
        ' before "2".
        DataCall_SA.Sort = "SkupinaSA,NamePhone"

        REM Template Call_Fronta, Call_SA
        TemplateListBox3.TemplateItemName = "CallHovory"
        ' TemplateListBox3 and TemplateListBox4 take the sorted views, so their items follow the
        ' Sort set above.
        TemplateListBox3.DataSource = DataCall_Fronta
        TemplateListBox3.ItemHeight = 36
        TemplateListBox3.HorizontalScrollbar = True
        TemplateListBox4.TemplateItemName = "CallSA"
        TemplateListBox4.DataSource = DataCall_SA
        TemplateListBox4.ItemHeight = 30
        TemplateListBox4.HorizontalScrollbar = True
        '==========================================================================================================================================
        '==============================================   DATAGRIDVIEW  CALL_NA    ================================================================

        REM pripojeni dat do DataGridu
        dt_CallNA.Columns.Add(New DataColumn("Index", GetType(Integer)))
        dt_CallNA.Columns.Add(New DataColumn("Cas", GetType(DateTime)))
        dt_CallNA.Columns.Add(New DataColumn("Pobocka", GetType(String)))
        dt_CallNA.Columns.Add(New DataColumn("Tel_Cislo", GetType(String)))
        dt_CallNA.Columns.Add(New DataColumn("Nazev", GetType(String)))
        dt_CallNA.Columns.Add(New DataColumn("MSN_Group", GetType(String)))
        dt_CallNA.Columns.Add(New DataColumn("Pocet_hovoru", GetType(Integer)))
        dt_CallNA.Columns.Add(New DataColumn("Cas_Aktualizace", GetType(DateTime)))

        ''----------------------------------- DATAGRIDVIEW --------------------------------------------''
        bindingSource_CallNA.DataSource = dt_CallNA
        ' The name lookups below depend on the columns this binding generates from dt_CallNA.
        ' Under Mono a grid binds anew, making its columns again, when its window is created (when
        ' its tab is first shown), so the window is made before the columns are set up.
        Dim OknoGridu As IntPtr = DataGridView_CallNA.Handle
        DataGridView_CallNA.DataSource = bindingSource_CallNA

        REM Nazvi sloupce DataGrid
        Dim Tel_Cislo_l As New DataGridViewLinkColumn
        REM Kopie sloupce Tel_Cislo
        Tel_Cislo_l.Name = "Tel_CisloC"
        ' The data column is given before the column is added: Mono finds its data only then.
        Tel_Cislo_l.DataPropertyName = DataGridView_CallNA.Columns.Item("Tel_Cislo").DataPropertyName
        REM prida sloupce do Gridu
        DataGridView_CallNA.Columns.Add(Tel_Cislo_l)
        REM prida sloupce do Gridu
        Dim Pobocka_l As New DataGridViewLinkColumn
        ' Same pattern as Tel_CisloC: a link column with a C suffix, reading the same data field
        ' as the generated Pobocka column.
        Pobocka_l.Name = "PobockaC"
        Pobocka_l.DataPropertyName = DataGridView_CallNA.Columns.Item("Pobocka").DataPropertyName
        ' A new column goes to the end of the collection, so DisplayIndex is set further down to
        ' move it.
        DataGridView_CallNA.Columns.Add(Pobocka_l)

        REM Skryti sloupců
        DataGridView_CallNA.Columns.Item("Index").Visible = False
        ' The generated text columns are hidden, so each value shows only once, as a link in its C
        ' copy. Index stays in the data but is never shown.
        DataGridView_CallNA.Columns.Item("Tel_Cislo").Visible = False
        DataGridView_CallNA.Columns.Item("Pobocka").Visible = False

        REM Nastav nazvy zobrazeni
        DataGridView_CallNA.Columns.Item("Cas").HeaderText = My.Resources.Resource1.DataGridView_CallNA_Cas
        ' Headers go on the C copies, not on Pobocka and Tel_Cislo, because only the copies are
        ' visible.
        DataGridView_CallNA.Columns.Item("PobockaC").HeaderText = My.Resources.Resource1.DataGridView_CallNA_Pobocka
        DataGridView_CallNA.Columns.Item("Tel_CisloC").HeaderText = My.Resources.Resource1.DataGridView_CallNA_Tel_Cislo
        DataGridView_CallNA.Columns.Item("Nazev").HeaderText = My.Resources.Resource1.DataGridView_CallNA_Nazev
        DataGridView_CallNA.Columns.Item("MSN_Group").HeaderText = My.Resources.Resource1.DataGridView_CallNA_MSN_Group
        DataGridView_CallNA.Columns.Item("Pocet_hovoru").HeaderText = My.Resources.Resource1.DataGridView_CallNA_Pocet_Hovoru
        DataGridView_CallNA.Columns.Item("Cas_Aktualizace").HeaderText = My.Resources.Resource1.DataGridView_CallNA_Cas_Aktualizace

        REM Stejny zdroj dat pro duplikovaný sloupec a nastavení aby se mohl setrit
        ' A link column is not sortable by default, so sorting is switched on here.
        DataGridView_CallNA.Columns.Item("Tel_CisloC").SortMode = DataGridViewColumnSortMode.Automatic
        ' Display indexes count hidden columns too. Tel_CisloC at 5 lands after Nazev. PobockaC is
        ' then moved to 4, which pushes Nazev and Tel_CisloC one place right. The visible order
        ' becomes Cas, PobockaC, Nazev, Tel_CisloC, MSN_Group, Pocet_hovoru, Cas_Aktualizace.
        DataGridView_CallNA.Columns.Item("Tel_CisloC").DisplayIndex = 5

        REM Stejny zdroj dat pro duplikovaný sloupec a nastavení aby se mohl setrit
        DataGridView_CallNA.Columns.Item("PobockaC").SortMode = DataGridViewColumnSortMode.Automatic
        DataGridView_CallNA.Columns.Item("PobockaC").DisplayIndex = 4

    End Sub

    REM SERVER START A STOP
    Private Sub Start_Server()
        Dim RegIP As String = RegGet("IP", "localhost", "PBXServer")
        ' The port is read as text. Val takes only its leading number, so "7878x" gives 7878 and
        ' text with no leading digits gives 0 before CInt.
        Dim RegPort As String = RegGet("Port", "7878", "PBXServer")

        ''---------------------------- TADY ODKUD SE BERE ADRESA ------------------------------------''
        ClientSock.Connect(RegIP, CInt(Val(RegPort)))
        ' TimerNET is started whether or not Connect succeeded, so its ticks keep refreshing the
        ' server status icon.
        TimerNET.Enabled = True
    End Sub
    Private Function Stop_Server() As Boolean
        Return ClientSock.DisConnect()
    End Function
    REM PRIHLASENI A ODHLASENI
    Private Sub ToolStripMenuItem_Prihlasitse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Prihlasitse.Click
        ' Disabled while logging in, so a second click can't start another attempt. Only the
        ' failure branch of Prihlaseni enables it again.
        ToolStripMenuItem_Prihlasitse.Enabled = False
        Prihlaseni()
    End Sub
    Private Sub Prihlaseni()
        ' Connection is checked again after Start_Server, so a failed connect falls through to the
        ' error message instead of the login call.
        If ClientSock.Connected = False Then
            REM Zkus pripojit
            Start_Server()
        End If
        REM Pokud uz jsem Pripojen reaguj
        If ClientSock.Connected = True Then
            REM Prihlasen
            RozhraniServer.Pob_ClientPrihlásit()
            ' Both TESTNET timestamps are set to Now at login, so TimerNETTest starts from a fresh
            ' send and receive time rather than from older values.
            TimerNETTest.Enabled = True
            TESTNET_LastTimeReceive = Now
            TESTNET_LastTimeSend = Now
        Else
            ' Re-enabled so the user can retry after the error message.
            ToolStripMenuItem_Prihlasitse.Enabled = True
            MsgBox(My.Resources.Resource1.NET_Fail, MsgBoxStyle.Critical, My.Resources.Resource1.NET_FailMsgTitle)
        End If
    End Sub
    Private Sub ToolStripMenuItem_Odhlasitse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Odhlasitse.Click
        Logout()
    End Sub
    ''----------------------- ODHLAS UZIVATELE -------------------------------
    Public Sub Logout()
        ' The server is told first, then the form is reset with NoLogin, then the test timer
        ' stops. The socket and TimerNET stay running, so a later Prihlaseni skips Start_Server
        ' while still connected.
        RozhraniServer.Pob_ClientOdhlasit()
        NoLogin()
        TimerNETTest.Enabled = False
    End Sub

    REM ======================================================== THREAD =================================
    Private Sub UseThread()
        Dim MyThread As New System.Threading.Thread(AddressOf ThreadNEW)
        MyThread.Start()
    End Sub

    Private Sub ThreadNEW()
    End Sub

    ''' <summary>
    ''' Stav picks the status icon: True shows NET_OK, False shows NET_Disconnect.
    ''' </summary>
    Private Sub ClientSock_Connection_Connected(ByVal Stav As Boolean) Handles ClientSock.Connection_Connected
        If Stav = True Then
            ToolStripStatusStavServer.Image = My.Resources.Resource1.NET_OK
        Else
            ToolStripStatusStavServer.Image = My.Resources.Resource1.NET_Disconnect
        End If
    End Sub
    REM Prispela data //zmena stavu pokud je prijem dat 0 pak 
    Private Sub ClientSock_Receive_Data(ByVal Velikost As Long) Handles ClientSock.Receive_Data
        ' A zero or negative size sets DataReceived back to False, which clears a pending flag
        ' that TimerNET_Tick has not yet handled.
        DataReceived = IIf(Velikost > 0, True, False)

        If Velikost > 0 Then
            ' Only CasTimerNET is reset here, not the timer itself. The next idle tick adds 10 and
            ' applies it, giving an 11 ms interval.
            CasTimerNET = 1
        End If
    End Sub

    REM spusti se kdyz data prisla.
    Private Sub TimerNET_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerNET.Tick
        ' DoVykonej stays True while Vykonej runs, so a tick arriving during that call takes the
        ' idle branch instead of entering Vykonej twice.
        If DoVykonej = False And DataReceived = True Then
            ' The flag is cleared before Vykonej, so data arriving during the call sets it again
            ' and is handled on the next tick.
            DataReceived = False
            DoVykonej = True
            Vykonej()
            DoVykonej = False
        Else
            ' Each idle tick adds 10 ms while the value is under 500. Starting from 1, it goes 11,
            ' 21, up to 491, then 501, and stays there.
            If CasTimerNET < 500 Then
                CasTimerNET = CasTimerNET + 10
            End If
            TimerNET.Interval = CasTimerNET
            ' The icon is refreshed on every idle tick, so a lost connection shows even without a
            ' Connection_Connected event.
            If ClientSock.Connected = True Then
                ToolStripStatusStavServer.Image = My.Resources.Resource1.NET_OK
            Else
                ToolStripStatusStavServer.Image = My.Resources.Resource1.NET_Disconnect
            End If
        End If
    End Sub

End Class
