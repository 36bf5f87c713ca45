Imports System.Reflection
Imports DalsaRio

Public Class HotKeyTests
    Inherits HovorovyTest

    ''' <summary>The WM_HOTKEY message Windows sends for the key registered under this id.</summary>
    Private Shared Sub Stisk(ByVal Id As Integer)
        ' The id goes in WParam and LParam is zero; the form tells keys apart by the id alone.
        Dim m = Message.Create(Okno.Handle, &H312, New IntPtr(Id), IntPtr.Zero)
        ' WndProc is protected, so it is invoked by reflection; the form's own handling runs with
        ' no real key press.
        GetType(frmClientDORMETOR).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Okno, {m})
    End Sub

    Private Shared Sub Nastav(ByVal Cislo As String, ByVal Klavesa As Keys, ByVal Schranka As Keys, ByVal Ctrl As Boolean)
        Ui.Modal(Sub() Okno.NastaveníToolStripMenuItem.PerformClick(),
                 Sub(f)
                     Dim s = CType(f, frmSetting)
                     ' y = ButtonHeight × 3 + 5 falls in the fourth button: with a height of 30, y
                     ' is 95, inside 90–120.
                     Vyvolej(s.OutlookBar1, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, s.OutlookBar1.ButtonHeight * 3 + 5, 0))
                     CType(s.DataGridKey.Rows(2).DataBoundItem, DataRowView)("Number") = Cislo
                     ' The current cell is set to row 2 so the key press is stored for the row
                     ' whose number was just set.
                     s.DataGridKey.CurrentCell = s.DataGridKey.Rows(2).Cells(1)
                     Vyvolej(s.DataGridKey, "OnKeyDown", New KeyEventArgs(Klavesa))
                     Vyvolej(s.TextBoxKeyClipBoard, "OnKeyDown", New KeyEventArgs(Schranka))
                     s.CheckBoxCTRL.Checked = Ctrl
                     s.ButtonOK.PerformClick()
                 End Sub)
    End Sub

    <Fact>
    Public Sub KeysSetInSettingsAreRegisteredAndTheirMessageDialsTheNumberOrTheClipboard()
        Klient.Start()
        CekejStav(3)
        Using Eva As New Telefon("svoboda", "heslo2")
            Try
                ' Number 202 on F3 and the clipboard key F12, with Ctrl.
                Nastav("202", Keys.F3, Keys.F12, True)
                ' The keys are taken now: the User32 stand-in refuses them to anyone else.
                Assert.Equal(0, frmClientDORMETOR.RegisterHotKey(IntPtr.Zero, 999, 0, Keys.F3))
                Assert.Equal(0, frmClientDORMETOR.RegisterHotKey(IntPtr.Zero, 999, 2, Keys.F12))
                ' Id 103 must dial 202 and reach Eva.
                Volej(Eva, Sub() Stisk(103))
                ' The clipboard key dials what the copied selection put on the clipboard.
                Volej(Eva, Sub()
                               Clipboard.SetText("202")
                               Stisk(100)
                           End Sub)
                ' With nothing on the clipboard it dials nothing.
                Ui.Run(Sub()
                           Clipboard.Clear()
                           ' With an empty clipboard the message must leave the line idle, as
                           ' checked next.
                           Stisk(100)
                       End Sub)
                Assert.Equal("Stav: volno", Stav())
            Finally
                Zavesit(Eva)
                ' An empty number and Delete for both keys clear the setting so later tests find
                ' the keys free.
                Nastav("", Keys.Delete, Keys.Delete, False)
            End Try
        End Using
    End Sub
End Class
