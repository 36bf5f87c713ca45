' Turns a numeric call-state code into the phone status text and into the enabled state of the
' call buttons and call-handling menu items, asking RozhraniServer whether conference, alternating
' or hold is active where a state depends on it. The contact list is narrowed by three independent
' parts kept in form fields: a text search (Filter_Vyber), a group choice (Filter_Skupina) and the
' contact-source menu checks. Each handler updates its own part and then calls
' Filtr_TelefonniSeznam, which rebuilds DataC.RowFilter from all three. Filter_Aktiv stops the
' group combo handler from running while the list-change handler refills the combo. Sort key and
' direction are kept in KontaktySetridPodle and KontaktySetridDown and applied by KontaktySetrid,
' and the call history view DataH has a similar type filter.
Partial Public Class frmClientDORMETOR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Splits the input on vertical tabs and keeps only the value part of each name=value item,
    ''' joining the values with a vertical tab after each one, so a non-empty result always ends
    ''' with a separator. Example: "a=1" &amp; VT &amp; "b=2" gives "1" &amp; VT &amp; "2" &amp; VT.
    ''' Blank items and items without "=" are dropped, while "a=" still adds an empty value followed
    ''' by VT. Empty input returns an empty string.
    ''' </summary>
    Private Function ZbavSePolozek(ByVal Zdroj As String) As String
        Dim Vysledek As String = ""
        If Len(Zdroj) <> 0 Then
            Dim ListOfVariables() As String
            Dim ItemVariable As String
            ListOfVariables = Zdroj.Split(vbVerticalTab)
            For Each ItemVariable In ListOfVariables
                If Len(ItemVariable.Trim) <> 0 Then
                    If InStr(ItemVariable, "=") <> 0 Then
                        ' InStr gives the 1-based position of the first "=", which as a 0-based
                        ' Substring start points just past it, so "x=y=z" yields "y=z".
                        Vysledek += ItemVariable.Substring(InStr(ItemVariable, "=")) + vbVerticalTab
                    End If
                End If
            Next
        Else
            Vysledek = ""
        End If

        Return Vysledek
    End Function

    ''' <summary>
    ''' Each known code sets the status text and a fixed pattern of enabled controls. Codes 9, 10
    ''' and 12 change only the text and leave the controls as the previous state set them, and an
    ''' unknown code changes nothing inside the Select. Timer_ISIS is only ever switched off here,
    ''' in codes 1, 3, 4, 5, 7, 13 and 888, while codes 0, 2, 6, 8 and 11 leave it as it was.
    ''' </summary>
    Private Sub ZmenaStavuPobocky(ByVal Stav As Integer)
        Dim PrefixStavu As String = My.Resources.Resource1.Stav_All
        Select Case Stav
            Case 0
                ToolStripStatusTelefon.Text = PrefixStavu + My.Resources.Resource1.Stav_00
                MyButton_Zeleny.Enabled = False
                MyButton_Cerveny.Enabled = True
                ToolStripMenuItem_OdchoziHovor.Enabled = False
                ToolStripMenuItem_PrijmoutHovor.Enabled = False
                ToolStripMenuItem_OdmitnoutHovor.Enabled = True
                ToolStripMenuItem_OkamzitePredaniHovoru.Enabled = False
                ' Hold is offered in this state only when the server reports a conference, meaning
                ' IsInConference returns a non-empty string. Len treats Nothing as length 0, so
                ' Nothing counts as no conference.
                ToolStripMenuItem_PridrzetHovor.Enabled = IIf(Len(RozhraniServer.IsInConference()) <> 0, True, False)
                ToolStripMenuItem_ZpetKcekajicimuHovoru.Enabled = False
                ToolStripMenuItem_PredatHovor.Enabled = False
                ToolStripMenuItem_Stridani.Enabled = False
                ToolStripMenuItem_Konference.Enabled = False
                ToolStripMenuItem_VolaniZpet.Enabled = False
            Case 1
                ToolStripStatusTelefon.Text = PrefixStavu + My.Resources.Resource1.Stav_01
                MyButton_Zeleny.Enabled = True
                MyButton_Cerveny.Enabled = True
                ToolStripMenuItem_OdchoziHovor.Enabled = False
                ToolStripMenuItem_PrijmoutHovor.Enabled = True
                ToolStripMenuItem_OdmitnoutHovor.Enabled = True
                ToolStripMenuItem_OkamzitePredaniHovoru.Enabled = True
                ToolStripMenuItem_PridrzetHovor.Enabled = False
                ToolStripMenuItem_ZpetKcekajicimuHovoru.Enabled = False
                ToolStripMenuItem_PredatHovor.Enabled = False
                ToolStripMenuItem_Stridani.Enabled = False
                ToolStripMenuItem_Konference.Enabled = False
                ToolStripMenuItem_VolaniZpet.Enabled = False
                Timer_ISIS.Enabled = False
            Case 2
                ToolStripStatusTelefon.Text = PrefixStavu + My.Resources.Resource1.Stav_02
                MyButton_Zeleny.Enabled = False
                MyButton_Cerveny.Enabled = True
                ToolStripMenuItem_OdchoziHovor.Enabled = False
                ToolStripMenuItem_PrijmoutHovor.Enabled = False
                ToolStripMenuItem_OdmitnoutHovor.Enabled = True
                ToolStripMenuItem_VolaniZpet.Enabled = False
                ToolStripMenuItem_OkamzitePredaniHovoru.Enabled = False
                ToolStripMenuItem_ZpetKcekajicimuHovoru.Enabled = False
                ' With alternating active, hold is withdrawn and transfer, alternating and
                ' conference are offered. Without it, only hold is offered of these four.
                If Len(RozhraniServer.IsInStridani()) <> 0 Then
                    ToolStripMenuItem_PridrzetHovor.Enabled = False
                    ToolStripMenuItem_PredatHovor.Enabled = True
                    ToolStripMenuItem_Stridani.Enabled = True
                    ToolStripMenuItem_Konference.Enabled = True
                Else
                    ToolStripMenuItem_PridrzetHovor.Enabled = True
                    ToolStripMenuItem_PredatHovor.Enabled = False
                    ToolStripMenuItem_Stridani.Enabled = False
                    ToolStripMenuItem_Konference.Enabled = False
                End If
            Case 3
                ToolStripStatusTelefon.Text = PrefixStavu + My.Resources.Resource1.Stav_03
                MyButton_Zeleny.Enabled = True
                MyButton_Cerveny.Enabled = False
                ' State 3 also clears the middle button's images, text and enabled state and
                ' empties the display and the number to dial, so nothing from the previous call
                ' remains shown.
                MyButton_Stredni.SetImage_Disable = Nothing
                MyButton_Stredni.SetImage_Down = Nothing
                MyButton_Stredni.SetImage_Up = Nothing
                MyButton_Stredni.SetImage_Enter = Nothing
                MyButton_Stredni.Enabled = False
                MyButton_Stredni.Text = ""
                Me.UserDisplay.DisplayText = ""
                Me.UserDisplay.VytocitCislo = ""
                ' The tray icon is hidden only when the registry value ZobrOznamOblast under
                ' Konstanty is "0". Any other value, or the default "1" when it is missing, shows
                ' the icon.
                NotifyIcon1.Visible = IIf(RegGet("ZobrOznamOblast", "1", "Konstanty") = "0", False, True)
                ToolStripMenuItem_OdchoziHovor.Enabled = True
                ToolStripMenuItem_PrijmoutHovor.Enabled = False
                ToolStripMenuItem_OdmitnoutHovor.Enabled = False
                ToolStripMenuItem_OkamzitePredaniHovoru.Enabled = False
                ToolStripMenuItem_PridrzetHovor.Enabled = False
                ToolStripMenuItem_ZpetKcekajicimuHovoru.Enabled = False
                ToolStripMenuItem_PredatHovor.Enabled = False
                ToolStripMenuItem_Stridani.Enabled = False
                ToolStripMenuItem_Konference.Enabled = False
                ToolStripMenuItem_VolaniZpet.Enabled = False
                Timer_ISIS.Enabled = False
            Case 4
                ToolStripStatusTelefon.Text = PrefixStavu + My.Resources.Resource1.Stav_04
                MyButton_Zeleny.Enabled = False
                MyButton_Cerveny.Enabled = True
                ToolStripMenuItem_OdchoziHovor.Enabled = True
                ToolStripMenuItem_PrijmoutHovor.Enabled = False
                ToolStripMenuItem_OdmitnoutHovor.Enabled = False
                ToolStripMenuItem_OkamzitePredaniHovoru.Enabled = False
                ToolStripMenuItem_PridrzetHovor.Enabled = False
                ToolStripMenuItem_ZpetKcekajicimuHovoru.Enabled = False
                ToolStripMenuItem_PredatHovor.Enabled = False
                ToolStripMenuItem_Stridani.Enabled = False
                ToolStripMenuItem_Konference.Enabled = False
                ToolStripMenuItem_VolaniZpet.Enabled = False
                Timer_ISIS.Enabled = False
            Case 5
                ToolStripStatusTelefon.Text = PrefixStavu + My.Resources.Resource1.Stav_05
                MyButton_Zeleny.Enabled = False
                MyButton_Cerveny.Enabled = True
                ToolStripMenuItem_OdchoziHovor.Enabled = False
                ToolStripMenuItem_PrijmoutHovor.Enabled = False
                ToolStripMenuItem_OdmitnoutHovor.Enabled = True
                ToolStripMenuItem_OkamzitePredaniHovoru.Enabled = False
                ToolStripMenuItem_PridrzetHovor.Enabled = False
                ToolStripMenuItem_ZpetKcekajicimuHovoru.Enabled = True
                ToolStripMenuItem_PredatHovor.Enabled = False
                ToolStripMenuItem_Stridani.Enabled = False
                ToolStripMenuItem_Konference.Enabled = False
                ToolStripMenuItem_VolaniZpet.Enabled = True
                Timer_ISIS.Enabled = False
            Case 6
                ToolStripStatusTelefon.Text = PrefixStavu + My.Resources.Resource1.Stav_06
                MyButton_Zeleny.Enabled = True
                MyButton_Cerveny.Enabled = True
                ToolStripMenuItem_OdchoziHovor.Enabled = True
                ToolStripMenuItem_PrijmoutHovor.Enabled = False
                ToolStripMenuItem_OdmitnoutHovor.Enabled = True
                ToolStripMenuItem_OkamzitePredaniHovoru.Enabled = False
                ToolStripMenuItem_PridrzetHovor.Enabled = IIf(Len(RozhraniServer.IsInConference()) <> 0, True, False)
                ToolStripMenuItem_ZpetKcekajicimuHovoru.Enabled = False
                ToolStripMenuItem_PredatHovor.Enabled = False
                ToolStripMenuItem_Stridani.Enabled = False
                ToolStripMenuItem_Konference.Enabled = False
                ToolStripMenuItem_VolaniZpet.Enabled = False
            Case 7
                ToolStripStatusTelefon.Text = PrefixStavu + My.Resources.Resource1.Stav_07
                MyButton_Zeleny.Enabled = False
                MyButton_Cerveny.Enabled = True
                ToolStripMenuItem_OdchoziHovor.Enabled = False
                ToolStripMenuItem_PrijmoutHovor.Enabled = False
                ToolStripMenuItem_OdmitnoutHovor.Enabled = True
                ToolStripMenuItem_OkamzitePredaniHovoru.Enabled = False
                ToolStripMenuItem_PridrzetHovor.Enabled = False
                ToolStripMenuItem_ZpetKcekajicimuHovoru.Enabled = False
                ToolStripMenuItem_PredatHovor.Enabled = False
                ToolStripMenuItem_Stridani.Enabled = False
                ToolStripMenuItem_Konference.Enabled = False
                ToolStripMenuItem_VolaniZpet.Enabled = False
                Timer_ISIS.Enabled = False
            Case 8
                ToolStripStatusTelefon.Text = PrefixStavu + My.Resources.Resource1.Stav_08
                MyButton_Zeleny.Enabled = False
                MyButton_Cerveny.Enabled = True
                ToolStripMenuItem_OdchoziHovor.Enabled = False
                ToolStripMenuItem_PrijmoutHovor.Enabled = False
                ToolStripMenuItem_OdmitnoutHovor.Enabled = True
                ToolStripMenuItem_OkamzitePredaniHovoru.Enabled = False
                ToolStripMenuItem_PridrzetHovor.Enabled = False
                ToolStripMenuItem_ZpetKcekajicimuHovoru.Enabled = False
                ToolStripMenuItem_VolaniZpet.Enabled = False
                ' When hold is reported, transfer and conference are always offered and
                ' alternating is added only if alternating is also reported. Otherwise conference
                ' together with alternating offers only conference, alternating alone offers all
                ' three, and neither disables all three.
                If Len(RozhraniServer.IsInPridrzeni()) <> 0 Then
                    've stridani je systemove pridrzeni
                    If Len(RozhraniServer.IsInStridani()) <> 0 Then
                        ToolStripMenuItem_Stridani.Enabled = True
                        ToolStripMenuItem_PredatHovor.Enabled = True
                        ToolStripMenuItem_Konference.Enabled = True
                    Else
                        ToolStripMenuItem_Stridani.Enabled = False
                        ToolStripMenuItem_PredatHovor.Enabled = True
                        ToolStripMenuItem_Konference.Enabled = True
                    End If
                Else
                    'v konferenci je systemove pridrzeni
                    If (Len(RozhraniServer.IsInConference()) <> 0) And (Len(RozhraniServer.IsInStridani()) <> 0) Then
                        ToolStripMenuItem_Stridani.Enabled = False
                        ToolStripMenuItem_PredatHovor.Enabled = False
                        ToolStripMenuItem_Konference.Enabled = True
                    Else
                        've stridani nebo konferenci je systemove pridrzeni
                        If Len(RozhraniServer.IsInStridani()) <> 0 Then
                            ToolStripMenuItem_Stridani.Enabled = True
                            ToolStripMenuItem_PredatHovor.Enabled = True
                            ToolStripMenuItem_Konference.Enabled = True
                        Else
                            ToolStripMenuItem_Stridani.Enabled = False
                            ToolStripMenuItem_PredatHovor.Enabled = False
                            ToolStripMenuItem_Konference.Enabled = False
                        End If
                    End If
                End If
            Case 9
                ToolStripStatusTelefon.Text = PrefixStavu + My.Resources.Resource1.Stav_09
            Case 10
                ToolStripStatusTelefon.Text = PrefixStavu + My.Resources.Resource1.Stav_10
            Case 11
                ToolStripStatusTelefon.Text = PrefixStavu + My.Resources.Resource1.Stav_11
                MyButton_Zeleny.Enabled = False
                MyButton_Cerveny.Enabled = True
                ToolStripMenuItem_OdchoziHovor.Enabled = False
                ToolStripMenuItem_PrijmoutHovor.Enabled = False
                ToolStripMenuItem_OdmitnoutHovor.Enabled = True
                ToolStripMenuItem_OkamzitePredaniHovoru.Enabled = False
                ToolStripMenuItem_PridrzetHovor.Enabled = False
                ToolStripMenuItem_VolaniZpet.Enabled = True
                ToolStripMenuItem_Stridani.Enabled = False
                ToolStripMenuItem_Konference.Enabled = False
                ' The checks run in order, so alternating wins. With alternating, going back to
                ' the waiting call is offered but transfer is not. With hold, or else with a
                ' conference, both are offered, and with none of the three both are disabled.
                If Len(RozhraniServer.IsInStridani()) <> 0 Then
                    ToolStripMenuItem_ZpetKcekajicimuHovoru.Enabled = True
                    ToolStripMenuItem_PredatHovor.Enabled = False
                Else
                    If Len(RozhraniServer.IsInPridrzeni()) <> 0 Then
                        ToolStripMenuItem_ZpetKcekajicimuHovoru.Enabled = True
                        ToolStripMenuItem_PredatHovor.Enabled = True
                    Else
                        If Len(RozhraniServer.IsInConference()) <> 0 Then
                            ToolStripMenuItem_ZpetKcekajicimuHovoru.Enabled = True
                            ToolStripMenuItem_PredatHovor.Enabled = True
                        Else
                            ToolStripMenuItem_ZpetKcekajicimuHovoru.Enabled = False
                            ToolStripMenuItem_PredatHovor.Enabled = False
                        End If
                    End If
                End If
            Case 12
                ToolStripStatusTelefon.Text = PrefixStavu + My.Resources.Resource1.Stav_12
            Case 888
                ' State 888 disables both call buttons and every call menu item, unlike every
                ' other state, which leaves at least the red button enabled.
                ToolStripStatusTelefon.Text = PrefixStavu + My.Resources.Resource1.Stav_888
                MyButton_Zeleny.Enabled = False
                MyButton_Cerveny.Enabled = False
                ToolStripMenuItem_OdchoziHovor.Enabled = False
                ToolStripMenuItem_PrijmoutHovor.Enabled = False
                ToolStripMenuItem_OdmitnoutHovor.Enabled = False
                ToolStripMenuItem_OkamzitePredaniHovoru.Enabled = False
                ToolStripMenuItem_PridrzetHovor.Enabled = False
                ToolStripMenuItem_ZpetKcekajicimuHovoru.Enabled = False
                ToolStripMenuItem_PredatHovor.Enabled = False
                ToolStripMenuItem_Stridani.Enabled = False
                ToolStripMenuItem_Konference.Enabled = False
                ToolStripMenuItem_VolaniZpet.Enabled = False
                Timer_ISIS.Enabled = False
            Case 13
                ToolStripStatusTelefon.Text = PrefixStavu + My.Resources.Resource1.Stav_13

                MyButton_Zeleny.Enabled = False
                MyButton_Cerveny.Enabled = True
                ToolStripMenuItem_OdchoziHovor.Enabled = False
                ToolStripMenuItem_PrijmoutHovor.Enabled = False
                ToolStripMenuItem_OdmitnoutHovor.Enabled = True
                ToolStripMenuItem_OkamzitePredaniHovoru.Enabled = False
                ToolStripMenuItem_PridrzetHovor.Enabled = False
                ToolStripMenuItem_ZpetKcekajicimuHovoru.Enabled = False
                ToolStripMenuItem_PredatHovor.Enabled = False
                ToolStripMenuItem_Stridani.Enabled = False
                ToolStripMenuItem_Konference.Enabled = False
                ToolStripMenuItem_VolaniZpet.Enabled = False
                Timer_ISIS.Enabled = False
        End Select
        ' The two Try items run after the Select for every code, unknown ones included, so they
        ' always match the accept and reject items. Any state that changes those two items
        ' therefore changes these as well.
        ToolStripMenuItem_TryPrijmoutHovor.Enabled = ToolStripMenuItem_PrijmoutHovor.Enabled
        ToolStripMenuItem_TryOdmitnoutHovor.Enabled = ToolStripMenuItem_OdmitnoutHovor.Enabled
    End Sub

    Private Sub TextBox_Filtr_TelefonniSeznam_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Filtr_TelefonniSeznam.TextChanged
        ' When the registry value HledejOdKontakty is anything but "0", each pattern gets a
        ' leading "*" and matches anywhere in the column. With the default "0" it matches only at
        ' the start. Example: typing Nov gives 'Nov*' by default and '*Nov*' otherwise.
        Dim HledatKdekoli As Boolean = IIf(RegGet("HledejOdKontakty", "0", "Konstanty") = "0", False, True)
        ' Nothing happens until DataC exists and reports itself initialized, so typing before the
        ' contacts are loaded leaves every filter unchanged.
        If DataC IsNot Nothing Then
            If DataC.IsInitialized Then
                If Len(TextBox_Filtr_TelefonniSeznam.Text) = 0 Then
                    ' Clearing the text removes only the text part of the filter. The group and
                    ' source parts stay and are reapplied by Filtr_TelefonniSeznam below.
                    Filter_Vyber = ""
                    TextBox_Filtr_TelefonniSeznam.BackColor = SystemColors.Window
                    PictureBox2.BorderStyle = BorderStyle.None
                Else
                    PictureBox2.BorderStyle = BorderStyle.Fixed3D
                    ' A single quote is doubled so it stays inside the RowFilter string literal,
                    ' for example O'Neil becomes 'O''Neil*', and *, %, [ and ] are bracketed so
                    ' LIKE takes them as typed: a*b becomes 'a[*]b*'.
                    Dim Hledany As String = System.Text.RegularExpressions.Regex.Replace(TextBox_Filtr_TelefonniSeznam.Text.Replace("'", "''"), "[*%\[\]]", "[$0]")
                    ' The same pattern is tried against six columns and joined with OR. The whole
                    ' clause is put in parentheses so that Filtr_TelefonniSeznam can AND it with
                    ' the group and source clauses without the ORs leaking out.
                    Filter_Vyber = "( NamePhone LIKE '" & _
                                   IIf(HledatKdekoli, "*", "").ToString & _
                                   Hledany & _
                                   "*' OR TelephoneNumber LIKE '" & _
                                   IIf(HledatKdekoli, "*", "").ToString & _
                                   Hledany & _
                                   "*' OR Mobile LIKE '" & _
                                   IIf(HledatKdekoli, "*", "").ToString & _
                                   Hledany & _
                                   "*' OR HomePhone LIKE '" & _
                                   IIf(HledatKdekoli, "*", "").ToString & _
                                   Hledany & _
                                   "*' OR Skupina LIKE '" & _
                                   IIf(HledatKdekoli, "*", "").ToString & _
                                   Hledany & _
                                   "*' OR OtherSearch LIKE '" & _
                                   IIf(HledatKdekoli, "*", "").ToString & _
                                   Hledany & "*' )"
                    ' A pink background marks that a text filter is active, and it goes back to
                    ' the window colour when the box is emptied.
                    TextBox_Filtr_TelefonniSeznam.BackColor = Color.LightPink
                End If

                TemplateListBox1.ControlStaticTooltipTextClear()

                ' The row filter is rebuilt on every keystroke, which also brings in the current
                ' group and source choices.
                Filtr_TelefonniSeznam()
            End If
        End If
    End Sub

    Private Sub DataC_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles DataC.ListChanged
        ' List changes reporting -1 for both indexes are ignored. Only changes that name a row
        ' index refresh the group list.
        If e.NewIndex <> -1 Or e.OldIndex <> -1 Then
            Dim PuvodniFiltr As String = ComboBox_VyberSkupiny.Text
            ' Filter_Aktiv makes ComboBox_VyberSkupiny_SelectedIndexChanged exit at once while
            ' DataSource and SelectedIndex are reassigned below, so the refill does not rebuild
            ' the filter. It must be reset at the end, or the group combo would stop filtering.
            Filter_Aktiv = True
            ' New group names are collected only while neither the text nor the group filter is
            ' set. They are read from every Added, Modified or Unchanged row of dt_Contacts, so
            ' deleted and detached rows add no groups.
            If Len(Filter_Vyber) = 0 And Len(Filter_Skupina) = 0 Then
                For Each row As DataRow In dt_Contacts.Rows
                    If row.RowState = DataRowState.Added Or row.RowState = DataRowState.Modified Or row.RowState = DataRowState.Unchanged Then
                        ' Skupiny must already be an array here, since its Count is read. A
                        ' trimmed group name not yet in it is appended by growing the array by
                        ' one, and then only elements 1 to the end are sorted so element 0 keeps
                        ' its place. Example: {X, B, D} plus C becomes {X, B, D, C} and then {X,
                        ' B, C, D}.
                        Dim IndexSkupiny As Integer = Array.IndexOf(Skupiny, row("Skupina").ToString.Trim)
                        If IndexSkupiny < 0 Then
                            ReDim Preserve Skupiny(Skupiny.Count)
                            Skupiny(Skupiny.Count - 1) = row("Skupina").ToString.Trim
                            Array.Sort(Skupiny, 1, Skupiny.Count - 1)
                        End If
                    End If
                Next
            End If

            If Skupiny.Count <> 0 Then
                TextBox_Filtr_TelefonniSeznam.Enabled = True
                ComboBox_VyberSkupiny.DataSource = Skupiny
                ' The previously shown text is looked up again after the rebind. FindString
                ' matches the first item that begins with the text, so a previous "A" may select
                ' "Alpha". If nothing matches, the all-contacts entry is chosen.
                Dim foundIndexOfPStr As Integer = ComboBox_VyberSkupiny.FindString(PuvodniFiltr)
                Dim foundIndexOfv As Integer = ComboBox_VyberSkupiny.FindString(My.Resources.Resource1.VsechnyKontakty)
                If foundIndexOfPStr = -1 Then
                    ComboBox_VyberSkupiny.SelectedIndex = foundIndexOfv
                Else
                    ComboBox_VyberSkupiny.SelectedIndex = foundIndexOfPStr
                End If
            Else
                ' With no group entries at all, the search box is disabled.
                TextBox_Filtr_TelefonniSeznam.Enabled = False
            End If
            Filter_Aktiv = False
        End If
    End Sub

    Private Sub ComboBox_VyberSkupiny_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_VyberSkupiny.SelectedIndexChanged
        If Filter_Aktiv Then Exit Sub
        ' Choosing the all-contacts entry clears the group clause. Any other entry becomes an
        ' equality test with single quotes doubled, so O'Neil gives Skupina = 'O''Neil'. The
        ' button icon shows whether a group filter is on.
        If ComboBox_VyberSkupiny.Text = My.Resources.Resource1.VsechnyKontakty Then
            Filter_Skupina = ""
            Button_Seznam_Vse.BackgroundImage = My.Resources.Resource1.filter24no
        Else
            Filter_Skupina = "Skupina = '" & ComboBox_VyberSkupiny.Text.Replace("'", "''") & "'"
            Button_Seznam_Vse.BackgroundImage = My.Resources.Resource1.filter24
        End If

        TemplateListBox1.ControlStaticTooltipTextClear()

        Filtr_TelefonniSeznam()
    End Sub

    Private Sub Button_Seznam_Vse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Seznam_Vse.Click
        ' Selecting the all-contacts entry raises SelectedIndexChanged, which clears the group
        ' filter, only if the index actually changes. The icon is also set here for the case where
        ' it was already selected and no event fires.
        ComboBox_VyberSkupiny.SelectedIndex = ComboBox_VyberSkupiny.FindString(My.Resources.Resource1.VsechnyKontakty)
        Me.Button_Seznam_Vse.BackgroundImage = My.Resources.Resource1.filter24no
    End Sub

    Private Sub ToolStripMenuItemKontaktVlastni_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemKontaktVlastni.Click
        ' Each of the three source toggles keeps at least one source checked. Unchecking this one
        ' while AD is also unchecked forces the central source on, for example.
        ToolStripMenuItemKontaktVlastni.Checked = Not ToolStripMenuItemKontaktVlastni.Checked
        If Not ToolStripMenuItemKontaktVlastni.Checked And Not ToolStripMenuItemKontaktAD.Checked Then
            ToolStripMenuItemKontaktCentralni.Checked = True
        End If
        Filtr_TelefonniSeznam()
    End Sub

    Private Sub ToolStripMenuItemKontaktCentralni_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemKontaktCentralni.Click
        ' If both the central and AD sources end up unchecked, the own-contacts source is forced
        ' on.
        ToolStripMenuItemKontaktCentralni.Checked = Not ToolStripMenuItemKontaktCentralni.Checked
        If Not ToolStripMenuItemKontaktCentralni.Checked And Not ToolStripMenuItemKontaktAD.Checked Then
            ToolStripMenuItemKontaktVlastni.Checked = True
        End If
        Filtr_TelefonniSeznam()
    End Sub
    Private Sub ToolStripMenuItemKontaktAD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemKontaktAD.Click
        ' If both the AD and own-contacts sources end up unchecked, the central source is forced
        ' on.
        ToolStripMenuItemKontaktAD.Checked = Not ToolStripMenuItemKontaktAD.Checked
        If Not ToolStripMenuItemKontaktAD.Checked And Not ToolStripMenuItemKontaktVlastni.Checked Then
            ToolStripMenuItemKontaktCentralni.Checked = True
        End If
        Filtr_TelefonniSeznam()
    End Sub

    ''' <summary>
    ''' The checked sources become an OR list in the fixed order Typ=1, Typ=0, Typ=2. The text and
    ''' group clauses are joined with AND, and the source list is appended in parentheses. Example:
    ''' text clause F, group G, own and AD checked gives "F AND G AND ( Typ=1 OR Typ=2 )". With no
    ''' clauses at all the filter is empty.
    ''' </summary>
    Friend Sub Filtr_TelefonniSeznam()
        Dim PoKontaktech As String = IIf(ToolStripMenuItemKontaktVlastni.Checked, "Typ=1", "").ToString
        ' Each source adds " OR " only when something already precedes it, so the list never
        ' starts with OR.
        If Len(PoKontaktech) <> 0 And ToolStripMenuItemKontaktCentralni.Checked Then PoKontaktech &= " OR " & "Typ=0"
        If Len(PoKontaktech) = 0 And ToolStripMenuItemKontaktCentralni.Checked Then PoKontaktech &= "Typ=0"
        If Len(PoKontaktech) <> 0 And ToolStripMenuItemKontaktAD.Checked Then PoKontaktech &= " OR " & "Typ=2"
        If Len(PoKontaktech) = 0 And ToolStripMenuItemKontaktAD.Checked Then PoKontaktech &= "Typ=2"

        DataC.RowFilter = Filter_Vyber & IIf(Len(Filter_Vyber) <> 0 And Len(Filter_Skupina) <> 0, " AND ", "") & Filter_Skupina
        ' When the text and group clauses are both empty, the source list alone becomes the
        ' filter, without parentheses.
        If Len(DataC.RowFilter) <> 0 And Len(PoKontaktech) <> 0 Then DataC.RowFilter &= " AND ( " & PoKontaktech & " )"
        If Len(DataC.RowFilter) = 0 And Len(PoKontaktech) <> 0 Then DataC.RowFilter = PoKontaktech
    End Sub

    Private Sub ToolStripMenuItemTypuKontaktu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemTypuKontaktu.Click
        ' The sort handlers only set the key code (1 type, 2 status, 3 name, 4 group) and let
        ' KontaktySetrid apply it.
        KontaktySetridPodle = 1
        KontaktySetrid()
    End Sub

    Private Sub ToolStripMenuItemPrihlaseni_Odhlaseni_kontaktu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemPrihlaseni_Odhlaseni_kontaktu.Click
        KontaktySetridPodle = 2
        KontaktySetrid()
    End Sub

    Private Sub ToolStripMenuItemNazvuKontaktu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemNazvuKontaktu.Click
        KontaktySetridPodle = 3
        KontaktySetrid()
    End Sub

    Private Sub ToolStripMenuItemSestupneVzestupne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemSestupneVzestupne.Click
        ' Toggling the direction keeps the current key, so the same column is resorted the other
        ' way.
        KontaktySetridDown = Not KontaktySetridDown
        KontaktySetrid()
    End Sub


    Private Sub ToolStripMenuItemSkupinaKontaktu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemSkupinaKontaktu.Click
        KontaktySetridPodle = 4
        KontaktySetrid()
    End Sub

    ''' <summary>
    ''' Only the primary column is reversed. The secondary column stays ascending, so key 2
    ''' descending gives "Status DESC,NamePhone". Exactly one key menu item ends up checked. A
    ''' KontaktySetridPodle outside 1 to 4 updates only the direction check and leaves Sort as it
    ''' was.
    ''' </summary>
    Private Sub KontaktySetrid()
        ToolStripMenuItemSestupneVzestupne.Checked = KontaktySetridDown

        Select Case KontaktySetridPodle
            Case 1
                DataC.Sort = IIf(Not KontaktySetridDown, "Typ,NamePhone", "Typ DESC,NamePhone").ToString
                ToolStripMenuItemTypuKontaktu.Checked = True
                ToolStripMenuItemPrihlaseni_Odhlaseni_kontaktu.Checked = False
                ToolStripMenuItemNazvuKontaktu.Checked = False
                ToolStripMenuItemSkupinaKontaktu.Checked = False

            Case 2
                DataC.Sort = IIf(Not KontaktySetridDown, "Status,NamePhone", "Status DESC,NamePhone").ToString
                ToolStripMenuItemTypuKontaktu.Checked = False
                ToolStripMenuItemPrihlaseni_Odhlaseni_kontaktu.Checked = True
                ToolStripMenuItemNazvuKontaktu.Checked = False
                ToolStripMenuItemSkupinaKontaktu.Checked = False

            Case 3
                DataC.Sort = IIf(Not KontaktySetridDown, "NamePhone,Typ", "NamePhone DESC,Typ").ToString
                ToolStripMenuItemTypuKontaktu.Checked = False
                ToolStripMenuItemPrihlaseni_Odhlaseni_kontaktu.Checked = False
                ToolStripMenuItemNazvuKontaktu.Checked = True
                ToolStripMenuItemSkupinaKontaktu.Checked = False

            Case 4
                DataC.Sort = IIf(Not KontaktySetridDown, "Skupina,NamePhone", "Skupina DESC,NamePhone").ToString
                ToolStripMenuItemTypuKontaktu.Checked = False
                ToolStripMenuItemPrihlaseni_Odhlaseni_kontaktu.Checked = False
                ToolStripMenuItemNazvuKontaktu.Checked = False
                ToolStripMenuItemSkupinaKontaktu.Checked = True
        End Select
    End Sub

    Private Sub ComboBox_Historie_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Historie.SelectedIndexChanged
        FilterH_Nastaveni()
    End Sub

    ''' <summary>
    ''' Index 0 removes the type clause. Any other index is used directly as the Typ value, so the
    ''' combo items must stay in Typ order: index 2 gives "Typ = 2". A SelectedIndex of -1 also
    ''' lands in the Else branch and gives "Typ = -1".
    ''' </summary>
    Private Sub FilterH_Nastaveni()
        'Historie, filter
        If ComboBox_Historie.SelectedIndex = 0 Then
            FilterH_Skupina = ""
            Button_History_Vse.BackgroundImage = My.Resources.Resource1.filter24no
        Else
            FilterH_Skupina = "Typ = " & ComboBox_Historie.SelectedIndex
            Button_History_Vse.BackgroundImage = My.Resources.Resource1.filter24
        End If

        ' Unlike the contact filter, the type clause comes first here and the text part
        ' FilterH_Vyber is appended with AND only when both parts are non-empty.
        DataH.RowFilter = FilterH_Skupina & IIf(Len(FilterH_Skupina) <> 0 And Len(FilterH_Vyber) <> 0, " AND ", "") & FilterH_Vyber
    End Sub

End Class
