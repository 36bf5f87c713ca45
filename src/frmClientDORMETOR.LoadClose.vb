' Sets up the main form when it loads and saves its state when it closes, using RegGet and RegSet
' values grouped under names such as "Konstanty", "Zobrazeni", "Windows", "Debug" and "CMD". Load
' runs its setup only once: it restores window placement, opacity and sort orders, fills the
' history list and button images, then calls NoLogin, the command-line handling, Start_Server and,
' if asked, Prihlaseni. The "End" value under "CMD" decides whether display options are applied,
' whether a minimized window is hidden with Skryj, and whether the form hides itself after
' loading. Closing runs ClosingFrm from FormClosing, which writes the settings back, calls Logout
' and Stop_Server, and hides the tray icon. FormClosed then disposes the components and sets
' frmStart.ExitAll to 1, after Load and ClosingFrm had each set it to 3.
Imports System.ComponentModel
Partial Public Class frmClientDORMETOR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents means that assigning a new view to this field moves any handlers bound with
    ''' Handles over to it.
    ''' </summary>
    Public WithEvents DataKey As DataView
    Public WithEvents dt_Key As DataTable
    Public WithEvents DataCallNA As DataView

    Private Sub frmClientDORMETOR_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        ' And evaluates both sides, so RegGet runs on every client-size change. The form is hidden
        ' only when it is minimized and "End" is "0", which is also the value used when the key is
        ' missing.
        If Me.WindowState = FormWindowState.Minimized And RegGet("End", "0", "CMD") = "0" Then
            Skryj()
        End If

    End Sub

    Private Sub frmClientDORMETOR_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The timers live in components, which the form's Dispose leaves alone: stopped here, so a
        ' closed window's TimerNET does not take the received data from the one reopened after it.
        If Not (components Is Nothing) Then components.Dispose()
        ' Replaces the 3 that ClosingFrm set during FormClosing.
        frmStart.ExitAll = 1
    End Sub

    Private Sub frmClientDORMETOR_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Call ClosingFrm()
    End Sub


    Public Sub ClosingFrm()
        ' The same value that Load sets at its start.
        frmStart.ExitAll = 3
        ' Undoes RegisterKeyClipboard, which is the last step of a successful Load.
        UnregisteredKey()
        ' The four view options are saved as "1" or "0". Load reads them back with a default of
        ' "1", so any value other than "0" turns the option on.
        RegSet("Display", CStr(IIf(ToolStripMenuItem_Display.Checked, "1", "0")), "Zobrazeni")
        RegSet("Seznamy", CStr(IIf(ZáložkyVytáčeníToolStripMenuItem.Checked, "1", "0")), "Zobrazeni")
        RegSet("StavovyRadek", CStr(IIf(StavovýŘádekToolStripMenuItem.Checked, "1", "0")), "Zobrazeni")
        RegSet("TextNaZalozkach", CStr(IIf(ToolStripMenuItem_ZobrazitTextNaZalozkach.Checked, "1", "0")), "Zobrazeni")
        ' The sort is packed into one number: the column, plus 100 when descending. For example,
        ' column 3 descending is saved as "103". Load splits this again with Mod 100 and a test
        ' for >= 100.
        RegSet("KontaktyTridit", CStr(CInt(IIf(KontaktySetridDown = False, 0, 100)) + KontaktySetridPodle), "Konstanty")
        RegSet("HistTridit", CStr(CInt(IIf(HistSetridDown = False, 0, 100)) + HistSetridPodle), "Konstanty")
        ' Logout and Stop_Server run only after every setting has been saved, so a failure in them
        ' cannot lose the settings.
        Logout()
        Stop_Server()
        ' A bound is saved only when the form is not minimized and the value lies inside the
        ' primary working area. A Top of -8 is therefore not saved, and the previous saved value
        ' stays.
        If Me.WindowState <> FormWindowState.Minimized And Me.Top >= 0 And Me.Top <= Screen.PrimaryScreen.WorkingArea.Height Then RegSet(Me.Name + "_TOP", CStr(Me.Top), "Windows")
        If Me.WindowState <> FormWindowState.Minimized And Me.Left >= 0 And Me.Left <= Screen.PrimaryScreen.WorkingArea.Width Then RegSet(Me.Name + "_LEFT", CStr(Me.Left), "Windows")
        ' Height and width are also skipped when Top or Left is negative, so an off-screen window
        ' keeps its last good size.
        If Me.WindowState <> FormWindowState.Minimized And Me.Top >= 0 And Me.Left >= 0 And Me.Height >= 0 And Me.Height <= Screen.PrimaryScreen.WorkingArea.Height Then RegSet(Me.Name + "_HEIGHT", CStr(Me.Height), "Windows")
        If Me.WindowState <> FormWindowState.Minimized And Me.Top >= 0 And Me.Left >= 0 And Me.Width >= 0 And Me.Width <= Screen.PrimaryScreen.WorkingArea.Width Then RegSet(Me.Name + "_WIDTH", CStr(Me.Width), "Windows")
        ' Alternating message pumping and sleeps blocks the UI thread for about 0.9 s in total, so
        ' that hiding the tray icon is processed before the application exits.
        Application.DoEvents()
        NotifyIcon1.Visible = False
        System.Threading.Thread.Sleep(500)
        Application.DoEvents()
        System.Threading.Thread.Sleep(200)
        Application.DoEvents()
        System.Threading.Thread.Sleep(200)
    End Sub


    Private Sub frmClientDORMETOR_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Under Mono, Load comes again each time ShowInTaskbar makes the window anew, its child
        ' windows then stacked in reverse: the form is set up once, the stacking put right.
        Static Nacteno As Boolean
        ' When Load fires again, the earlier setup is skipped and only the stacking is redone.
        If Nacteno Then
            ' BeginInvoke needs a window handle, hence the check. The queued work runs after the
            ' current Load has returned.
            If IsHandleCreated Then BeginInvoke(Sub()
                            ' Bringing the last control to the front Count times rotates the
                            ' collection round once: A,B,C becomes C,A,B, then B,C,A, then A,B,C.
                            ' The collection order ends as it started, but every child has been
                            ' re-stacked in turn.
                            For i As Integer = 1 To Controls.Count
                                Controls(Controls.Count - 1).BringToFront()
                            Next
                        End Sub)
            Exit Sub
        End If
        ' Set before the Try block, so a Load that throws is never run a second time.
        Nacteno = True
        Try
            Lang = 0
            frmStart.ExitAll = 3
            ' The build number is prefixed with "000" and then cut to its last two characters. For
            ' example, build 7 gives "0007", and Substring(2) leaves "07", so version 2.1 build 7
            ' becomes "2.1.07".
            Verze = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & ("000" & My.Application.Info.Version.Build).Substring(Len(My.Application.Info.Version.Build.ToString) + 1)
            ' Debug "State" is written from 1 to 7 as Load advances, so the last value stored
            ' shows the furthest step reached.
            RegSet("Verze", Verze, "Debug")
            RegSet("State", "1", "Debug")
            SetLocale(RegGet("Language", "cs-CZ", "Konstanty"))
            ' Stays on top unless "VzdyNaVrchu" is exactly "0".
            TopMost = CBool(IIf(RegGet("VzdyNaVrchu", "0", "Konstanty") = "0", False, True)) 'si pamatuje nastavení formu VRCHEM
            ' A negative saved value keeps the designer's value. Val turns text that is not a
            ' number into 0, which is then used. IIf evaluates both branches, so RegGet is called
            ' twice.
            Me.Top = CInt(IIf(CInt(Val(RegGet(Me.Name + "_TOP", Me.Top.ToString, "Windows"))) < 0, Me.Top, CInt(Val(RegGet(Me.Name + "_TOP", Me.Top.ToString, "Windows")))))
            Me.Left = CInt(IIf(CInt(Val(RegGet(Me.Name + "_LEFT", Me.Left.ToString, "Windows"))) < 0, Me.Left, CInt(Val(RegGet(Me.Name + "_LEFT", Me.Left.ToString, "Windows")))))
            Me.Height = CInt(IIf(CInt(Val(RegGet(Me.Name + "_HEIGHT", Me.Height.ToString, "Windows"))) < 0, Me.Height, CInt(Val(RegGet(Me.Name + "_HEIGHT", Me.Height.ToString, "Windows")))))
            Me.Width = CInt(IIf(CInt(Val(RegGet(Me.Name + "_WIDTH", Me.Width.ToString, "Windows"))) < 0, Me.Width, CInt(Val(RegGet(Me.Name + "_WIDTH", Me.Width.ToString, "Windows")))))
            ' Saved as a percentage. For example, "80" gives an Opacity of 0.8, and the default
            ' "100" gives 1.0.
            Me.Opacity = Val(RegGet("Pruhlednost", "100", "Konstanty")) / 100
            ' "KontaktyTridit" = "103" decodes to column 3, descending.
            KontaktySetridPodle = CInt(Val(RegGet("KontaktyTridit", "3", "Konstanty"))) Mod 100
            KontaktySetridDown = CBool(IIf(CInt(Val(RegGet("KontaktyTridit", "3", "Konstanty"))) >= 100, True, False))
            ' Only columns 2 and 3 are kept; any other value falls back to 3.
            If KontaktySetridPodle <= 1 Or KontaktySetridPodle >= 4 Then KontaktySetridPodle = 3
            HistSetridPodle = CInt(Val(RegGet("HistTridit", "103", "Konstanty"))) Mod 100
            HistSetridDown = CBool(IIf(CInt(Val(RegGet("HistTridit", "103", "Konstanty"))) >= 100, True, False))
            ' History allows columns 2 to 4. Its default "103" gives column 3, descending.
            If HistSetridPodle <= 1 Or HistSetridPodle >= 5 Then HistSetridPodle = 3
            RegSet("State", "2", "Debug")
            Application.DoEvents()
            RegSet("State", "3", "Debug")
            InicializaceDataProfix()
            RegSet("State", "4", "Debug")
            ComboBox_Historie.Items.Clear()
            ComboBox_Historie.Items.Add(My.Resources.Resource1.VsechnyHovory)
            ComboBox_Historie.Items.Add(My.Resources.Resource1.PrichoziPrijate1)
            ComboBox_Historie.Items.Add(My.Resources.Resource1.OdchoziPrijate2)
            ComboBox_Historie.Items.Add(My.Resources.Resource1.NeprijatePrichozi3)
            ComboBox_Historie.Items.Add(My.Resources.Resource1.NeUskutecneneOdchozi4)
            ComboBox_Historie.Items.Add(My.Resources.Resource1.Odchozihovorobsazeno5)
            ComboBox_Historie.Items.Add(My.Resources.Resource1.PrichozihovorObsazeno6)
            ' Selects the first entry added, the one for all calls.
            ComboBox_Historie.SelectedIndex = 0

            MyButton_Zeleny.SetImage_Disable = My.Resources.Res_Polozka.Ze_Disable
            MyButton_Zeleny.SetImage_Down = My.Resources.Res_Polozka.Ze_Down
            MyButton_Zeleny.SetImage_Up = My.Resources.Res_Polozka.Ze_Up
            MyButton_Zeleny.SetImage_Enter = My.Resources.Res_Polozka.Ze_Enter
            ' The green and red buttons start disabled with all four state images set. The middle
            ' button gets no images at all.
            MyButton_Zeleny.Enabled = False

            MyButton_Cerveny.SetImage_Disable = My.Resources.Res_Polozka.Crv_Disable
            MyButton_Cerveny.SetImage_Down = My.Resources.Res_Polozka.Crv_Down
            MyButton_Cerveny.SetImage_Up = My.Resources.Res_Polozka.Crv_Up
            MyButton_Cerveny.SetImage_Enter = My.Resources.Res_Polozka.Crv_Enter
            MyButton_Cerveny.Enabled = False

            MyButton_Stredni.SetImage_Disable = Nothing
            MyButton_Stredni.SetImage_Down = Nothing
            MyButton_Stredni.SetImage_Up = Nothing
            MyButton_Stredni.SetImage_Enter = Nothing
            MyButton_Stredni.Enabled = False

            Key0.SetImage_Disable = My.Resources.Res_Polozka.PB_0_Disable
            Key0.SetImage_Down = My.Resources.Res_Polozka.PB_0_Down
            Key0.SetImage_Up = My.Resources.Res_Polozka.PB_0_Up
            Key0.SetImage_Enter = My.Resources.Res_Polozka.PB_0_Enter

            Key1.SetImage_Disable = My.Resources.Res_Polozka.PB_1_Disable
            Key1.SetImage_Down = My.Resources.Res_Polozka.PB_1_Down
            Key1.SetImage_Up = My.Resources.Res_Polozka.PB_1_Up
            Key1.SetImage_Enter = My.Resources.Res_Polozka.PB_1_Enter

            Key2.SetImage_Disable = My.Resources.Res_Polozka.PB_2_Disable
            Key2.SetImage_Down = My.Resources.Res_Polozka.PB_2_Down
            Key2.SetImage_Up = My.Resources.Res_Polozka.PB_2_Up
            Key2.SetImage_Enter = My.Resources.Res_Polozka.PB_2_Enter

            Key3.SetImage_Disable = My.Resources.Res_Polozka.PB_3_Disable
            Key3.SetImage_Down = My.Resources.Res_Polozka.PB_3_Down
            Key3.SetImage_Up = My.Resources.Res_Polozka.PB_3_Up
            Key3.SetImage_Enter = My.Resources.Res_Polozka.PB_3_Enter

            Key4.SetImage_Disable = My.Resources.Res_Polozka.PB_4_Disable
            Key4.SetImage_Down = My.Resources.Res_Polozka.PB_4_Down
            Key4.SetImage_Up = My.Resources.Res_Polozka.PB_4_Up
            Key4.SetImage_Enter = My.Resources.Res_Polozka.PB_4_Enter

            Key5.SetImage_Disable = My.Resources.Res_Polozka.PB_5_Disable
            Key5.SetImage_Down = My.Resources.Res_Polozka.PB_5_Down
            Key5.SetImage_Up = My.Resources.Res_Polozka.PB_5_Up
            Key5.SetImage_Enter = My.Resources.Res_Polozka.PB_5_Enter

            Key6.SetImage_Disable = My.Resources.Res_Polozka.PB_6_Disable
            Key6.SetImage_Down = My.Resources.Res_Polozka.PB_6_Down
            Key6.SetImage_Up = My.Resources.Res_Polozka.PB_6_Up
            Key6.SetImage_Enter = My.Resources.Res_Polozka.PB_6_Enter

            Key7.SetImage_Disable = My.Resources.Res_Polozka.PB_7_Disable
            Key7.SetImage_Down = My.Resources.Res_Polozka.PB_7_Down
            Key7.SetImage_Up = My.Resources.Res_Polozka.PB_7_Up
            Key7.SetImage_Enter = My.Resources.Res_Polozka.PB_7_Enter

            Key8.SetImage_Disable = My.Resources.Res_Polozka.PB_8_Disable
            Key8.SetImage_Down = My.Resources.Res_Polozka.PB_8_Down
            Key8.SetImage_Up = My.Resources.Res_Polozka.PB_8_Up
            Key8.SetImage_Enter = My.Resources.Res_Polozka.PB_8_Enter

            Key9.SetImage_Disable = My.Resources.Res_Polozka.PB_9_Disable
            Key9.SetImage_Down = My.Resources.Res_Polozka.PB_9_Down
            Key9.SetImage_Up = My.Resources.Res_Polozka.PB_9_Up
            Key9.SetImage_Enter = My.Resources.Res_Polozka.PB_9_Enter

            KeyBackspace.SetImage_Disable = My.Resources.Res_Polozka.PB_Zpet_Disable
            KeyBackspace.SetImage_Down = My.Resources.Res_Polozka.PB_Zpet_Down
            KeyBackspace.SetImage_Up = My.Resources.Res_Polozka.PB_Zpet_Up
            KeyBackspace.SetImage_Enter = My.Resources.Res_Polozka.PB_Zpet_Enter

            KeyHvezda.SetImage_Disable = My.Resources.Res_Polozka.PB_hvezda_Disable
            KeyHvezda.SetImage_Down = My.Resources.Res_Polozka.PB_hvezda_Down
            KeyHvezda.SetImage_Up = My.Resources.Res_Polozka.PB_hvezda_Up
            KeyHvezda.SetImage_Enter = My.Resources.Res_Polozka.PB_hvezda_Enter

            KeyKrizek.SetImage_Disable = My.Resources.Res_Polozka.PB_krizek_Disable
            KeyKrizek.SetImage_Down = My.Resources.Res_Polozka.PB_krizek_Down
            KeyKrizek.SetImage_Up = My.Resources.Res_Polozka.PB_krizek_Up
            KeyKrizek.SetImage_Enter = My.Resources.Res_Polozka.PB_krizek_Enter
            ' The saved column is matched by header text, so renaming a header or changing the
            ' language can stop a match. When nothing matches, no sort is applied.
            Dim UlozenySloupec As String = RegGet("Call_NA_SortColumn", "", "Zobrazeni") 'sloupec Podle
            Dim i1 As Integer
            For i1 = 0 To DataGridView_CallNA.Columns.Count - 1
                If DataGridView_CallNA.Columns(i1).HeaderText = UlozenySloupec Then
                    ' IIf returns Object, hence the CInt/CType. "1" means ascending, any other
                    ' value descending, and a missing key defaults to ascending.
                    ' Under Mono the grid's Sort does nothing while the grid is empty, as it is here;
                    ' the binding source keeps the order for the rows to come.
                    bindingSource_CallNA.Sort = DataGridView_CallNA.Columns(i1).DataPropertyName & IIf(RegGet("Call_NA_SortColumnD", "1", "Zobrazeni") = "1", " ASC", " DESC")
                    DataGridView_CallNA.Sort(DataGridView_CallNA.Columns(i1), CType(CInt(IIf(RegGet("Call_NA_SortColumnD", "1", "Zobrazeni") = "1", ListSortDirection.Ascending, ListSortDirection.Descending)), ListSortDirection))
                    Exit For
                End If
            Next

            RegSet("State", "5", "Debug")
            ' NoLogin runs before the command line is handled. The "CMD" values below are read
            ' only after Zpracuj_CommandLine has run.
            NoLogin()
            RegSet("State", "6", "Debug")
            CommandLine.Zpracuj_CommandLine()
            RegSet("State", "7", "Debug")
            ' View options, branch state and tray icon are applied only when "End" is "0".
            ' Otherwise the menu items keep their designer state.
            If RegGet("End", "0", "CMD") = "0" Then
                ToolStripMenuItem_Display.Checked = CBool(IIf(RegGet("Display", "1", "Zobrazeni") = "0", False, True))
                ZáložkyVytáčeníToolStripMenuItem.Checked = CBool(IIf(RegGet("Seznamy", "1", "Zobrazeni") = "0", False, True))
                StavovýŘádekToolStripMenuItem.Checked = CBool(IIf(RegGet("StavovyRadek", "1", "Zobrazeni") = "0", False, True))
                ToolStripMenuItem_ZobrazitTextNaZalozkach.Checked = CBool(IIf(RegGet("TextNaZalozkach", "1", "Zobrazeni") = "0", False, True))
                ' The saved branch state is passed as an integer, with 0 when the value is
                ' missing.
                NastavStavPobocky(CInt(Val(RegGet("StavPobocky", "0", "Konstanty"))))
                ' Set once Load is over: under Mono, set inside Load it leaves a second, dead window.
                BeginInvoke(Sub() ShowInTaskbar = CBool(IIf(RegGet("ZobrLista", "1", "Konstanty") = "0", False, True)))
                NotifyIcon1.Visible = CBool(IIf(RegGet("ZobrOznamOblast", "1", "Konstanty") = "0", False, True))
            End If
            ' The server starts whatever "End" holds. Stop_Server in ClosingFrm is its
            ' counterpart.
            Start_Server()

            ' Logs in when "LogonAutoRun" is anything other than "0", or when "AutoCommand" is
            ' "1".
            If RegGet("LogonAutoRun", "0", "PBXServer") <> "0" Or RegGet("AutoCommand", "0", "CMD") = "1" Then
                If RegGet("AutoCommand", "", "CMD").Length <> 0 Then
                    ' Deleting "AutoCommand" makes it a one-time request, so the next start does
                    ' not log in again unless "LogonAutoRun" asks for it.
                    RegDeleteKey("AutoCommand", "CMD")
                End If
                Prihlaseni()
            End If

            ' Read again after the login, so a hide request still applies after Prihlaseni. Hidden
            ' once Load is over, and off the taskbar while still shown: under Mono, inside Load it
            ' leaves a second, dead window, and a hidden window made anew is shown blank.
            If RegGet("End", "0", "CMD") = "1" Then
                BeginInvoke(Sub()
                                ShowInTaskbar = False
                                SkryjAll()
                            End Sub)
            End If


            ' Reached only when no earlier step threw.
            RegisterKeyClipboard()

        Catch ex As Exception
            ' Any exception stops the remaining setup and goes to Vyjimka with True. Because
            ' Nacteno is already True, a later Load does not retry.
            Vyjimka(ex, True)
        End Try
    End Sub



End Class
