''' <summary>
''' Sends a password change only when both new-password entries match. Otherwise it shows an error
''' and stays open. The request is one string: PWDS, then the logon name, old password and new
''' password, separated by tabs.
''' </summary>
Public Class frmPasswdChange

    Private Sub OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK.Click
        If TextBox_NewPwd.Text = TextBox_NewPwdCornfirm.Text Then
            RozhraniServer.Send("PWDS" & LogonName & vbTab & TextBox_OldPwd.Text & vbTab & TextBox_NewPwd.Text)
            Me.Close()
        Else
            MsgBox(My.Resources.Resource1.Password_New, MsgBoxStyle.Critical, My.Resources.Resource1.Password_MsgTitle)
        End If
    End Sub

    Private Sub Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub frmPasswdChange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.TopMost = IIf(RegGet("VzdyNaVrchu", "0", "Konstanty") = "0", False, True)
    End Sub
End Class
