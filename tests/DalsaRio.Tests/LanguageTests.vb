Imports DalsaRio

Public Class LanguageTests
    ''' <summary>
    ''' Chooses a language in Nástroje → Jazyk; frmStart closes the main window and opens a new
    ''' one, which reads the stored choice; waits until it shows the given state text. With
    ''' Presmerovani, the forwarding dialog is opened at once and left open: the switch closes it.
    ''' </summary>
    Private Sub Prepni(ByVal Volba As Func(Of frmLanguage, RadioButton), ByVal Stav As String, Optional ByVal Presmerovani As Boolean = False)
        Dim Stare As frmClientDORMETOR = Ui.Get(Function() Okno)
        Dim Prepnuti = Threading.Tasks.Task.Run(
            Sub() Ui.Modal(Sub()
                               Stare.JazykToolStripMenuItem.PerformClick()
                               If Presmerovani Then Stare.PřesměrováníHovorůToolStripMenuItem.PerformClick()
                           End Sub,
                           Sub(f)
                               If Not TypeOf f Is frmLanguage Then Exit Sub
                               Volba(CType(f, frmLanguage)).Checked = True
                               CType(f, frmLanguage).Button_OK.PerformClick()
                           End Sub))
        Assert.True(Prepnuti.Wait(30000), "the switch to end")
        Ui.WaitFor(Function() Application.OpenForms.OfType(Of frmClientDORMETOR).Any(Function(o) o IsNot Stare AndAlso o.Visible) AndAlso
                       Okno.ToolStripStatusTelefon.Text = Stav, 30, "the main window to come back logged in: " & Stav)
    End Sub

    <Fact>
    Public Sub EnglishIsChosenRememberedAndCzechComesBack()
        Klient.Start()
        Try
            Prepni(Function(d) d.radEn, "State: idle", True)
            Ui.WaitFor(Function() Okno.TabControl1.TabPages("TabPage1").ToolTipText.StartsWith("Contact list:"), 10, "the contacts")
            Ui.Run(Sub()
                       Assert.Equal("&Tools", Okno.NastrojeToolStripMenuItem.Text)
                       ' The new window's keypad shows its images before the pointer has been over it.
                       Assert.NotNull(Okno.Key1.BackgroundImage)
                       Assert.Equal("en-US", RegGet("Language", "", "Konstanty"))
                   End Sub)
        Finally
            Prepni(Function(d) d.radCZ, "Stav: volno")
        End Try
        Ui.Run(Sub() Assert.Equal("&Nástroje", Okno.NastrojeToolStripMenuItem.Text))
    End Sub
End Class
