' A contact-list window that restores and saves its position and size through registry settings
' and shows a filtered view of the shared contacts table in a TemplateListBox. The group combo and
' the search box each rebuild their own part of the filter, then call Filtr_TelefonniSeznam, which
' joins both parts into the view's RowFilter. While Filter_Aktiv is True, a group change leaves
' the filter untouched. The number typed into TextBox1 is copied into Seznam_Number on each
' change.
Imports System.Drawing
Imports System.Windows.Forms

Public Class frmSeznamV
    Friend Filter_Skupina As String = ""
    Friend Filter_Vyber As String = ""
    Friend Filter_Aktiv As Boolean = False
    Friend Skupiny As String() = frmClientDORMETOR.Skupiny
    ''' <summary>
    ''' Filtering this view changes only which rows it exposes; the underlying dt_Contacts table
    ''' keeps all its rows.
    ''' </summary>
    Friend WithEvents DataC As New System.Data.DataView(frmClientDORMETOR.dt_Contacts)

    Private Sub frmSeznamV_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Each value is saved only while the window lies inside the primary screen's working area,
        ' so a negative position is never stored.
        If Me.Top >= 0 And Me.Top <= Screen.PrimaryScreen.WorkingArea.Height Then RegSet(Me.Name & "_TOP", Me.Top.ToString, "Windows")
        If Me.Left >= 0 And Me.Left <= Screen.PrimaryScreen.WorkingArea.Width Then RegSet(Me.Name & "_LEFT", Me.Left.ToString, "Windows")
        If Me.Top >= 0 And Me.Left >= 0 And Me.Height >= 0 And Me.Height <= Screen.PrimaryScreen.WorkingArea.Height Then RegSet(Me.Name & "_HEIGHT", Me.Height.ToString, "Windows")
        If Me.Top >= 0 And Me.Left >= 0 And Me.Width >= 0 And Me.Width <= Screen.PrimaryScreen.WorkingArea.Width Then RegSet(Me.Name & "_WIDTH", Me.Width.ToString, "Windows")
    End Sub

    Private Sub frmSeznamV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A negative stored value keeps the current Top; a missing entry falls back to the current
        ' Top through the default argument.
        Me.Top = IIf((CInt(Val(RegGet(Me.Name & "_TOP", Me.Top.ToString, "Windows")))) < 0, Me.Top, CInt(Val(RegGet(Me.Name & "_TOP", Me.Top.ToString, "Windows"))))
        Me.Left = IIf((CInt(Val(RegGet(Me.Name & "_LEFT", Me.Left.ToString, "Windows")))) < 0, Me.Left, CInt(Val(RegGet(Me.Name & "_LEFT", Me.Left.ToString, "Windows"))))
        Me.Height = IIf((CInt(Val(RegGet(Me.Name & "_HEIGHT", Me.Height.ToString, "Windows")))) < 0, Me.Height, CInt(Val(RegGet(Me.Name & "_HEIGHT", Me.Height.ToString, "Windows"))))
        Me.Width = IIf((CInt(Val(RegGet(Me.Name & "_WIDTH", Me.Width.ToString, "Windows")))) < 0, Me.Width, CInt(Val(RegGet(Me.Name & "_WIDTH", Me.Width.ToString, "Windows"))))
        ' The setting is a percentage, so "80" gives an opacity of 0.8 and the default "100" gives
        ' full opacity.
        Me.Opacity = Val(RegGet("Pruhlednost", "100", "Konstanty")) / 100

        TemplateListBox1.TemplateItemName = "UserSeznam"
        TemplateListBox1.DataSource = DataC
        TemplateListBox1.TooltipCtrl = ToolTip1

        TemplateListBox1.ItemHeight = 30
        ' Binding the group list selects its first item, which can raise SelectedIndexChanged and
        ' apply that group's filter straight away.
        ComboBox_VyberSkupiny.DataSource = Skupiny

    End Sub

    Private Sub ComboBox_VyberSkupiny_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_VyberSkupiny.SelectedIndexChanged
        If Filter_Aktiv = False Then
            If ComboBox_VyberSkupiny.Text = My.Resources.Resource1.VsechnyKontakty Then
                Filter_Skupina = ""
                Button_Seznam_Vse.BackgroundImage = My.Resources.Resource1.filter24no
            Else
                ' Doubled single quotes keep a name such as O'Neil inside the string literal of
                ' the filter expression.
                Filter_Skupina = "Skupina = '" & ComboBox_VyberSkupiny.Text.Replace("'", "''") & "'"
                Button_Seznam_Vse.BackgroundImage = My.Resources.Resource1.filter24
            End If

            TemplateListBox1.ControlStaticTooltipTextClear()
            Filtr_TelefonniSeznam()
        End If
    End Sub

    Private Sub Button_Seznam_Vse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Seznam_Vse.Click
        ' Selecting the all-contacts entry raises SelectedIndexChanged, which clears the group
        ' part of the filter unless Filter_Aktiv is set.
        ComboBox_VyberSkupiny.SelectedIndex = ComboBox_VyberSkupiny.FindString(My.Resources.Resource1.VsechnyKontakty)
        Button_Seznam_Vse.BackgroundImage = My.Resources.Resource1.filter24no
    End Sub

    Private Sub TextBox_Filtr_TelefonniSeznam_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Filtr_TelefonniSeznam.TextChanged
        ' When this setting is anything other than "0", a leading * lets the text match anywhere
        ' in a field instead of only at its start. For example, "42" gives LIKE '42*' by default
        ' and LIKE '*42*' with the setting on.
        Dim OdKontakty As Boolean = IIf(RegGet("HledejOdKontakty", "0", "Konstanty") = "0", False, True)
        If DataC IsNot Nothing Then
            If DataC.IsInitialized = True Then
                If Len(TextBox_Filtr_TelefonniSeznam.Text) = 0 Then
                    Filter_Vyber = ""
                    TextBox_Filtr_TelefonniSeznam.BackColor = SystemColors.Window
                Else
                    ' Typed *, %, [ and ] are bracketed, so LIKE takes them as typed.
                    Dim Hledany As String = System.Text.RegularExpressions.Regex.Replace(TextBox_Filtr_TelefonniSeznam.Text.Replace("'", "''"), "[*%\[\]]", "[$0]")
                    ' The same pattern is tested against six columns, and a row stays visible if
                    ' any one of them matches.
                    Filter_Vyber = "( NamePhone LIKE '" & IIf(OdKontakty, "*", "").ToString & Hledany & "*' OR TelephoneNumber LIKE '" & IIf(OdKontakty, "*", "").ToString & Hledany & "*' OR Mobile LIKE '" & IIf(OdKontakty, "*", "").ToString & Hledany & "*' OR HomePhone LIKE '" & IIf(OdKontakty, "*", "").ToString & Hledany & "*' OR Skupina LIKE '" & IIf(OdKontakty, "*", "").ToString & Hledany & "*' OR OtherSearch LIKE '" & IIf(OdKontakty, "*", "").ToString & Hledany & "*' )"
                    TextBox_Filtr_TelefonniSeznam.BackColor = Color.LightPink
                End If

                TemplateListBox1.ControlStaticTooltipTextClear()
                Filtr_TelefonniSeznam()
            End If
        End If
    End Sub


    Friend Sub Filtr_TelefonniSeznam()
        ' AND is added only when both parts are present. For example, a search part and "Skupina =
        ' 'X'" give "(...) AND Skupina = 'X'". If both parts are empty, the filter clears and all
        ' rows show.
        DataC.RowFilter = Filter_Vyber & IIf(Len(Filter_Vyber) <> 0 And Len(Filter_Skupina) <> 0, " AND ", "") & Filter_Skupina
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' This fills Seznam_Number only when it is empty; otherwise the value kept by
        ' TextBox1_TextChanged stays.
        If Len(Seznam_Number) = 0 Then Seznam_Number = TextBox1.Text
        Me.Close()
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Seznam_Number = TextBox1.Text
    End Sub
End Class
