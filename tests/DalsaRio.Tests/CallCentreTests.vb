Imports DalsaRio

''' <summary>The call centre of a user with the CALL module and its overview (dvorak, ext 203).</summary>
Public Class CallCentreTests
    Inherits HovorovyTest

    ''' <summary>The values of a list's rows, in the order the list shows them.</summary>
    Private Shared Function Radky(ByVal Seznam As ListBox, ByVal Sloupec As String) As String
        Return String.Join(",", Seznam.Items.Cast(Of DataRowView).Select(Function(r) r(Sloupec).ToString))
    End Function

    <Fact>
    Public Sub QueueEventsAddUpdateAndRemoveCallsOrderedByCallType()
        Klient.Start("dvorak", "heslo3")
        Klient.Ustredna("203 SAP2 71|1|600|777123456||2|Novak")
        Klient.Ustredna("203 SAP2 72|1|601|602000111||1|Kratochvil")
        Klient.Ustredna("203 SAP2 73|1|600|241555666||3|Kovar")
        Ui.WaitFor(Function() Radky(Okno.TemplateListBox3, "Index") = "72,71,73", 10, "three calls by call type")
        ' A call handed on changes its type: the list orders it anew.
        Klient.Ustredna("203 SAP2 72|3|601|602000111|203|4|Kratochvil")
        Ui.WaitFor(Function() Radky(Okno.TemplateListBox3, "Index") = "71,73,72", 10, "the updated call last")
        Ui.Run(Sub()
                   Assert.Equal("602000111 Kratochvil|203", Okno.TemplateListBox3.Items(2)("NamePhone") & "|" & Okno.TemplateListBox3.Items(2)("ForwardTo"))
                   Assert.IsType(Of CallHovory)(Okno.TemplateListBox3.Find(Okno.TemplateListBox3.Items(2)))
               End Sub)
        For Each Hovor As String In {"71", "73", "72"}
            Klient.Ustredna("203 SAP2 " & Hovor & "|2|600|||1|")
        Next
        Ui.WaitFor(Function() Okno.TemplateListBox3.Items.Count = 0, 10, "the calls to leave the queue")
    End Sub

    <Fact>
    Public Sub AgentGroupsArriveWithEachExtensionsState()
        Klient.Start("dvorak", "heslo3")
        Ui.WaitFor(Function() Okno.TemplateListBox4.Items.Count = 4, 10, "the agents of groups 600 and 601")
        Klient.Ustredna("203 POK2 201|2")
        Klient.Ustredna("203 POS2 202|1")
        Ui.WaitFor(Function() Radky(Okno.TemplateListBox4, "StavSA") = "2,2,1,2" AndAlso Radky(Okno.TemplateListBox4, "StavPob") = "0,0,1,0", 10, "the states of 201 and 202")
        Ui.Run(Sub()
                   Assert.Equal("Jan Novák (201),Petr Dvořák (203),Eva Svobodová (202),Petr Dvořák (203)", Radky(Okno.TemplateListBox4, "NamePhone"))
                   Assert.Equal("Obchod (600),Obchod (600),Servis (601),Servis (601)", Radky(Okno.TemplateListBox4, "SkupinaSAName"))
                   Assert.IsType(Of CallSA)(Okno.TemplateListBox4.Find(Okno.TemplateListBox4.Items(0)))
               End Sub)
        Klient.Ustredna("203 POK2 201|1")
        Klient.Ustredna("203 POS2 202|0")
    End Sub

    <Fact>
    Public Sub UnansweredCallsFillTheGridFilterSortAndDial()
        Klient.Start("dvorak", "heslo3")
        CekejStav(3)
        Dim Grid As DataGridView = Ui.Get(Function() Okno.DataGridView_CallNA)
        Dim Skupiny As CheckedListBox = Ui.Get(Function() Okno.CheckedListBox_CallNa_Group)
        Ui.WaitFor(Function() Okno.dt_CallNA.Select("Index = 3").Length = 1, 10, "the unanswered calls of the log-in")
        ' Shown, the grid keeps the columns it was given.
        Ui.Run(Sub() Okno.TabControl1.SelectedTab = Okno.TabPage5)
        Klient.Ustredna("203 NADC 2")
        Klient.Ustredna("203 NAIC 9|2024X05X04X10X00X00|201|202|Test|Servis|1|2024X05X04X10X05X00")
        Klient.Ustredna("203 NAIE 0")
        Ui.WaitFor(Function() Okno.dt_CallNA.Select("Index = 2 OR Index = 9")(0)("Index") = 9 AndAlso Grid.Rows.Count = 3 AndAlso Skupiny.Items.Count = 2, 10, "rows 1, 3, 9 and two groups")
        Ui.Run(Sub()
                   Assert.False(Grid.Columns("Index").Visible)
                   Assert.Equal("Telefonní číslo|Pobočka", Grid.Columns(8).HeaderText & "|" & Grid.Columns(9).HeaderText)
                   ' A checked group filters the grid and is stored.
                   Skupiny.SetItemChecked(1, True)
                   Skupiny.SelectedIndex = 1
                   Assert.Equal("202|201", Grid.Rows(0).Cells(8).Value & "|" & Grid.Rows(0).Cells(9).Value)
                   Assert.Equal(1, Grid.Rows.Count)
                   Assert.Equal("|Servis#", RegGet("Call_NA_Checked", "", "Zobrazeni"))
                   Grid.Sort(Grid.Columns("Pocet_hovoru"), ComponentModel.ListSortDirection.Descending)
                   Assert.Equal("Počet hovorů|2", RegGet("Call_NA_SortColumn", "", "Zobrazeni") & "|" & RegGet("Call_NA_SortColumnD", "", "Zobrazeni"))
               End Sub)
        ' The group list, made anew at the next list, keeps the check.
        Klient.Ustredna("203 NAIE 0")
        Ui.WaitFor(Function() Skupiny.CheckedItems.Count = 1 AndAlso Grid.Rows.Count = 1, 10, "Servis checked again")
        Using Eva As New Telefon("svoboda", "heslo2"), Jan As New Telefon("novak", "heslo1")
            For Each Sloupec As Integer In {8, 9}
                Ui.Run(Sub()
                           Grid.CurrentCell = Grid.Rows(0).Cells(Sloupec)
                           Vyvolej(Grid, "OnCellDoubleClick", New DataGridViewCellEventArgs(Sloupec, 0))
                       End Sub)
                If Sloupec = 8 Then Eva.Cekej("STAC1" & vbTab) Else Jan.Cekej("STAC1" & vbTab)
                CekejStav(11)
                Ui.Run(Sub() Okno.MyButton_Cerveny.PerformClick())
                CekejStav(3)
            Next
        End Using
        Ui.Run(Sub()
                   Skupiny.SetItemChecked(1, False)
                   Skupiny.SelectedIndex = 0
               End Sub)
        Klient.Ustredna("203 NADC 9")
        Ui.WaitFor(Function() Grid.Rows.Count = 2, 10, "all groups shown")
    End Sub

    <Fact>
    Public Sub UserWithoutCallRightsSeesNoCallTabs()
        Klient.Start("dvorak", "heslo3")
        Klient.Prihlas("novak", "heslo1")
        Ui.Run(Sub()
                   Assert.Null(Okno.TabControl1.TabPages("TabPage4"))
                   Assert.Null(Okno.TabControl1.TabPages("TabPage5"))
                   Assert.False(Okno.ToolStripMenuItem_Call.Enabled)
               End Sub)
        ' A user with the rights, logging in after him, has them back.
        Klient.Prihlas("dvorak", "heslo3")
        Ui.Run(Sub()
                   Assert.Equal(3, Okno.TabControl1.TabPages.IndexOf(Okno.TabPage4))
                   Assert.Equal(4, Okno.TabControl1.TabPages.IndexOf(Okno.TabPage5))
                   Assert.True(Okno.ToolStripMenuItem_Call.Enabled)
               End Sub)
    End Sub
End Class
