''' <summary>
''' Displays one contact row, with a name, a group link and icons for three phone numbers and a
''' detail. The constructor pairs control Text or Tag with columns, and the click handlers later
''' read those bound Tag values back. Clicking a phone icon stores its number in Seznam_Number and
''' copies it into frmSeznamV.TextBox1, reached through the list's parent chain. The group link
''' selects the matching frmSeznamV group, and a double-click or the detail icon opens
''' frmEditAddContacts filled with this row. SelectThis keeps selection only as the back colour.
''' </summary>
Public Class UserSeznam
    Inherits TemplateItem

    'TemplateDefaultDataSetType-
    '-TemplateDefaultDataSetType

    Public Property SelectThis As Boolean
        Get
            ' Selection lives only in BackColor, so any other code that changes the colour also
            ' changes what this returns. It is True only for exactly Color.Blue.
            If Me.BackColor = Color.Blue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(value As Boolean)
            ' False restores SystemColors.Control rather than any earlier colour.
            If value Then
                Me.BackColor = Color.Blue
            Else
                Me.BackColor = SystemColors.Control
            End If
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
        DataBindingItemList.Add(PB_Typ, "Tag", "Typ")
        DataBindingItemList.Add(PB_Stav, "Tag", "Status")
        DataBindingItemList.Add(LinkLabel1, "Text", "Skupina")
        DataBindingItemList.Add(LinkLabel1, "Tag", "IndexAppl")
        DataBindingItemList.Add(LblText1, "Text", "NamePhone")
        DataBindingItemList.Add(LblText1, "Tag", "Index")
        DataBindingItemList.Add(PB_TelephoneNumber, "Tag", "TelephoneNumber")
        DataBindingItemList.Add(PB_Mobile, "Tag", "Mobile")
        DataBindingItemList.Add(PB_HomePhone, "Tag", "HomePhone")
        DataBindingItemList.Add(PB_Detail, "Tag", "Other")
    End Sub

    Private Sub UserSeznam_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick
        ' When Module1 reports the edit form as not visible, its organisation list is loaded from
        ' frmClientDORMETOR.Skupiny before showing it. Both branches end with NewEnable set to
        ' False.
        If Module1.Visible_frmEditAddContacts = False Then
            frmEditAddContacts.MyTextBoxEdit_Organizace.MySetListofComboBoxArray = frmClientDORMETOR.Skupiny
            frmEditAddContacts.Show()
            frmEditAddContacts.NewEnable = False


        Else
            frmEditAddContacts.Show()
        End If
        frmEditAddContacts.NewEnable = False
        ' Arguments go in a fixed positional order taken from the bound Tags. Val turns PB_Typ.Tag
        ' into a number, so "3" gives 3 and empty text gives 0.
        frmEditAddContacts.Napln_Polozky(LblText1.Tag, Val(PB_Typ.Tag), LblText1.Text, LinkLabel1.Text, PB_TelephoneNumber.Tag.ToString, PB_Mobile.Tag.ToString, PB_HomePhone.Tag.ToString, PB_Detail.Tag.ToString, "")

    End Sub
    Private Sub UserSeznam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Click
    End Sub

    Private Sub UserSeznam_CustomDataInitialization(ByVal e As CustomDataInitializationEventArgs) Handles Me.CustomDataInitialization

        'ToolTip
        If e.DataItem.Row.RowState = DataRowState.Deleted Or e.DataItem.Row.RowState = DataRowState.Detached Then
        Else
            ' Len's Integer result is the condition, so any non-zero length counts as True. Empty
            ' or DBNull fields, whose ToString is "", get no per-item tooltip. Deleted rows are
            ' skipped above because reading a field of a Deleted DataRow throws.
            If Len(e.DataItem.Row("TelephoneNumber").ToString) Then SetControlTooltipText(e.ListItemIndex, PB_TelephoneNumber, "Telefonní číslo:" & vbNewLine & e.DataItem.Row("TelephoneNumber").ToString)
            If Len(e.DataItem.Row("Mobile").ToString) Then SetControlTooltipText(e.ListItemIndex, PB_Mobile, "Mobil:" & vbNewLine & e.DataItem.Row("Mobile").ToString)
            If Len(e.DataItem.Row("HomePhone").ToString) Then SetControlTooltipText(e.ListItemIndex, PB_HomePhone, "Telefon domů:" & vbNewLine & e.DataItem.Row("HomePhone").ToString)
        End If
        ' These static texts are assigned to all three icons on every call, for every row state,
        ' after the per-item texts.
        SetControlStaticTooltipText(PB_TelephoneNumber, "Žádné telefonní číslo")
        SetControlStaticTooltipText(PB_Mobile, "Žádné telefonní číslo")
        SetControlStaticTooltipText(PB_HomePhone, "Žádné telefonní číslo")

    End Sub

    Private Sub UserSeznam_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        Dim hranice As Integer = 1
        ' Icons are packed right to left, each one relative to the previous. With Width 300 and
        ' 20-pixel icons, PB_Detail gets 275, PB_HomePhone 254, PB_Mobile 233 and
        ' PB_TelephoneNumber 212.
        PB_Detail.Left = Me.Width - hranice - 4 - PB_Detail.Width

        PB_HomePhone.Left = PB_Detail.Left - hranice - PB_HomePhone.Width
        PB_Mobile.Left = PB_HomePhone.Left - hranice - PB_Mobile.Width
        PB_TelephoneNumber.Left = PB_Mobile.Left - hranice - PB_TelephoneNumber.Width
        Me.Invalidate()

    End Sub

    Private Sub PB_TelephoneNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_TelephoneNumber.Click
        Seznam_Number = PB_TelephoneNumber.Tag.ToString
        ' The DirectCasts throw InvalidCastException unless the list sits in a TableLayoutPanel
        ' directly on a frmSeznamV.
        DirectCast(DirectCast(Me.TemplateListBoxParent.Parent, System.Windows.Forms.TableLayoutPanel).Parent, frmSeznamV).TextBox1.Text = Seznam_Number
    End Sub
    Private Sub PB_Mobile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Mobile.Click
        ' This works like the telephone icon, but uses the Mobile column.
        Seznam_Number = PB_Mobile.Tag.ToString
        DirectCast(DirectCast(Me.TemplateListBoxParent.Parent, System.Windows.Forms.TableLayoutPanel).Parent, frmSeznamV).TextBox1.Text = Seznam_Number
    End Sub
    Private Sub PB_HomePhone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_HomePhone.Click

        Seznam_Number = PB_HomePhone.Tag.ToString
        DirectCast(DirectCast(Me.TemplateListBoxParent.Parent, System.Windows.Forms.TableLayoutPanel).Parent, frmSeznamV).TextBox1.Text = Seznam_Number
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The trimmed group text is looked up in frmSeznamV.Skupiny, and that index is used as the
        ' combo index, so the two lists are assumed to line up. For example, " B " in {"A","B"}
        ' selects item 1, while a missing name gives -1 and exits.
        Dim i As Integer = Array.IndexOf(frmSeznamV.Skupiny, LinkLabel1.Text.Trim)
        If i < 0 Then Exit Sub
        If i >= frmSeznamV.ComboBox_VyberSkupiny.Items.Count Then Exit Sub
        frmSeznamV.ComboBox_VyberSkupiny.SelectedIndex = i
    End Sub

    Private Sub PB_Detail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Detail.Click
        ' This matches the double-click path but leaves NewEnable unchanged.
        If Module1.Visible_frmEditAddContacts = False Then
            frmEditAddContacts.MyTextBoxEdit_Organizace.MySetListofComboBoxArray = frmClientDORMETOR.Skupiny
            frmEditAddContacts.Show()
        Else
            frmEditAddContacts.Show()
        End If
        frmEditAddContacts.Napln_Polozky(LblText1.Tag, Val(PB_Typ.Tag), LblText1.Text, LinkLabel1.Text, PB_TelephoneNumber.Tag.ToString, PB_Mobile.Tag.ToString, PB_HomePhone.Tag.ToString, PB_Detail.Tag.ToString, "")
    End Sub


    Private Sub PB_Typ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Typ.Click

    End Sub
End Class
