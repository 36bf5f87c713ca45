Imports System.Environment


Public Class frmLoginForm1

    
    Private Sub OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK.Click

        ' Copies the typed credentials into the LogonName and Password values outside this form,
        ' so they outlast the form.
        LogonName = UsernameTextBox.Text
        Password = PasswordTextBox.Text
        Me.Close()

    End Sub

    Private Sub Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel.Click
        ' Cancel empties both values, discarding anything an earlier OK stored.
        LogonName = ""
        Password = ""
        Me.Close()
    End Sub

    Private Sub frmLoginForm1_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' Any stored value other than "0" keeps the form on top.
        Me.TopMost = IIf(RegGet("VzdyNaVrchu", "0", "Konstanty") = "0", False, True)
        UsernameTextBox.Text = RegGet("Logon", "", "PBXServer")
        PasswordTextBox.Text = RegGet("Passwd", "", "PBXServer")

    End Sub
End Class
