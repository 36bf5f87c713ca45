''' <summary>
''' Lets the user pick recipients from a checked list and send the typed text to each of them
''' through RozhraniServer.Send, optionally repeated over several rounds. On load it sends "POA1"
''' and applies the always-on-top setting. Every other handler recomputes one rule for the Send
''' button: it is enabled only when no send is running, the text is non-empty and at least one item
''' is checked. A send builds one tab-separated "POZ1" message per checked item per round and pauses
''' between rounds, pumping events so the button label shows the current round. It then restores the
''' buttons and closes the form.
''' </summary>
Public Class frmSendMsg
    ''' <summary>True while a send runs its rounds; Send then stays disabled whatever changes.</summary>
    Private Odesilani As Boolean = False
    Private Sub Button_Zrusit_Click(sender As Object, e As EventArgs) Handles Button_Zrusit.Click
        Me.Close()
    End Sub
    Private Sub Button_Send_Click(sender As Object, e As EventArgs) Handles Button_Send.Click
        Dim Msg As String
        Dim Prvek As String
        Dim Prvek2 As String
        Dim Prvek3 As String
        Dim Prvek4 As String
        Dim Prijemce As String
        ' Pause in milliseconds between rounds. It blocks the UI thread, so the DoEvents after
        ' each pause is what lets the form repaint the round counter.
        Dim sdelay As Integer = 4800
        Dim ButText As String
        ' With nothing checked the click does nothing. Otherwise both buttons are locked and
        ' Odesilani is set before the first DoEvents, so handlers run by DoEvents cannot re-enable
        ' Send.
        If Me.CheckedListBox1.CheckedItems.Count <> 0 Then
            Button_Send.Enabled = False
            Button_Zrusit.Enabled = False
            Odesilani = True
            ButText = Button_Send.Text
            Button_Send.Text = ButText & " 1 x"
            Windows.Forms.Application.DoEvents()
            For Each Prvek In CheckedListBox1.CheckedItems
                ' The recipient is the text between the last "(" and the last ")". For "Novak
                ' (42)" the indexes are 6 and 9, giving Substring(7, 2) = "42".
                Prijemce = Prvek.Substring(Prvek.LastIndexOf("(") + 1, Prvek.LastIndexOf(")") - Prvek.LastIndexOf("(") - 1)
                ' The message is "POZ1" plus the recipient, then tab-separated fields: the text,
                ' "1" or "0" from the beep checkbox, and the round number. The round number is the
                ' only field that differs between rounds.
                Msg = "POZ1" & Prijemce & vbTab & TextBox1.Text & vbTab & IIf(CheckBox_Pipnuti.Checked, "1", "0").ToString & vbTab & "1"
                Call RozhraniServer.Send(Msg)
            Next
            ' RadioButton2 gives two rounds, and RadioButton3 gives four because it also passes
            ' this test; otherwise only round one is sent. Each round re-reads CheckedItems, so
            ' checks changed during DoEvents apply to later rounds.
            If RadioButton2.Checked Or RadioButton3.Checked Then
                System.Threading.Thread.Sleep(sdelay)
                Button_Send.Text = ButText & " 2 x"
                Windows.Forms.Application.DoEvents()
                For Each Prvek2 In Me.CheckedListBox1.CheckedItems
                    Prijemce = Prvek2.Substring(Prvek2.LastIndexOf("(") + 1, Prvek2.LastIndexOf(")") - Prvek2.LastIndexOf("(") - 1)
                    Msg = "POZ1" & Prijemce & vbTab & TextBox1.Text & vbTab & IIf(CheckBox_Pipnuti.Checked, "1", "0").ToString & vbTab & "2"
                    Call RozhraniServer.Send(Msg)
                Next
            End If
            If RadioButton3.Checked Then
                System.Threading.Thread.Sleep(sdelay)
                Button_Send.Text = ButText & " 3 x"
                Windows.Forms.Application.DoEvents()
                For Each Prvek3 In Me.CheckedListBox1.CheckedItems
                    Prijemce = Prvek3.Substring(Prvek3.LastIndexOf("(") + 1, Prvek3.LastIndexOf(")") - Prvek3.LastIndexOf("(") - 1)
                    Msg = "POZ1" & Prijemce & vbTab & TextBox1.Text & vbTab & IIf(CheckBox_Pipnuti.Checked, "1", "0").ToString & vbTab & "3"
                    Call RozhraniServer.Send(Msg)
                Next
                System.Threading.Thread.Sleep(sdelay)
                Button_Send.Text = ButText & " 4 x"
                Windows.Forms.Application.DoEvents()
                For Each Prvek4 In Me.CheckedListBox1.CheckedItems
                    Prijemce = Prvek4.Substring(Prvek4.LastIndexOf("(") + 1, Prvek4.LastIndexOf(")") - Prvek4.LastIndexOf("(") - 1)
                    Msg = "POZ1" & Prijemce & vbTab & TextBox1.Text & vbTab & IIf(CheckBox_Pipnuti.Checked, "1", "0").ToString & vbTab & "4"
                    Call RozhraniServer.Send(Msg)
                Next
            End If
            ' State is restored only on the path that sent. The saved ButText removes the round
            ' suffix.
            Odesilani = False
            Button_Send.Enabled = True
            Button_Zrusit.Enabled = True
            Button_Send.Text = ButText
            Me.Close()

        End If

    End Sub

    Private Sub frmSendMsg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form stays top-most unless the "VzdyNaVrchu" value under "Konstanty" is "0".
        Me.TopMost = IIf(RegGet("VzdyNaVrchu", "0", "Konstanty") = "0", False, True)
        ' Odesilani is not consulted here because it starts False.
        Button_Send.Enabled = ((TextBox1.Text.Length <> 0) And (CheckedListBox1.CheckedItems.Count <> 0))
        Call RozhraniServer.Send("POA1")
    End Sub
    Private Sub ButtonOdznac_Click(sender As Object, e As EventArgs) Handles ButtonOdznac.Click
        For J As Integer = 0 To CheckedListBox1.Items.Count - 1
            CheckedListBox1.SetItemChecked(J, False)
        Next
        Button_Send.Enabled = Not Odesilani And ((TextBox1.Text.Length <> 0) And (CheckedListBox1.CheckedItems.Count <> 0))
    End Sub

    Private Sub CheckBoxSort_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxSort.CheckedChanged
        CheckedListBox1.Sorted = CheckBoxSort.Checked
        ' Disables itself after the first change, so sorting can be switched only once per form
        ' instance.
        CheckBoxSort.Enabled = False
        Button_Send.Enabled = Not Odesilani And ((TextBox1.Text.Length <> 0) And (CheckedListBox1.CheckedItems.Count <> 0))
    End Sub

    Private Sub ButtonOznac_Click(sender As Object, e As EventArgs) Handles ButtonOznac.Click
        For J As Integer = 0 To CheckedListBox1.Items.Count - 1
            CheckedListBox1.SetItemChecked(J, True)
        Next
        Button_Send.Enabled = Not Odesilani And ((TextBox1.Text.Length <> 0) And (CheckedListBox1.CheckedItems.Count <> 0))
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        Button_Send.Enabled = Not Odesilani And ((Len(TextBox1.Text) <> 0) And (CheckedListBox1.CheckedItems.Count <> 0))
    End Sub

    Private Sub CheckedListBox1_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles CheckedListBox1.ItemCheck
        ' ItemCheck runs before the check state changes, so CheckedItems.Count is adjusted:
        ' unchecking (CurrentValue Checked) subtracts 1 and checking adds 1. With one item
        ' checked, unchecking it gives 1 - 1 = 0 and disables Send.
        Button_Send.Enabled = Not Odesilani And ((TextBox1.Text.Length <> 0) And _
            ((CheckedListBox1.CheckedItems.Count - CInt(IIf(e.CurrentValue = CheckState.Checked, 1, -1))) <> 0))
    End Sub
End Class
