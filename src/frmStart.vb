''' <summary>
''' Hidden form whose timer checks ExitAll every second. 0 keeps the main window open, 2 closes
''' every other form, 1 ends the process.
''' </summary>
Public Class frmStart
    Public ExitAll As Integer = 0
    Private Sub frmStart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Hide()
        Typ_PBX = RegGet("Type", "3000", "PBXServer")
    End Sub

    Private Sub TmrStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrStart.Tick

        If ExitAll = 0 Then
            ' This form being the only one open means the main window is closed, so it is
            ' reopened.
            If Application.OpenForms.Count = 1 Then ' Jediná hosťovska forma
                frmClientDORMETOR.Show()
                frmClientDORMETOR.Set_Menu(Typ_PBX)
            End If
        ElseIf ExitAll = 2 Then
            Me.Close_ALL()
            ' Reset to 0 so the next tick reopens the main window. A form still open (a modal
            ' dialog ends only after this tick) keeps 2, so the next tick closes again.
            ExitAll = IIf(My.Application.OpenForms.Count = 1, 0, 2)
        ElseIf ExitAll = 1 Then
            End
        End If
    End Sub


    Private Function Test_Form() As Boolean
        Dim Name As String = ""
        Dim bool As Boolean = False

        For Each f As Form In Application.OpenForms
            If f.Name = Name Then
                bool = True
                Exit For
            End If
        Next
        Return (bool)
    End Function

    Private Sub Close_ALL()
        Dim f As Form
        Dim n As Integer = 0
        ' Closed forms leave OpenForms, so n advances only past a form still listed after the
        ' close: this one, a modal dialog, or one that cancelled its closing.
        Do Until My.Application.OpenForms.Count = n
            f = My.Application.OpenForms.Item(n)
            If f.Name <> Me.Name Then
                f.Close()
            End If
            If n < My.Application.OpenForms.Count AndAlso My.Application.OpenForms.Item(n) Is f Then n = n + 1
        Loop
    End Sub

End Class
