''' <summary>
''' Customer record window of the CALL module. Vykonej fills it from CALC (a slot of OknaCall,
''' Ind_I its index) or CDIC (the search window, Ind_I 888); closing it frees its slot.
''' </summary>
Public Class frmCall
    Friend ID As Integer
    Friend Ind_I As Integer

    Private Sub frmCall_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Ind_I = 888 Then
            OknoSearch.ID = 0
        ElseIf OknaCall(Ind_I).Frm Is Me Then
            OknaCall(Ind_I).ID = 0
        End If
    End Sub
End Class
