
''' <summary>
''' Settings dialog that fills its controls from stored values when it opens and writes them back
''' only when OK is pressed. Values are read with RegGet and written with RegSet, grouped under the
''' PBXServer, Konstanty and ShortKey sections. Flags are stored as "0"/"1" strings, and any value
''' other than "0" reads as true. The outlook bar chooses which of four panels is shown. The opacity
''' slider changes the main window at once, OK pushes the new values to frmClientDORMETOR and
''' registers its hotkeys again, and Cancel restores only the stored opacity.
''' </summary>
Public Class frmSetting

    ''' <summary>
    ''' Holds a Windows.Forms.Keys code, where 0 shows as "None". It is set on load from
    ''' ShortKey\Key, replaced by TextBoxKeyClipBoard_KeyDown, and written back by ButtonOK_Click.
    ''' </summary>
    Private KlavesaClipBoard As Integer 'Klavesa pro uložení obsahu schránky
    '******************************************************************
    '
    '   Změna zobrazení volby nastavení
    '
    '******************************************************************
    Private Sub OutlookBar1_Click(ByVal sender As Object, ByVal e As DalsaRio.OutlookStyleControls.OutlookBar.ButtonClickEventArgs) Handles OutlookBar1.Click
        ' The clicked button's position picks the one panel to show. Any index outside 0..3, such
        ' as -1 for a button not in the collection, hides all four panels.
        Select Case OutlookBar1.Buttons.IndexOf(e.SelectedButton)
            Case 0
                MyGroupPanel0.Visible = True 'Spojení
                MyGroupPanel1.Visible = False 'Obecné
                MyGroupPanel2.Visible = False 'Zobrazení
                MyGroupPanel3.Visible = False 'Zkrácené volby
            Case 1
                MyGroupPanel0.Visible = False
                MyGroupPanel1.Visible = True
                MyGroupPanel2.Visible = False
                MyGroupPanel3.Visible = False
            Case 2
                MyGroupPanel0.Visible = False
                MyGroupPanel1.Visible = False
                MyGroupPanel2.Visible = True
                MyGroupPanel3.Visible = False
            Case 3
                MyGroupPanel0.Visible = False
                MyGroupPanel1.Visible = False
                MyGroupPanel2.Visible = False
                MyGroupPanel3.Visible = True
            Case Else
                MyGroupPanel0.Visible = False
                MyGroupPanel1.Visible = False
                MyGroupPanel2.Visible = False
                MyGroupPanel3.Visible = False
        End Select

    End Sub

    '******************************************************************
    '   Načtení formuláře s nastavením
    '******************************************************************
    Private Sub frmSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The stored flag becomes a Boolean: only "0" gives False, so a missing value falls back
        ' to the default "0".
        Me.TopMost = IIf(RegGet("VzdyNaVrchu", "0", "Konstanty") = "0", False, True)

        OutlookBar1.GradientButtonNormalDark = System.Drawing.Color.FromArgb(126, 166, 225)
        OutlookBar1.GradientButtonNormalLight = System.Drawing.Color.FromArgb(203, 225, 252)
        OutlookBar1.Invalidate()
        OutlookBar1.Refresh()

        ' Captions come from resources and assume the bar has at least four buttons.
        OutlookBar1.Buttons(0).Text = My.Resources.Resource1.OutlookBarButton1_Text
        OutlookBar1.Buttons(1).Text = My.Resources.Resource1.OutlookBarButton2_Text
        OutlookBar1.Buttons(2).Text = My.Resources.Resource1.OutlookBarButton3_Text
        OutlookBar1.Buttons(3).Text = My.Resources.Resource1.OutlookBarButton4_Text

        ' The defaults localhost and 7878 apply when no value has been stored yet.
        TxtServer.Text = RegGet("IP", "localhost", "PBXServer")
        TxtPort.Text = RegGet("Port", "7878", "PBXServer")
        TxtLogon.Text = RegGet("Logon", "", "PBXServer")
        TxtPasswd.Text = RegGet("Passwd", "", "PBXServer")
        ' If this turns the box on, its CheckedChanged handler runs at once and replaces the logon
        ' name loaded just above with My.User.Name.
        ChkWindowsAuth.Checked = IIf(RegGet("AsWindows", "0", "PBXServer") = "0", False, True)
        ChkLogonAutoRun.Checked = IIf(RegGet("LogonAutoRun", "0", "PBXServer") = "0", False, True)
        CheckBox_Obnov.Checked = IIf(RegGet("Zobrazit", "0", "Konstanty") = "0", False, True)
        CheckBox_Zvednuti.Checked = IIf(RegGet("Zvednout", "0", "Konstanty") = "0", False, True)
        CheckBox_Minimalizuj.Checked = IIf(RegGet("Minimalizuj", "0", "Konstanty") = "0", False, True)
        ' These three default to "1", so the taskbar icon, notification icon and balloon are on
        ' until they are turned off.
        CheckBox_ZobrNaListe.Checked = IIf(RegGet("ZobrLista", "1", "Konstanty") = "0", False, True)
        CheckBox_ZobrOznamOblast.Checked = IIf(RegGet("ZobrOznamOblast", "1", "Konstanty") = "0", False, True)
        CheckBox_ZobrBublinu.Checked = IIf(RegGet("ZobrBublina", "1", "Konstanty") = "0", False, True)

        ChkVzdyNavrchu.Checked = IIf(RegGet("VzdyNaVrchu", "0", "Konstanty") = "0", False, True)
        ' A stored percentage is used only within 20..100; anything else, including non-numeric
        ' text that Val reads as 0, gives full opacity. For example "50" gives 0.5 and "10" gives
        ' 1.
        frmClientDORMETOR.Opacity = IIf((Val(RegGet("Pruhlednost", "100", "Konstanty")) >= 20 And Val(RegGet("Pruhlednost", "100", "Konstanty")) <= 100), Val(RegGet("Pruhlednost", "100", "Konstanty")) / 100, 1)
        ' Setting Value raises ValueChanged, which writes the same opacity back to the main
        ' window.
        TrackBar1.Value = CInt(frmClientDORMETOR.Opacity * 100)

        ChkHledejKont.Checked = IIf(RegGet("HledejOdKontakty", "0", "Konstanty") = "0", False, True)
        ChkHledejHist.Checked = IIf(RegGet("HledejOdHistorie", "1", "Konstanty") = "0", False, True)
        ChkAutomMazani.Checked = IIf(RegGet("AutMazani", "0", "Konstanty") = "0", False, True)
        ChkNezobrazovatDialogMazani.Checked = IIf(RegGet("MsgZobraz", "0", "Konstanty") = "0", False, True)

        ' Val keeps only the leading number, so "200abc" shows as 200. Setting Text also runs the
        ' TextChanged check below.
        TxtPocetZaznamu.Text = Val(RegGet("PocetZazn", "200", "Konstanty")).ToString
        ' The two radio buttons are kept as exact opposites, so one of AND/OR is always selected.
        RBAND.Checked = IIf(RegGet("ANDOR", "1", "Konstanty") = "0", False, True)
        RBOR.Checked = Not (RBAND.Checked)
        TxtPocetDni.Text = Val(RegGet("PocetDnu", "5", "Konstanty")).ToString

        ' The key is stored as its integer code, and the enum name is displayed; for example, 0
        ' shows as "None".
        KlavesaClipBoard = CInt(Val(RegGet("Key", "0", "ShortKey")))
        TextBoxKeyClipBoard.Text = CType(KlavesaClipBoard, Windows.Forms.Keys).ToString

        ' Each modifier box reflects one bit of the stored mask. A mask holding the ALT and Shift
        ' bits ticks just those two boxes.
        Dim flag As Integer = CInt(Val(RegGet("KeyFlag", "0", "ShortKey")))
        CheckBoxALT.CheckState = CType(IIf((flag And MOD_ALT) <> 0, Windows.Forms.CheckState.Checked, Windows.Forms.CheckState.Unchecked), Windows.Forms.CheckState)
        CheckBoxCTRL.CheckState = CType(IIf((flag And MOD_CONTROL) <> 0, Windows.Forms.CheckState.Checked, Windows.Forms.CheckState.Unchecked), Windows.Forms.CheckState)
        CheckBoxShift.CheckState = CType(IIf((flag And MOD_SHIFT) <> 0, Windows.Forms.CheckState.Checked, Windows.Forms.CheckState.Unchecked), Windows.Forms.CheckState)
        CheckBoxWIN.CheckState = CType(IIf((flag And MOD_WIN) <> 0, Windows.Forms.CheckState.Checked, Windows.Forms.CheckState.Unchecked), Windows.Forms.CheckState)

        ChkSaveClipboard.Checked = IIf(RegGet("Clipboard", "0", "Konstanty") = "0", False, True)

        ' Under Mono the grid makes its columns anew when its window is made, on this hidden page
        ' only when the page is shown; made here (page first), it keeps the columns set below.
        Dim Okno As IntPtr = MyGroupPanel3.Handle : Okno = DataGridKey.Handle
        ' Column settings are applied after binding because the columns come from the bound data.
        ' The code expects at least seven of them.
        DataGridKey.DataSource = frmClientDORMETOR.DataKey

        DataGridKey.Columns(0).Width = 106
        DataGridKey.Columns(0).HeaderText = My.Resources.Resource1.Cislo
        DataGridKey.Columns(1).Width = 80
        DataGridKey.Columns(1).HeaderText = My.Resources.Resource1.Klavesa
        ' The key column is read-only because it is filled from key presses in
        ' DataGridKey_KeyDown. Column 2, hidden here, is where that handler stores the numeric key
        ' code.
        DataGridKey.Columns(1).ReadOnly = True
        DataGridKey.Columns(2).Width = 80
        DataGridKey.Columns(2).Visible = False
        DataGridKey.Columns(3).Width = 40
        DataGridKey.Columns(4).Width = 40
        DataGridKey.Columns(5).Width = 40
        DataGridKey.Columns(6).Width = 40

        '--- Načtení parametrů zobrazení
        Dim polozka() As String = New String() {"1 - Centrální seznam", "2 - Vlastní seznam", "3 - Název pobočky v PBX", "4 - CALL seznam", "5 - LDAP seznam"}
        ' The initial captions are replaced by the list box's current items, so item p supplies
        ' the text for digit p+1.
        Dim p, v As Integer
        For p = 0 To 4
            polozka(p) = ListBox_Sort.Items(p).ToString
        Next p

        ' Zobrazeni stores the order as decimal digits, least significant first. For example, 312
        ' gives digits 2, 1, 3, which adds polozka(1), polozka(0) and polozka(2) in that order. A
        ' value of 0 leaves the list empty.
        p = Zobrazeni
        ListBox_Sort.Items.Clear()
        Do Until p = 0
            v = p Mod 10 - 1
            ' Digits above 5 point past the array and are skipped.
            If v <= polozka.GetUpperBound(0) Then
                ListBox_Sort.Items.Add(polozka(v))
            End If
            p = p \ 10
        Loop
    End Sub

    '******************************************************************
    '   Kliknutí na tlačíka "OK"
    '******************************************************************
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' Every control is written back before the values are used below, because later lines read
        ' some of them back from storage.
        Dim f, v As Integer
        RegSet("IP", TxtServer.Text, "PBXServer")
        RegSet("Port", TxtPort.Text, "PBXServer")
        ' IIf returns Object, so ToString turns the chosen "1"/"0" into the string RegSet
        ' receives.
        RegSet("AsWindows", IIf(ChkWindowsAuth.Checked, "1", "0").ToString, "PBXServer")
        RegSet("Logon", TxtLogon.Text, "PBXServer")
        RegSet("Passwd", TxtPasswd.Text, "PBXServer")
        RegSet("LogonAutoRun", IIf(ChkLogonAutoRun.Checked, "1", "0").ToString, "PBXServer")

        RegSet("Zobrazit", IIf(CheckBox_Obnov.Checked, "1", "0").ToString, "Konstanty")
        RegSet("Zvednout", IIf(CheckBox_Zvednuti.Checked, "1", "0").ToString, "Konstanty")
        RegSet("Minimalizuj", IIf(CheckBox_Minimalizuj.Checked, "1", "0").ToString, "Konstanty")
        RegSet("ZobrLista", IIf(CheckBox_ZobrNaListe.Checked, "1", "0").ToString, "Konstanty")
        RegSet("ZobrOznamOblast", IIf(CheckBox_ZobrOznamOblast.Checked, "1", "0").ToString, "Konstanty")
        RegSet("ZobrBublina", IIf(CheckBox_ZobrBublinu.Checked, "1", "0").ToString, "Konstanty")

        ' The slider value is stored as a percentage, which Load and Cancel later check against
        ' the 20..100 range.
        RegSet("Pruhlednost", TrackBar1.Value.ToString, "Konstanty")
        RegSet("VzdyNaVrchu", IIf(ChkVzdyNavrchu.Checked, "1", "0").ToString, "Konstanty")
        ' These values are read back from storage just after being written, so the main window
        ' shows the new icon choices at once.
        frmClientDORMETOR.ShowInTaskbar = IIf(RegGet("ZobrLista", "1", "Konstanty") = "0", False, True) 'Ikona v taskbaru
        frmClientDORMETOR.NotifyIcon1.Visible = IIf(RegGet("ZobrOznamOblast", "1", "Konstanty") = "0", False, True) 'Ikona v oznamovací oblasti

        RegSet("HledejOdKontakty", IIf(ChkHledejKont.Checked, "1", "0").ToString, "Konstanty")
        RegSet("HledejOdHistorie", IIf(ChkHledejHist.Checked, "1", "0").ToString, "Konstanty")
        RegSet("AutMazani", IIf(ChkAutomMazani.Checked, "1", "0").ToString, "Konstanty")
        RegSet("MsgZobraz", IIf(ChkNezobrazovatDialogMazani.Checked, "1", "0").ToString, "Konstanty")

        ' Val turns empty or non-numeric text into "0" before it is stored.
        RegSet("PocetZazn", Val(TxtPocetZaznamu.Text).ToString, "Konstanty")
        RegSet("ANDOR", IIf(RBAND.Checked, "1", "0").ToString, "Konstanty")
        RegSet("PocetDnu", Val(TxtPocetDni.Text).ToString, "Konstanty")

        '-- Uložení klávesové zkratky
        '"key","k","key",klávesa,kód klávesy
        '"flag","k","flag",Modifikace,kód modifikátoru (1-ALT,2-CTRL,4-Shift,8-Win)
        RegSet("Key", KlavesaClipBoard.ToString, "ShortKey")
        ' Each ticked modifier adds its bit to the mask. For example, CTRL and Shift together give
        ' 2+4=6, using the codes noted above.
        RegSet("KeyFlag", CInt(IIf(CheckBoxALT.CheckState = Windows.Forms.CheckState.Checked, MOD_ALT, 0) + IIf(Me.CheckBoxCTRL.CheckState = Windows.Forms.CheckState.Checked, MOD_CONTROL, 0) + IIf(Me.CheckBoxShift.CheckState = Windows.Forms.CheckState.Checked, MOD_SHIFT, 0) + IIf(Me.CheckBoxWIN.CheckState = Windows.Forms.CheckState.Checked, MOD_WIN, 0)).ToString, "ShortKey")

        '-- Ukládat číslo do schránky
        RegSet("Clipboard", IIf(ChkSaveClipboard.Checked, "1", "0").ToString, "Konstanty")

        '--- Uložení parametrů zobrazení
        v = 0
        ' This reverses the load encoding: walking from the last item to the first makes the first
        ' item the lowest digit. Items 2, 1, 3 give v = 3, then 31, then 312. It relies on each
        ' caption starting with its digit.
        For f = ListBox_Sort.Items.Count - 1 To 0 Step -1
            v = v * 10 + CInt(Val(ListBox_Sort.Items(f).ToString.Substring(0, 1)))
        Next f
        ' The global order is updated, and the same number is passed to Send after "ZOBS", for
        ' example "ZOBS312".
        Zobrazeni = v
        Send("ZOBS" & v)
        UlozZkraceneVolby()

        ' The old hotkeys are released before both are registered again, after the new key and
        ' flag have been stored above.
        frmClientDORMETOR.UnregisteredKey()
        frmClientDORMETOR.RegisterKeyClipboard()
        frmClientDORMETOR.RegisterKeyShort()

        Me.Close()
    End Sub

    '******************************************************************
    '   Kliknutí na tlačíka "Storno"
    '******************************************************************
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        ' The slider changes the main window at once; cancelling puts back the stored value.
        frmClientDORMETOR.Opacity = IIf((Val(RegGet("Pruhlednost", "100", "Konstanty")) >= 20 And Val(RegGet("Pruhlednost", "100", "Konstanty")) <= 100), Val(RegGet("Pruhlednost", "100", "Konstanty")) / 100, 1)
        ' Nothing is written to storage, so every other change made in the dialog is dropped.
        Me.Close()
    End Sub

    '******************************************************************
    '   Zaškrtnutí políčka "Windows autentifikace"
    '******************************************************************
    Private Sub ChkWindowsAuth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkWindowsAuth.CheckedChanged
        ' With Windows authentication, the password is hidden and the logon field is locked to the
        ' current Windows user name. Clearing the box makes the fields visible and editable again.
        If ChkWindowsAuth.Checked Then
            TxtPasswd.Visible = False
            TxtLogon.Enabled = False
            LblPasswd.Visible = False

            TxtLogon.Text = My.User.Name
        Else
            TxtLogon.Visible = True
            TxtLogon.Enabled = True
            TxtPasswd.Visible = True
            LblLogonName.Visible = True
            LblPasswd.Visible = True
        End If
    End Sub

    '******************************************************************
    '   Změna hodnoty posuvníku pro změnu průhlednosti
    '******************************************************************
    Private Sub TrackBar1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.ValueChanged
        ' This gives a live preview; for example, a value of 55 gives opacity 0.55.
        ' ButtonCancel_Click undoes it.
        frmClientDORMETOR.Opacity = TrackBar1.Value / 100
    End Sub

    '******************************************************************
    '   Kontrola vstupu na definovaný rozsah
    '******************************************************************
    Private Sub TxtPocetZaznamu_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPocetZaznamu.TextChanged
        ' An empty field is left alone so the user can clear it. Otherwise Val keeps only the
        ' leading number, so "12a" becomes "12". The re-raised event then finds nothing to change.
        If Len(TxtPocetZaznamu.Text) = 0 Then Exit Sub
        TxtPocetZaznamu.Text = Val(TxtPocetZaznamu.Text).ToString
    End Sub

    '******************************************************************
    '   Kontrola vstupu na definovaný rozsah
    '******************************************************************
    Private Sub TxtPocetDni_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPocetDni.TextChanged
        ' Same rule as for the record count: empty text is allowed, and anything else is cut down
        ' to its leading number.
        If Len(TxtPocetDni.Text) = 0 Then Exit Sub
        TxtPocetDni.Text = Val(TxtPocetDni.Text).ToString
    End Sub

    '******************************************************************
    '   Editace zkratky vytáčené klávesy
    '******************************************************************
    Private Sub DataGridKey_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridKey.KeyDown
        ' Only the key column is captured; other columns are edited normally.
        If DataGridKey.CurrentCell.ColumnIndex = 1 Then
            Select Case e.KeyValue
                ' Arrow keys pass through so the user can still move between cells.
                Case Keys.Up, Keys.Down, Keys.Right, Keys.Left
                ' A modifier pressed alone (Alt, Ctrl, Shift or Win) is swallowed and not taken as
                ' the key.
                Case Keys.Menu, Keys.ControlKey, Keys.ShiftKey, Keys.LWin
                    e.SuppressKeyPress = True
                Case Keys.Delete, Keys.Back
                    ' Delete or Backspace clears the key: the cell shows "None" and the hidden
                    ' code becomes 0.
                    DataGridKey.CurrentCell.Value = Keys.None.ToString
                    frmClientDORMETOR.dt_Key.Rows(DataGridKey.CurrentRow.Index).Item(2) = 0
                    e.SuppressKeyPress = True
                Case Else
                    ' Any other key shows its name, and its code goes into column 2 of dt_Key. The
                    ' row is found by the grid's row index, so it relies on both having the same
                    ' row order.
                    DataGridKey.CurrentCell.Value = e.KeyCode.ToString
                    frmClientDORMETOR.dt_Key.Rows(DataGridKey.CurrentRow.Index).Item(2) = e.KeyValue
                    e.SuppressKeyPress = True
            End Select
        End If
    End Sub

    '******************************************************************
    '   Editace zkratky pro převedení obsahu schránky
    '   do dialog okna na volajícího
    '******************************************************************
    Private Sub TextBoxKeyClipBoard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxKeyClipBoard.KeyDown
        ' Uses the same key rules as the grid, but stores the code in KlavesaClipBoard for
        ' ButtonOK_Click to save.
        Select Case e.KeyValue
            Case Keys.Up, Keys.Down, Keys.Right, Keys.Left
            Case Keys.Menu, Keys.ControlKey, Keys.ShiftKey, Keys.LWin
                e.SuppressKeyPress = True
            Case Keys.Delete, Keys.Back
                KlavesaClipBoard = 0
                TextBoxKeyClipBoard.Text = CType(KlavesaClipBoard, Windows.Forms.Keys).ToString
                e.SuppressKeyPress = True
            Case Else
                KlavesaClipBoard = e.KeyValue
                TextBoxKeyClipBoard.Text = CType(KlavesaClipBoard, Windows.Forms.Keys).ToString
                e.SuppressKeyPress = True
        End Select
    End Sub

    ''' <summary>
    ''' Swaps the selected item with the one above it and keeps it selected. Nothing happens when
    ''' the top item is selected or nothing is selected.
    ''' </summary>
    Private Sub But_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_Up.Click
        Dim Index As Integer = ListBox_Sort.SelectedIndex
        Dim k As String
        If Index > 0 And Index <> -1 Then
            k = ListBox_Sort.Items(Index).ToString
            ListBox_Sort.Items(Index) = ListBox_Sort.Items(Index - 1).ToString
            ListBox_Sort.Items(Index - 1) = k
            ListBox_Sort.SelectedIndex = Index - 1
        End If

    End Sub

    ''' <summary>
    ''' Swaps the selected item with the one below it. Nothing happens when the last item is
    ''' selected or nothing is selected.
    ''' </summary>
    Private Sub But_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_Down.Click
        Dim Index As Integer = ListBox_Sort.SelectedIndex
        Dim k As String
        If Index + 1 < ListBox_Sort.Items.Count And Index <> -1 Then
            k = ListBox_Sort.Items(Index).ToString
            ListBox_Sort.Items(Index) = ListBox_Sort.Items(Index + 1).ToString
            ListBox_Sort.Items(Index + 1) = k
            ListBox_Sort.SelectedIndex = Index + 1
        End If

    End Sub

End Class
