''' <summary>
''' Call forwarding of the extension. Presmerovani holds what the server sent in POV2: the
''' fourteen numbers in the order of PresmerovaniSet's kinds, each ended by a vertical tab. OK sends
''' each kind whose number was changed or cleared.
''' </summary>
Public Class frmForward

    Private Function Hodnota(ByVal Druh As Integer) As String
        Dim Hodnoty() As String = Presmerovani.Split(ControlChars.VerticalTab)
        Return If(Druh <= Hodnoty.Length, Hodnoty(Druh - 1), "")
    End Function

    Private Function Cislo(ByVal Druh As Integer) As TextBox
        Return CType(TableLayoutPanel1.Controls("TextBox" & Druh), TextBox)
    End Function

    Friend Sub Init()
        For Druh As Integer = 1 To 14
            Cislo(Druh).Text = Hodnota(Druh)
        Next
    End Sub

    Private Sub frmForward_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Init()
    End Sub

    Private Sub OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK.Click
        For Druh As Integer = 1 To 14
            If Cislo(Druh).Text.Trim <> Hodnota(Druh) Then frmClientDORMETOR.PresmerovaniSet(Druh, Cislo(Druh).Text.Trim)
        Next
        Me.Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub
End Class
