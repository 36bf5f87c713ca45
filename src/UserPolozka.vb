''' <summary>
''' Shows one contact row in a data-bound template list and turns clicks on its parts into actions
''' on the main and edit forms. The constructor maps each control's Text or Tag to a data column, so
''' the row's raw values sit in Tags where the click handlers read them back. The phone icons dial
''' their stored number, and the detail icon and double click open the edit form filled from those
''' Tags. The group link selects that group in the main form's combo box, and the type icon sets the
''' contact-kind menu checks and refilters the list. Tooltips are set per item when data arrives,
''' and the icons are right-aligned whenever the row resizes.
''' </summary>
Public Class UserPolozka
    Inherits DalsaRio.TemplateItem

    ''' <summary>
    ''' Selection is held only as the background colour, so reading returns True only while
    ''' BackColor is exactly Color.Blue, and setting False restores the system control colour.
    ''' </summary>
    Public Property SelectThis() As Boolean
        Get
            If Me.BackColor = Color.Blue Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal SelectThis As Boolean)

            If SelectThis = True Then
                Me.BackColor = Color.Blue
            Else
                Me.BackColor = SystemColors.Control
            End If

        End Set
    End Property

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' DataBindingItemList.Add(<control>, <controlPropertyName>, <dataPropertyName>)
        DataBindingItemList.Add(Me.PB_Typ, "Tag", "Typ")
        DataBindingItemList.Add(Me.PB_Stav, "Tag", "Status")
        DataBindingItemList.Add(Me.LinkLabel1, "Text", "Skupina")
        ' LinkLabel1 carries two columns: the group name shown as Text and the IndexAppl value in
        ' Tag.
        DataBindingItemList.Add(Me.LinkLabel1, "Tag", "IndexAppl")
        DataBindingItemList.Add(Me.LblText1, "Text", "NamePhone")
        ' The Index value kept in this Tag is what the edit handlers pass as the record number
        ' through CInt.
        DataBindingItemList.Add(Me.LblText1, "Tag", "Index")
        DataBindingItemList.Add(Me.PB_TelephoneNumber, "Tag", "TelephoneNumber")
        DataBindingItemList.Add(Me.PB_Mobile, "Tag", "Mobile")
        DataBindingItemList.Add(Me.PB_HomePhone, "Tag", "HomePhone")
        DataBindingItemList.Add(Me.PB_Detail, "Tag", "Other")

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Runs on a double click of the item itself; the list calls it by name for a double click on
    ''' a row outside its picture boxes and labels.
    ''' </summary>
    Private Sub UserPolozka_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        ' When the edit form is not visible, its organisation combo list is loaded from the main
        ' form's group array before it is shown.
        If Visible_frmEditAddContacts = False Then
            frmEditAddContacts.MyTextBoxEdit_Organizace.MySetListofComboBoxArray = frmClientDORMETOR.Skupiny
            frmEditAddContacts.Show()
            frmEditAddContacts.NewEnable = False
        Else
            frmEditAddContacts.Show()
        End If
        frmEditAddContacts.NewEnable = False
        ' Sends the row's stored values to the edit form, with the type turned into a number by
        ' Val.
        frmEditAddContacts.Napln_Polozky(CInt(LblText1.Tag), Val(Me.PB_Typ.Tag), Me.LblText1.Text, Me.LinkLabel1.Text, Me.PB_TelephoneNumber.Tag.ToString, Me.PB_Mobile.Tag.ToString, Me.PB_HomePhone.Tag.ToString, Me.PB_Detail.Tag.ToString, "")

    End Sub
    Private Sub UserPolozka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click
    End Sub


    ''' <summary>
    ''' Runs per list item as its data is attached and sets tooltip text for that item.
    ''' </summary>
    Private Sub UserPolozka_CustomDataInitialization(ByVal e As TemplateItem.CustomDataInitializationEventArgs) Handles Me.CustomDataInitialization

        ' A Tooltip does not have to be set for every item. For efficiency, 
        ' set Tooltip text only for items that have data.

        If Not (e.DataItem.Row.RowState = DataRowState.Deleted Or e.DataItem.Row.RowState = DataRowState.Detached) Then
            ' Set Tooltip text only if DataItem was not already deleted. 

            If Len(e.DataItem.Row("TelephoneNumber").ToString) Then
                ' Set Tooltip text
                SetControlTooltipText(e.ListItemIndex, Me.PB_TelephoneNumber, "Telefonní číslo:" + vbCrLf + "" + e.DataItem.Row("TelephoneNumber").ToString)
            End If
            ' A non-zero length converts to True, so a tooltip is set only when the column holds
            ' text.
            If Len(e.DataItem.Row("Mobile").ToString) Then
                ' Set Tooltip text
                SetControlTooltipText(e.ListItemIndex, Me.PB_Mobile, "Mobil:" + vbCrLf + "" + e.DataItem.Row("Mobile").ToString)
            End If
            If Len(e.DataItem.Row("HomePhone").ToString) Then
                ' Set Tooltip text
                SetControlTooltipText(e.ListItemIndex, Me.PB_HomePhone, "Telefon domů:" + vbCrLf + "" + e.DataItem.Row("HomePhone").ToString)
            End If
        End If

        ' These label-only tooltips are set for every item, including deleted or detached rows and
        ' ones with empty numbers.
        SetControlStaticTooltipText(Me.PB_TelephoneNumber, "Telefonní číslo:" + vbCrLf + "        ")
        SetControlStaticTooltipText(Me.PB_Mobile, "Mobil:" + vbCrLf + "        ")
        SetControlStaticTooltipText(Me.PB_HomePhone, "Telefon domů:" + vbCrLf + "        ")

    End Sub

    ' Handle the SizeChanged Sub so that you can control the 
    ' layout of this UserControl control.
    Private Sub UserPolozka_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged

        ' Right-aligns the icons from the right edge leftwards, each placed against the previous
        ' one, so this order is required. For example, a width of 300 with 20-pixel icons gives
        ' Left values of 275, 254, 233 and 212.
        Dim BorderWidth As Integer = 1


        PB_Detail.Left = Me.Width - BorderWidth - 4 - PB_Detail.Width
    
        PB_HomePhone.Left = PB_Detail.Left - BorderWidth - PB_HomePhone.Width
        PB_Mobile.Left = PB_HomePhone.Left - BorderWidth - PB_Mobile.Width
        PB_TelephoneNumber.Left = PB_Mobile.Left - BorderWidth - PB_TelephoneNumber.Width

    End Sub

    Private Sub PB_TelephoneNumber_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PB_TelephoneNumber.Click
        ' Dials whatever string the Tag holds.
        RozhraniServer.Pob_Dial(PB_TelephoneNumber.Tag.ToString)
    End Sub

    Private Sub PB_Mobile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PB_Mobile.Click
        RozhraniServer.Pob_Dial(PB_Mobile.Tag.ToString)
    End Sub

    Private Sub PB_HomePhone_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PB_HomePhone.Click
        RozhraniServer.Pob_Dial(PB_HomePhone.Tag.ToString)
    End Sub

    ''' <summary>
    ''' Looks up the trimmed group name in the main form's group array, so its positions must match
    ''' the combo box items. A result of -1 (not found) or an index past the item count leaves the
    ''' selection unchanged.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        'vyber poradi
        Dim i As Integer = Array.IndexOf(frmClientDORMETOR.Skupiny, LinkLabel1.Text.Trim)
        If i >= 0 And i < frmClientDORMETOR.ComboBox_VyberSkupiny.Items.Count Then
            frmClientDORMETOR.ComboBox_VyberSkupiny.SelectedIndex = i
        End If
    End Sub

    ''' <summary>
    ''' Does the same as a double click, except that NewEnable is left as it is.
    ''' </summary>
    Private Sub PB_Detail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PB_Detail.Click
        If Visible_frmEditAddContacts = False Then
            frmEditAddContacts.MyTextBoxEdit_Organizace.MySetListofComboBoxArray = frmClientDORMETOR.Skupiny
            frmEditAddContacts.Show()
        Else
            frmEditAddContacts.Show()
        End If
        frmEditAddContacts.Napln_Polozky(CInt(LblText1.Tag), Val(Me.PB_Typ.Tag), Me.LblText1.Text, Me.LinkLabel1.Text, Me.PB_TelephoneNumber.Tag.ToString, Me.PB_Mobile.Tag.ToString, Me.PB_HomePhone.Tag.ToString, Me.PB_Detail.Tag.ToString, "")

    End Sub

    Private Sub PB_Typ_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PB_Typ.Click

        ' Both menu checks are cleared first. A type of 0 checks the first, 1 checks the second,
        ' and any other value leaves both unchecked before the list is refiltered.
        frmClientDORMETOR.ToolStripMenuItemKontaktCentralni.Checked = False : frmClientDORMETOR.ToolStripMenuItemKontaktVlastni.Checked = False
        Select Case CInt(PB_Typ.Tag)

            Case 0
                frmClientDORMETOR.ToolStripMenuItemKontaktCentralni.Checked = True
            Case 1
                frmClientDORMETOR.ToolStripMenuItemKontaktVlastni.Checked = True

        End Select
        frmClientDORMETOR.Filtr_TelefonniSeznam()
    End Sub

End Class
