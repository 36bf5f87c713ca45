Public Class frmLanguage

    Private Sub SetLocale(ByVal locale_name As String)
        ' See if there is any change.
        Static changing_locale As Boolean = False
        If changing_locale Then Exit Sub
        If Not Me.Created Then Exit Sub
        If System.Threading.Thread.CurrentThread.CurrentCulture.Name = locale_name Then Exit Sub

        ' Changing the locale can cause this code to recur.
        ' Do not allow recursion.
        changing_locale = True

        ' Display in the indicated locale.
        Dim new_culture As New System.Globalization.CultureInfo(locale_name)
        System.Threading.Thread.CurrentThread.CurrentUICulture = new_culture
        System.Threading.Thread.CurrentThread.CurrentCulture = new_culture

        ' Reload the form in the new locale.
        If Not (components Is Nothing) Then
            components.Dispose()
        End If

        ' Remove the form's controls.
        Me.Controls.Clear()

        ' Re-add the form's controls.
        InitializeComponent()

        ' Allow locale changes to take effect.
        changing_locale = False
    End Sub

    Private Sub radCZ_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radCZ.CheckedChanged
        If Not radCZ.Checked Then Exit Sub
        If Not Me.Created Then Exit Sub
        SetLocale("cs-CZ")
        radCZ.Checked = True
    End Sub

    Private Sub radSK_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radSK.CheckedChanged
        If Not radSK.Checked Then Exit Sub
        If Not Me.Created Then Exit Sub
        SetLocale("sk-SK")
        radSK.Checked = True
    End Sub

    Private Sub radEn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radEn.CheckedChanged
        If Not radEn.Checked Then Exit Sub
        If Not Me.Created Then Exit Sub
        SetLocale("en-US")
        radEn.Checked = True
    End Sub

    Private Sub Button_OK_Click(sender As System.Object, e As System.EventArgs) Handles Button_OK.Click
        Me.Close()
    End Sub

    Private Sub frmLanguage_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        ' Check the current locale.
        Dim locale_name As String = System.Threading.Thread.CurrentThread.CurrentCulture.Name

        Select Case locale_name
            Case "cs-CZ"
                radCZ.Checked = True
            Case "sk-SK"
                radSK.Checked = True
            Case "en-US"
                radEn.Checked = True
        End Select


    End Sub
End Class
