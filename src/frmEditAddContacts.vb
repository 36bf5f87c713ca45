''' <summary>
''' Shows one contact in five fixed fields (name, organization, phone, mobile, home) plus a variable
''' list of extra label/value items, which are kept in Pole and docked in SplitContainer1.Panel2.
''' Callers load an existing contact with Napln_Polozky, or switch to new-contact mode through
''' NewEnable and may prefill it with Napln_PolozkyNew. The edit/save button first unlocks editing
''' through EditEnable; a second press writes to frmClientDORMETOR.dt_Contacts, adding a row in new
''' mode and otherwise updating the row whose Index equals mIndex. Extra items are stored in the
''' Other column as label=value entries ended by vertical tabs, which Napln_Polozky parses back.
''' Window bounds are saved with RegSet on closing and restored with RegGet on load.
''' </summary>
Public Class frmEditAddContacts

    ''' <summary>
    ''' Slot 0 is never filled. ReDim Pole(0) leaves one Nothing element, and Add_NewContact appends
    ''' after it, so every loop over Pole skips Nothing.
    ''' </summary>
    Dim Pole(0) As MyContactItem
    Dim mListIndex_Default As String = My.Resources.Resource1.Contact_List
    Dim mListIndex As String = mListIndex_Default
    ''' <summary>
    ''' 888 matches neither list type 0 nor 1, so the save button stays hidden until a caller sets a
    ''' real list type.
    ''' </summary>
    Dim Typ_Seznam As Integer = 888

    Private Sub frmEditAddContacts_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Cleared here and set to True in the constructor, so the flag is True only while an
        ' instance is open.
        Visible_frmEditAddContacts = False
    End Sub

    Private Sub frmEditAddContacts_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Bounds are stored only while they fall inside the primary working area. A window at Top
        ' = -8, for example, keeps the previously stored value.
        If Me.Top >= 0 And Me.Top <= Screen.PrimaryScreen.WorkingArea.Height Then RegSet(Me.Name & "_TOP", Me.Top.ToString, "Windows")
        If Me.Left >= 0 And Me.Left <= Screen.PrimaryScreen.WorkingArea.Width Then RegSet(Me.Name & "_LEFT", Me.Left.ToString, "Windows")
        ' Height and width are stored only when the top-left corner is on screen and the size does
        ' not exceed the working area.
        If Me.Top >= 0 And Me.Left >= 0 And Me.Height >= 0 And Me.Height <= Screen.PrimaryScreen.WorkingArea.Height Then RegSet(Me.Name & "_HEIGHT", Me.Height.ToString, "Windows")
        If Me.Top >= 0 And Me.Left >= 0 And Me.Width >= 0 And Me.Width <= Screen.PrimaryScreen.WorkingArea.Width Then RegSet(Me.Name & "_WIDTH", Me.Width.ToString, "Windows")
    End Sub

    Private Sub frmEditAddContacts_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' An empty stored list name falls back to the resource default rather than keeping an
        ' empty mListIndex.
        mListIndex = IIf(Len(RegGet(Me.Name & "_DEFAULT_LIST", "", "Windows")) <> 0, RegGet(Me.Name & "_DEFAULT_LIST", mListIndex, "Windows"), mListIndex_Default).ToString
        ' Any stored value other than "0" turns TopMost on.
        Me.TopMost = IIf(RegGet("VzdyNaVrchu", "0", "Konstanty") = "0", False, True)
        ' The current bound is passed as the RegGet default, so a missing key keeps it. A negative
        ' stored value is also ignored. Text that Val cannot read becomes 0.
        Me.Top = IIf(CInt(Val(RegGet(Me.Name & "_TOP", Me.Top.ToString, "Windows"))) < 0, Me.Top, CInt(Val(RegGet(Me.Name & "_TOP", Me.Top.ToString, "Windows"))))
        Me.Left = IIf(CInt(Val(RegGet(Me.Name & "_LEFT", Me.Left.ToString, "Windows"))) < 0, Me.Left, CInt(Val(RegGet(Me.Name & "_LEFT", Me.Left.ToString, "Windows"))))
        Me.Height = IIf(CInt(Val(RegGet(Me.Name & "_HEIGHT", Me.Height.ToString, "Windows"))) < 0, Me.Height, CInt(Val(RegGet(Me.Name & "_HEIGHT", Me.Height.ToString, "Windows"))))
        Me.Width = IIf(CInt(Val(RegGet(Me.Name & "_WIDTH", Me.Width.ToString, "Windows"))) < 0, Me.Width, CInt(Val(RegGet(Me.Name & "_WIDTH", Me.Width.ToString, "Windows"))))

        Zakladni_Nastaveni()

    End Sub


    ''' <summary>
    ''' Resets the form to an empty contact: relabels and empties the fixed fields, removes the
    ''' extra items, and recomputes save-button visibility from the current list type and rights.
    ''' </summary>
    Private Sub Zakladni_Nastaveni()

        ' NAZEV
        MyTextBox_Prijmeni.MyPolozkaText = My.Resources.Resource1.Hlavicka_Nazev
        If Len(MyTextBox_Prijmeni.MyHodnotaText) <> 0 Then MyTextBox_Prijmeni.MyHodnotaText = ""
        MyTextBox_Prijmeni.Zobrazeni(2, True)
        ' ClearAll_NewContact below sets EditEnable to False, which pushes False into every fixed
        ' field after these assignments.
        MyTextBox_Prijmeni.MyEditAllow = mEditAllow

        ' Organiazace
        MyTextBoxEdit_Organizace.MyPolozkaText = My.Resources.Resource1.Hlavicka_Organizace
        If Len(MyTextBoxEdit_Organizace.MyHodnotaText) <> 0 Then MyTextBoxEdit_Organizace.MyHodnotaText = ""
        MyTextBoxEdit_Organizace.Zobrazeni(2, True)
        MyTextBoxEdit_Organizace.MyEditAllow = mEditAllow

        ' TELEFONNI CISLO
        MyTextBoxEdit_TelefonniCislo.MyPolozkaText = My.Resources.Resource1.Hlavicka_TelNum
        If Len(MyTextBoxEdit_TelefonniCislo.MyHodnotaText) <> 0 Then MyTextBoxEdit_TelefonniCislo.MyHodnotaText = ""
        MyTextBoxEdit_TelefonniCislo.Zobrazeni(2, True)
        MyTextBoxEdit_TelefonniCislo.MyEditAllow = mEditAllow

        ' Mobil
        MyTextBoxEdit_Mobil.MyPolozkaText = My.Resources.Resource1.Hlavicka_Mobil
        If Len(MyTextBoxEdit_Mobil.MyHodnotaText) <> 0 Then MyTextBoxEdit_Mobil.MyHodnotaText = ""
        MyTextBoxEdit_Mobil.Zobrazeni(2, True)
        MyTextBoxEdit_Mobil.MyEditAllow = mEditAllow

        ' Telefon domu
        MyTextBoxEdit_Home.MyPolozkaText = My.Resources.Resource1.Hlavicka_TelHome
        If Len(MyTextBoxEdit_Home.MyHodnotaText) <> 0 Then MyTextBoxEdit_Home.MyHodnotaText = ""
        MyTextBoxEdit_Home.Zobrazeni(2, True)
        MyTextBoxEdit_Home.MyEditAllow = mEditAllow

        ' PRIDAT DALSI
        ClearAll_NewContact()

        ' Default fokus
        MyTextBox_Prijmeni.Zobrazeni(2, True)

        ' Saving is offered only for list type 0 with Pravo_CentralniSeznam or type 1 with
        ' Pravo_VlastniSeznam. For example, type 1 without own-list rights hides the button.
        If (Typ_Seznam = 0 And Pravo_CentralniSeznam) Or (Typ_Seznam = 1 And Pravo_VlastniSeznam) Then Button_EditUlozit.Visible = True Else Button_EditUlozit.Visible = False

        ' EditEnable shows this button again when editing is switched on.
        Button_AddField.Visible = False

    End Sub

    ''' <summary>
    ''' ClearAll_NewContact runs before ListIndex is applied and Other is parsed. Old extra items
    ''' are therefore gone, editing is off, and the new items use the new list.
    ''' </summary>
    Friend Sub Napln_Polozky(Index As Integer, Typ_seznamu As Integer, Optional Prijmeni As String = "", Optional Organizace As String = "", Optional Telefonni_cislo As String = "", Optional Mobil As String = "", Optional Domu As String = "", Optional Other As String = "", Optional ListIndex As String = "")

        ' Remembered so that Button_Ulozit_Click can find this contact's row again.
        mIndex = Index
        Typ_Seznam = Typ_seznamu
        ' Visibility is recomputed here because the list type has just changed.
        If (Typ_Seznam = 0 And Pravo_CentralniSeznam) Or (Typ_Seznam = 1 And Pravo_VlastniSeznam) Then Button_EditUlozit.Visible = True Else Button_EditUlozit.Visible = False

        ' NAZEV
        MyTextBox_Prijmeni.MyPolozkaText = My.Resources.Resource1.Hlavicka_Nazev
        MyTextBox_Prijmeni.MyHodnotaText = Prijmeni
        MyTextBox_Prijmeni.MyEditAllow = mEditAllow
        MyTextBox_Prijmeni.TestMode(True)


        ' Organiazace
        MyTextBoxEdit_Organizace.MyPolozkaText = My.Resources.Resource1.Hlavicka_Organizace
        MyTextBoxEdit_Organizace.MyHodnotaText = Organizace
        MyTextBoxEdit_Organizace.MyEditAllow = mEditAllow
        MyTextBoxEdit_Organizace.TestMode(True)

        ' TELEFONNI CISLO
        MyTextBoxEdit_TelefonniCislo.MyPolozkaText = My.Resources.Resource1.Hlavicka_TelNum
        MyTextBoxEdit_TelefonniCislo.MyHodnotaText = Telefonni_cislo
        MyTextBoxEdit_TelefonniCislo.MyEditAllow = mEditAllow
        MyTextBoxEdit_TelefonniCislo.TestMode(True)

        ' Mobil
        MyTextBoxEdit_Mobil.MyPolozkaText = My.Resources.Resource1.Hlavicka_Mobil
        MyTextBoxEdit_Mobil.MyHodnotaText = Mobil
        MyTextBoxEdit_Mobil.MyEditAllow = mEditAllow
        MyTextBoxEdit_Mobil.TestMode(True)

        ' Telefon domu
        MyTextBoxEdit_Home.MyPolozkaText = My.Resources.Resource1.Hlavicka_TelHome
        MyTextBoxEdit_Home.MyHodnotaText = Domu
        MyTextBoxEdit_Home.MyEditAllow = mEditAllow
        MyTextBoxEdit_Home.TestMode(True)

        ' PRIDAT DALSI
        ClearAll_NewContact()

        ' A non-empty ListIndex replaces mListIndex for the rest of the form's life, including
        ' later Add field presses.
        If Len(ListIndex) <> 0 Then
            mListIndex = ListIndex
        End If

        If Len(Other) <> 0 Then
            Dim Radky() As String = Other.Split(ControlChars.VerticalTab)
            Dim radek As String

            ' Entries are separated by a vertical tab. Blank entries and entries without "=" are dropped.
            For Each radek In Radky
                If Len(radek.Trim) <> 0 Then
                    If InStr(radek, "=") <> 0 Then
                        ' Splits at the first "=" (InStr is 1-based). "Fax=123" gives position 4,
                        ' label Substring(0, 3) = "Fax" and value Substring(4) = "123". "Note=x=y"
                        ' gives label "Note" and value "x=y".
                        Add_NewContact(radek.Substring(0, InStr(radek, "=") - 1), radek.Substring(InStr(radek, "=")), mListIndex)
                    End If
                End If

            Next
        End If

    End Sub
    ''' <summary>
    ''' Sets only the name and phone values. The other fields, labels and extra items stay as they
    ''' are.
    ''' </summary>
    Friend Sub Napln_PolozkyNew(Optional Prijmeni As String = "", Optional Telefonni_cislo As String = "")

        ' NAZEV
        MyTextBox_Prijmeni.MyHodnotaText = Prijmeni
        MyTextBox_Prijmeni.MyEditAllow = mEditAllow
        MyTextBox_Prijmeni.TestMode(True)

        ' TELEFONNI CISLO
        MyTextBoxEdit_TelefonniCislo.MyHodnotaText = Telefonni_cislo
        MyTextBoxEdit_TelefonniCislo.MyEditAllow = mEditAllow
        MyTextBoxEdit_TelefonniCislo.TestMode(True)

    End Sub

    ''' <summary>
    ''' In new mode this adds a row but leaves the form open with its fields filled, so a second
    ''' press adds another row with the next Index. Outside new mode it only closes.
    ''' </summary>
    Private Sub Button_Zpet_Click(sender As Object, e As EventArgs) Handles Button_Zpet.Click
        If NewEnable Then
            Dim New_contact As DataRow = frmClientDORMETOR.dt_Contacts.NewRow
            ' The new index follows the highest one; the row count would repeat a deleted row's index.
            New_contact.Item("Index") = Val(frmClientDORMETOR.dt_Contacts.Compute("Max(Index)", "").ToString) + 1
            ' Typ comes from Typ_Seznam, the list type given to NewEnable or Napln_Polozky.
            New_contact.Item("Typ") = My_Typ_Seznamu
            New_contact.Item("Skupina") = MyTextBoxEdit_Organizace.MyHodnotaText
            New_contact.Item("NamePhone") = MyTextBox_Prijmeni.MyHodnotaText
            New_contact.Item("TelephoneNumber") = MyTextBoxEdit_TelefonniCislo.MyHodnotaText
            New_contact.Item("Mobile") = MyTextBoxEdit_Mobil.MyHodnotaText
            New_contact.Item("HomePhone") = MyTextBoxEdit_Home.MyHodnotaText
            Dim Other As String = ""
            Dim OtherSearch As String = ""
            For Each Item In Pole
                If Not Item Is Nothing Then
                    If Not Len(Item.MeTextBoxEdit.MyPolozkaText) = 0 And Not Len(Item.MeTextBoxEdit.MyHodnotaText) = 0 Then
                        ' Builds the same label=value plus vertical tab format that Napln_Polozky
                        ' parses. Items with an empty label or value are not stored. OtherSearch
                        ' holds only the values.
                        Other = Other & Item.MeTextBoxEdit.MyPolozkaText & "=" & Item.MeTextBoxEdit.MyHodnotaText & ControlChars.VerticalTab
                        OtherSearch = OtherSearch & Item.MeTextBoxEdit.MyHodnotaText & ControlChars.VerticalTab
                    End If
                End If
            Next
            New_contact.Item("Other") = Other
            New_contact.Item("OtherSearch") = OtherSearch

            frmClientDORMETOR.dt_Contacts.Rows.Add(New_contact)
        Else
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Works in two presses. While editing is off, the first press only unlocks the fields and
    ''' relabels the button as Save. With editing on, a press adds a new row and closes in new mode,
    ''' or otherwise updates the row found by mIndex.
    ''' </summary>
    Private Sub Button_Ulozit_Click(sender As Object, e As EventArgs) Handles Button_EditUlozit.Click
        If Not EditEnable Then
            EditEnable = True
            Button_EditUlozit.Text = My.Resources.Resource1.Contact_Save

            ' Leaving here keeps the unlocking press from also saving.
            Exit Sub
        End If

        If NewEnable Then

            Dim New_contact As DataRow = frmClientDORMETOR.dt_Contacts.NewRow

            ' On an empty table Compute returns DBNull, whose text is "", and Val("") is 0, so the
            ' first contact gets Index 1.
            New_contact.Item("Index") = Val(frmClientDORMETOR.dt_Contacts.Compute("Max(Index)", "").ToString) + 1
            New_contact.Item("Typ") = My_Typ_Seznamu
            New_contact.Item("Skupina") = MyTextBoxEdit_Organizace.MyHodnotaText
            New_contact.Item("NamePhone") = MyTextBox_Prijmeni.MyHodnotaText
            New_contact.Item("TelephoneNumber") = MyTextBoxEdit_TelefonniCislo.MyHodnotaText
            New_contact.Item("Mobile") = MyTextBoxEdit_Mobil.MyHodnotaText
            New_contact.Item("HomePhone") = MyTextBoxEdit_Home.MyHodnotaText

            Dim Other As String = ""
            Dim OtherSearch As String = ""
            For Each Item In Pole
                If Not Item Is Nothing Then
                    If Not Len(Item.MeTextBoxEdit.MyPolozkaText) = 0 And Not Len(Item.MeTextBoxEdit.MyHodnotaText) = 0 Then
                        Other = Other & Item.MeTextBoxEdit.MyPolozkaText & "=" & Item.MeTextBoxEdit.MyHodnotaText & ControlChars.VerticalTab
                        OtherSearch = OtherSearch & Item.MeTextBoxEdit.MyHodnotaText & ControlChars.VerticalTab
                    End If
                End If
            Next
            New_contact.Item("Other") = Other
            New_contact.Item("OtherSearch") = OtherSearch

            frmClientDORMETOR.dt_Contacts.Rows.Add(New_contact)
            Me.Close()
        Else
            ' With mIndex = 5 the filter is "Index = '5'". The row is written only if exactly one
            ' row matches. Otherwise nothing is written, but the form is still reset and closed.
            Dim rowUpdate = frmClientDORMETOR.dt_Contacts.Select("Index = '" & mIndex & "'")

            If rowUpdate.Count = 1 Then
                ' BeginEdit defers change notifications and validation until EndEdit, so the row
                ' changes once with all columns.
                rowUpdate(0).BeginEdit()

                rowUpdate(0).Item("Skupina") = MyTextBoxEdit_Organizace.MyHodnotaText
                rowUpdate(0).Item("NamePhone") = MyTextBox_Prijmeni.MyHodnotaText
                rowUpdate(0).Item("TelephoneNumber") = MyTextBoxEdit_TelefonniCislo.MyHodnotaText
                rowUpdate(0).Item("Mobile") = MyTextBoxEdit_Mobil.MyHodnotaText
                rowUpdate(0).Item("HomePhone") = MyTextBoxEdit_Home.MyHodnotaText

                Dim Other As String = ""
                Dim OtherSearch As String = ""
                For Each Item In Pole
                    If Not Item Is Nothing Then
                        If Not Len(Item.MeTextBoxEdit.MyPolozkaText) = 0 And Not Len(Item.MeTextBoxEdit.MyHodnotaText) = 0 Then
                            Other = Other & Item.MeTextBoxEdit.MyPolozkaText & "=" & Item.MeTextBoxEdit.MyHodnotaText & ControlChars.VerticalTab
                            OtherSearch = OtherSearch & Item.MeTextBoxEdit.MyHodnotaText & ControlChars.VerticalTab
                        End If
                    End If
                Next
                ' Other and OtherSearch are rebuilt from the current items, so emptied or removed
                ' items drop out of the stored row.
                rowUpdate(0).Item("Other") = Other
                rowUpdate(0).Item("OtherSearch") = OtherSearch
                rowUpdate(0).EndEdit()
            End If

            ClearAllFromContact()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Creates one extra label/value item, appends it to Pole and docks it in Panel2. Called with
    ''' no arguments for a blank field and with parsed pairs from Napln_Polozky.
    ''' </summary>
    Friend Sub Add_NewContact(Optional Polozka As String = "", Optional Hodnota As String = "", Optional ListMember As String = "")
        Dim MeContactItem As New MyContactItem()

        ReDim Preserve Pole(Pole.Count)
        Pole(Pole.Count - 1) = MeContactItem

        With MeContactItem
            ' The suffix is Pole's length after growing, so the first item gets 2, the next 3, and
            ' so on.
            .Name = My.Resources.Resource1.Contact_Name & Pole.Count.ToString
            .Size = New Size(100, 32)
            ' An explicit ListMember wins. Otherwise the form's current list is used.
            .MeTextBoxEdit.MySetListofComboBox = IIf(Len(ListMember) = 0, mListIndex, ListMember)
            .MeTextBoxEdit.MyBasicText = My.Resources.Resource1.Contact_Next
            .MyEditAllow = True
            .MeTextBoxEdit.MyPolozkaText = Polozka
            .MeTextBoxEdit.MyHodnotaText = Hodnota
            ' A completely blank item, such as one from the Add field button, skips TestMode.
            If Not (Len(Polozka) = 0 And Len(Hodnota) = 0) Then .MeTextBoxEdit.TestMode(True)
            ' Overrides the True set above, so the item follows the form's edit state.
            .MyEditAllow = mEditAllow
            SplitContainer1.Panel2.Controls.Add(MeContactItem)
            .Dock = DockStyle.Top
            ' Docked controls at the front of the z-order are laid out last, so each new item
            ' appears below the earlier ones.
            .BringToFront()
        End With

    End Sub

    ''' <summary>
    ''' Removes and disposes all extra items and resets Pole to its single empty slot. It then sets
    ''' the button text back to Edit and turns editing off, which also locks the fixed fields and
    ''' hides the Add field button.
    ''' </summary>
    Friend Sub ClearAll_NewContact()
        For Each polozka In Pole
            If Not polozka Is Nothing Then
                SplitContainer1.Panel2.Controls.Remove(polozka)
                polozka.Dispose()
                polozka = Nothing
            End If

            Me.Invalidate()
        Next
        ReDim Pole(0)

        Button_EditUlozit.Text = My.Resources.Resource1.Contact_Edit
        EditEnable = False
        ' Moves focus to the edit/save button.
        Button_EditUlozit.Select()

    End Sub

    Friend Sub ClearAllFromContact()
        ClearAll_NewContact()
        Zakladni_Nastaveni()
    End Sub

    ''' <summary>
    ''' mEditAllow backs EditEnable, mNewContact backs both NewEnable properties, and mIndex is the
    ''' Index of the contact shown.
    ''' </summary>
    Private mEditAllow As Boolean = False
    Private mNewContact As Boolean = False
    Private mIndex As Integer

    Private Sub Button_AddField_Click(sender As Object, e As EventArgs) Handles Button_AddField.Click
        Add_NewContact()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
        ClearAllFromContact()
    End Sub

    ''' <summary>
    ''' Setting this pushes the flag to the five fixed fields, to each extra item and to the Add
    ''' field button's visibility.
    ''' </summary>
    Public Property EditEnable As Boolean
        Get
            Return mEditAllow
        End Get
        Set(value As Boolean)
            mEditAllow = value
            MyTextBox_Prijmeni.MyEditAllow = mEditAllow
            MyTextBoxEdit_Organizace.MyEditAllow = mEditAllow
            MyTextBoxEdit_TelefonniCislo.MyEditAllow = mEditAllow
            MyTextBoxEdit_Mobil.MyEditAllow = mEditAllow
            MyTextBoxEdit_Home.MyEditAllow = mEditAllow
            Button_AddField.Visible = mEditAllow
            For Each Item In Pole
                If Not Item Is Nothing Then Item.MyEditAllow = mEditAllow
            Next
            Me.Invalidate()
        End Set

    End Property

    ''' <summary>
    ''' My_Typ_Seznamu is set before ClearAllFromContact, so Zakladni_Nastaveni computes save-button
    ''' visibility for the new list type. The reset turns editing off, and EditEnable = value then
    ''' turns it back on when value is True. Both buttons are relabeled whatever value is.
    ''' </summary>
    Public Property NewEnable(TypNovehoSeznamu As Integer) As Boolean
        Get
            Return mNewContact
        End Get
        Set(value As Boolean)
            mNewContact = value
            My_Typ_Seznamu = TypNovehoSeznamu
            ClearAllFromContact()
            EditEnable = value

            Button_EditUlozit.Text = My.Resources.Resource1.Contact_AddAndClose
            Button_Zpet.Text = My.Resources.Resource1.Contact_Add

            Me.Invalidate()
        End Set

    End Property
    ''' <summary>
    ''' Same as the version above, but the list type is left alone and the buttons are relabeled
    ''' only when value is True. With False, the button keeps the Edit text from
    ''' ClearAll_NewContact.
    ''' </summary>
    Public Property NewEnable() As Boolean
        Get
            Return mNewContact
        End Get
        Set(value As Boolean)
            mNewContact = value
            ClearAllFromContact()
            EditEnable = value
            If value Then
                Button_EditUlozit.Text = My.Resources.Resource1.Contact_Add
                Button_Zpet.Text = My.Resources.Resource1.Contact_Close
            End If
            Me.Invalidate()
        End Set

    End Property
    ''' <summary>
    ''' Setting the type alone does not refresh the save button. Napln_Polozky, NewEnable and
    ''' Zakladni_Nastaveni do that.
    ''' </summary>
    Public Property My_Typ_Seznamu As Integer
        Get
            Return Typ_Seznam
        End Get
        Set(value As Integer)
            Typ_Seznam = value

        End Set

    End Property

    ''' <summary>
    ''' Clicking a number in one of the three phone fields passes that number to Pob_Dial. The name
    ''' and organization fields have no such handler.
    ''' </summary>
    Private Sub MyTextBoxEdit_Home_ClickOnContact(Number As String) Handles MyTextBoxEdit_Home.ClickOnContact
        Pob_Dial(Number)
    End Sub


    Private Sub MyTextBoxEdit_Mobil_ClickOnContact(Number As String) Handles MyTextBoxEdit_Mobil.ClickOnContact
        Pob_Dial(Number)

    End Sub

    Private Sub MyTextBoxEdit_TelefonniCislo_ClickOnContact(Number As String) Handles MyTextBoxEdit_TelefonniCislo.ClickOnContact
        Pob_Dial(Number)
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Visible_frmEditAddContacts = True
    End Sub

    Private Sub frmEditAddContacts_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        ' The True argument repaints child controls too, including the docked extra items.
        Me.Invalidate(True)
    End Sub
End Class
