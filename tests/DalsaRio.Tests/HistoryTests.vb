Imports System.Reflection
Imports DalsaRio

Public Class HistoryTests
    Inherits HovorovyTest

    ''' <summary>Dials the number from the dial box and hangs up at once; returns when its SADC has come.</summary>
    Private Shared Sub VolejAZaves(ByVal Cislo As String)
        ' The row count before dialling is the baseline: the wait at the end ends only when a row
        ' beyond it exists, so an older entry cannot end it.
        Dim Pred = Ui.Get(Function() Okno.dt_History.Rows.Count)
        VProgramu(Sub()
                      Okno.TabControl1.SelectedTab = Okno.TabPage2
                      Okno.TextBoxDial.Text = Cislo
                      Okno.MyButton_Zeleny.PerformClick()
                  End Sub)
        ' The red button is pressed only once the state reaches 11, after the green button has
        ' taken effect.
        CekejStav(11)
        Ui.Run(Sub() Okno.MyButton_Cerveny.PerformClick())
        Ui.WaitFor(Function() Okno.dt_History.Rows.Count > Pred, 10, "the SADC of the call")
    End Sub

    <Fact>
    Public Sub CallMadeAppearsAndIsFilteredSortedAndCopied()
        Klient.Start()
        CekejStav(3)
        VolejAZaves("0241555666")
        ' All five sort items are gathered so the one checked now can be found and clicked again
        ' in Finally; the client is shared by the whole run.
        Dim Razeni() As ToolStripMenuItem = Ui.Get(Function() New ToolStripMenuItem() {Okno.ToolStripMenuItemHistTypu, Okno.ToolStripMenuItemHistNazvu,
                                                  Okno.ToolStripMenuItemHistDatumCas, Okno.ToolStripMenuItemHistDelky, Okno.ToolStripMenuItemHistTelCisla})
        Dim Puvodni = Ui.Get(Function() Razeni.First(Function(p) p.Checked))
        Dim Sestupne = Ui.Get(Function() Okno.ToolStripMenuItemHistSesVzes.Checked)
        Try
            Ui.Run(Sub()
                       Okno.TabControl1.SelectedTab = Okno.TabPage3
                       Okno.TextBox_Filtr_Historie.Text = ""
                       ' The type of the new entry (outgoing, answered or not): only entries of that type show.
                       Dim Typ = CInt(Okno.dt_History.Select("TelephoneNumber = '0241555666'", "Zacatek DESC")(0)("Typ"))
                       ' The combo's index is used as the type value, so setting it to Typ shows
                       ' that type only, as the next assertion checks.
                       Okno.ComboBox_Historie.SelectedIndex = Typ
                       Dim Radky = Okno.DataH.Cast(Of DataRowView).ToList
                       Assert.All(Radky, Sub(r) Assert.Equal(Typ, CInt(r("Typ"))))
                       Assert.Contains(Radky, Function(r) r("TelephoneNumber").ToString = "0241555666" AndAlso r("NamePhone").ToString = "Autoservis Kovář")
                       ' The type filter is cleared first so the text filter is checked over every
                       ' type.
                       Okno.Button_History_Vse.PerformClick()
                       Okno.TextBox_Filtr_Historie.Text = "ková"
                       Assert.NotEmpty(Okno.DataH)
                       ' A match may lie in either column and is compared in lower case, so
                       ' "Kovář" passes for "ková".
                       Assert.All(Okno.DataH.Cast(Of DataRowView), Sub(r) Assert.Contains("ková", (r("NamePhone").ToString & r("OtherSearch").ToString).ToLower))
                       ' Wildcard and bracket characters are searched for as typed.
                       Okno.TextBox_Filtr_Historie.Text = "0241*5["
                       Assert.Empty(Okno.DataH)
                       ' The equality below shows that this click drops the text filter: every
                       ' history row shows again.
                       Vyvolej(Okno.PictureBox1, "OnClick", EventArgs.Empty)
                       Assert.Equal(Okno.dt_History.Rows.Count, Okno.DataH.Count)
                       ' The sort menu: by number, then the other way round.
                       Okno.ToolStripMenuItemHistTelCisla.PerformClick()
                       ' Two passes: the current direction, then the opposite after the toggle.
                       ' For "202" and "0241555666" the ordinal order is "0241555666", "202",
                       ' reversed when descending. The second toggle click puts the direction
                       ' back.
                       For Each Obracene In {Sestupne, Not Sestupne}
                           Dim Cisla = Okno.DataH.Cast(Of DataRowView).Select(Function(r) r("TelephoneNumber").ToString).ToList
                           Dim Serazene = Cisla.OrderBy(Function(c) c, StringComparer.Ordinal).ToList
                           If Obracene Then Serazene.Reverse()
                           Assert.Equal(Serazene, Cisla)
                           Okno.ToolStripMenuItemHistSesVzes.PerformClick()
                       Next
                       ' With no entry selected the entry items do nothing.
                       Clipboard.SetText("-")
                       Okno.TemplateListBox2.ClearSelected()
                       Okno.ToolStripMenuItem_KopirujCislo.PerformClick()
                       Okno.ToolStripMenuItem_HistoryVlastni.PerformClick()
                       Assert.Equal("-", Clipboard.GetText())
                       ' Clicking the row's date part selects the entry the copy item then uses.
                       Klikni(Okno.TemplateListBox2, Radek(Okno.TemplateListBox2, "TelephoneNumber", "0241555666"), "TB_Datum")
                       Okno.ToolStripMenuItem_KopirujCislo.PerformClick()
                       Assert.Equal("0241555666", Clipboard.GetText())
                   End Sub)
        Finally
            Ui.Run(Sub()
                       Puvodni.PerformClick()
                       ' The toggle is clicked only if it differs, since an assertion failure may
                       ' have left it either way.
                       If Okno.ToolStripMenuItemHistSesVzes.Checked <> Sestupne Then Okno.ToolStripMenuItemHistSesVzes.PerformClick()
                   End Sub)
        End Try
    End Sub

    ''' <summary>Waits for the program's question and answers it; returns its text.</summary>
    Private Shared Function Odpovez(ByVal Odpoved As DialogResult) As String
        Dim f As Form = Nothing
        Ui.WaitFor(Function()
                       ' The first form that is both modal and visible is taken to be the
                       ' question.
                       f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Modal AndAlso x.Visible)
                       Return f IsNot Nothing
                   End Function, 10, "the question")
        ' The text sits in a private field, read by reflection on the UI thread before the answer
        ' closes the form.
        Odpovez = Ui.Get(Function() CStr(f.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)))
        Ui.Run(Sub() f.DialogResult = Odpoved)
    End Function

    <Fact>
    Public Sub AutomaticDeletionAsksThenDeletesTheOldestEntryAlsoAtTheServer()
        Klient.Start()
        CekejStav(3)
        ' The history must be loaded and bound before the count and the oldest entry are read.
        Ui.WaitFor(Function() Okno.dt_History.Rows.Count > 0 AndAlso Okno.TemplateListBox2.DataSource IsNot Nothing)
        Dim Pocet = Ui.Get(Function() Okno.dt_History.Rows.Count)
        ' Ascending by Zacatek, row 0 is the oldest entry, kept by IndexAppl to find it again
        ' after log-in.
        Dim Nejstarsi = Ui.Get(Function() Okno.dt_History.Select("", "Zacatek")(0)("IndexAppl").ToString)
        ' Only a copy that runs alone asks; with another copy running (a parallel test run) the
        ' answer is taken as given earlier.
        Dim Sam As Boolean = Not Ui.Get(Function() CommandLine.PrevInstance())
        Try
            Ui.Run(Sub()
                       RegSet("AutMazani", "1", "Konstanty")
                       RegSet("ANDOR", "1", "Konstanty")
                       RegSet("PocetDnu", "5", "Konstanty")
                       ' The count limit equals the present count, so the call's new entry goes
                       ' one over it.
                       RegSet("PocetZazn", CStr(Pocet), "Konstanty")
                       ' Alone, the first-time flag makes the program ask; otherwise the confirmed
                       ' flag skips the question.
                       MazaniHistoriePoprve = Sam
                       MazaniHistoriePotvrzeno = Not Sam
                   End Sub)
            ' The call's entry is one too many: the oldest entry older than five days goes.
            VolejAZaves("0241555666")
            If Sam Then Assert.Equal("Chcete nyní smazat záznamy z historie ?", Odpovez(DialogResult.Yes))
            Ui.WaitFor(Function() Okno.dt_History.Select("IndexAppl = '" & Nejstarsi & "'").Length = 0, 10, "the oldest entry to go")
            ' One entry added and one removed leave the count where it started.
            Assert.Equal(Pocet, Ui.Get(Function() Okno.dt_History.Rows.Count))
            ' HID1 reached the stand-in: a new log-in brings the history without it.
            Klient.Prihlas("novak", "heslo1")
            Ui.WaitFor(Function() Okno.dt_History.Rows.Count > 0 AndAlso Okno.TemplateListBox2.DataSource IsNot Nothing)
            Assert.Empty(Ui.Get(Function() Okno.dt_History.Select("IndexAppl = '" & Nejstarsi & "'")))
        Finally
            ' Turning automatic deletion off again keeps later tests' history whole.
            Ui.Run(Sub() RegSet("AutMazani", "0", "Konstanty"))
        End Try
    End Sub
End Class
