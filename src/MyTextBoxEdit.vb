''' <summary>
''' A Windows Forms user control that shows one name and value pair and switches between display
''' states by hiding and showing its child controls: a start label, ComboBox1 for choosing the item
''' name, ComboBox2 or TextBox2 for typing the value, and two labels that show name and value side
''' by side. Zobrazeni sets the visible controls for a mode number and raises the matching event,
''' and TestMode picks that mode from whether the stored name and value are empty. The Enter-key,
''' leave and selection handlers call TestMode, and most then call TextBoxNastaveni.
''' TextBoxNastaveni keeps a placeholder rule in ComboBox2: when no value is typed, the item name
''' sits there in light grey and mBackVisible is true. Editing handlers act only while mEditAllow is
''' true; otherwise a click on the shown labels raises ClickOnContact with the value.
''' </summary>
Public Class MyTextBoxEdit

    Dim mBackGroundText As String = "" 'Text pozadi(nazev polozky kontaktu)
    Dim mHodnotaText As String = "" ' puvodni text zapisu do textboxu(TextBox 2), pokud je BackGrounVisible true -> MyHodnotaText ="", jinak existuje puvodni text
    Dim mBasicText As String = "" 'text pred zobrazeni pole (pro LabelPrvotni text)
    ''' <summary>
    ''' True while ComboBox2 holds the item name as a grey placeholder rather than a typed value;
    ''' MyEditTextOK returns it unchanged.
    ''' </summary>
    Dim mBackVisible As Boolean = False ' pokud je viditelny pokud je true
    Dim mEditAllow As Boolean = False   ' pokud muzeme editovat (Textbox 2 se meni na Combobox)
    Dim mTextBoxForeColor As System.Drawing.Color ' barva pisma u comboboxu 2
    ''' <summary>
    ''' Zobrazeni stores every mode it is given here, including the 4 passed by the constructor,
    ''' which falls into its Case Else.
    ''' </summary>
    Dim mMode As Integer = 0 ' pokud editujeme combobox1(0), combobox2(1) a textbox zaznam (2),
    ' 3 pokud se zobrazuje textbox1 a textbox 2 klasicky s udaji
    Dim mRozbaleno As Boolean = False ' true pokud je rozbaleno
    ''' <summary>
    ''' Set only for the body of ComboBox2_TextChanged, because that handler writes ComboBox2.Text
    ''' through MyHodnotaText and would otherwise run again inside itself.
    ''' </summary>
    Dim mComboBox2Changed As Boolean = False ' nemeznit text v combobox2.text pokud je false
    ''' <summary>
    ''' Armed by ComboBox2_KeyPress with the item name when the first printable key lands on the
    ''' placeholder. Example: placeholder "Phone" with caret at 0, typing "5" gives "5Phone";
    ''' TextChanged finds "Phone" at position 2 and leaves the value "5".
    ''' </summary>
    Dim mVymazzComboBox2 As String = "" ' pokud se uzivatel odmazal text v comboboxu, je to text ktery potrebujeme vymazat aby
    ' mohlo probihat autorevize (napr. prospecialni -> pokud prepisuje z lub vymaze se lub a text se hned neobjevi

    '============================================================================================
    '==================================
    '=========      udalosti    ========
    '==================================
    '============================================================================================
    Event Visiable_BeginText() 'nastane pokud v poli neni zadny text
    Event Visiable_ComboBox()  ' nastane pokud se aktivuje nastaveni zdroje(combobox1)
    Event Visiable_Edit()      ' nastane kdyz se v poli zadava text (combobox2 a nebo textbox(2))
    Event Visiable_All()       ' nastane pokud jsou vyplneny textboxy klasicky
    ''' <summary>
    ''' Raised only from ClickNaPolozku, with the current value, when editing is not allowed.
    ''' </summary>
    Event ClickOnContact(ByVal Number As String) 'nastane pokud se klikne na zobrazene udaje (textbox1 a textbox2)

    '============================================================================================
    '==================================
    '=========       INIT       ========
    '==================================
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MyGroupPanel1.FillColorMy = System.Drawing.SystemColors.Window ' vyplnovaci barva
        MyGroupPanel1.FillGradientMy = System.Drawing.SystemColors.Window ' postupne prebarveni
        ' Keeps the designer fore colour of ComboBox2 so the light-grey placeholder colour can be
        ' undone later.
        mTextBoxForeColor = ComboBox2.ForeColor
        ' Mode 4 takes the Case Else branch, so every child starts hidden and no event is raised.
        Zobrazeni(4)
        ' With mMode at 4 this skips the ComboBox2 logic and only copies the empty name and value
        ' into the labels.
        TextBoxNastaveni()
    End Sub
    '====================================================================================
    Private Sub MyTextBox_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' udalostpri zmene velikosti
        Dim Rozmer As Integer = 4
        ' Posun is the left margin for every child, and Rozmer is the top and bottom inset for the
        ' labels and the right inset for the combo boxes.
        Dim Posun As Integer = 10

        ' další nastaveni velikosti a polohy component
        ComboBox2.Left = Posun
        ComboBox2.Width = Me.Width - 2 * ComboBox2.Left
        ' Dividing with "/" gives a Double, which is rounded when it is assigned to Top.
        ComboBox2.Top = (Me.Height - ComboBox2.Height) / 2

        TextBox2.Left = Posun
        ' ComboBox2.Left already equals Posun here, so TextBox2 gets the same width as the first
        ' ComboBox2 layout.
        TextBox2.Width = Me.Width - 2 * Me.ComboBox2.Left
        TextBox2.Top = (Me.Height - ComboBox2.Height) / 2
        TextBox2.Height = Me.ComboBox2.Height

        Me.ComboBox1.Left = Posun
        Me.ComboBox1.Top = (Me.Height - ComboBox1.Height) / 2
        Me.ComboBox1.Width = Me.Width - Posun - Rozmer

        ' ComboBox2 is laid out a second time, so these values replace the ones set at the top and
        ' make it line up with ComboBox1.
        Me.ComboBox2.Left = Posun
        Me.ComboBox2.Top = (Me.Height - ComboBox1.Height) / 2
        Me.ComboBox2.Width = Me.Width - Posun - Rozmer

        Me.LabelPolozka.Top = Rozmer
        Me.LabelHodnota.Top = Me.LabelPolozka.Top
        Me.LabelPolozka.Height = Me.Height - 2 * Rozmer
        Me.LabelHodnota.Height = Me.LabelPolozka.Height


        Me.LabelPolozka.Left = Posun
        ' Two fifths of the space left after margins go to the name label and three fifths to the
        ' value label. For Width 250: (250-40)/5 = 42, so the name is 84 wide, the value starts at
        ' 104 and is 126 wide, leaving 20 on the right.
        Me.LabelPolozka.Width = CInt((Me.Width - 4 * Posun) / 5) * 2
        Me.LabelHodnota.Left = CInt((Me.Width - 4 * Posun) / 5) * 2 + 2 * Posun
        Me.LabelHodnota.Width = CInt((Me.Width - 4 * Posun) / 5) * 3

        Me.LabelPrvotniText.Top = Rozmer
        Me.LabelPrvotniText.Height = Me.LabelPolozka.Height
        Me.LabelPrvotniText.Left = Posun
        Me.LabelPrvotniText.Width = Me.ComboBox2.Width
    End Sub
    '============================================================================================
    '==================================
    '=========    code        ========
    '==================================
    '==================================
    '=========     Zobrazeni      =====
    '=========         ====       =====
    '==================================
    Friend Sub Zobrazeni(ByVal Mode As Integer, Optional ByVal ObjFocus As Boolean = True) ' zobrazeni uzivatelskeho rozhrani udalosti pri zmene
        ' The mode is stored before anything else so that TextBoxNastaveni, which is called in
        ' case 2, sees mode 2.
        mMode = Mode
        ' TextBox1 is hidden on every call and no branch shows it again.
        TextBox1.Visible = False
        Select Case Mode
            Case 0 'prvotni spusteni
                LabelPrvotniText.Visible = True
                ComboBox1.Visible = False
                ComboBox2.Visible = False
                LabelHodnota.Visible = False
                LabelPolozka.Visible = False
                TextBox2.Visible = False

                RaiseEvent Visiable_BeginText()
            Case 1 'aktivace comboboxu1 (vyberu zdroj)
                LabelPrvotniText.Visible = False
                ComboBox1.Visible = True
                ' CanFocus is false while the control or a parent is hidden or disabled. ObjFocus
                ' lets callers change mode without taking focus, as the Leave handlers do.
                If ComboBox1.CanFocus And ObjFocus Then
                    ComboBox1.Focus()
                End If
                ComboBox2.Visible = False
                TextBox2.Visible = False
                LabelHodnota.Visible = False
                LabelPolozka.Visible = False
                RaiseEvent Visiable_ComboBox()
            Case 2 ' probiha editovani
                LabelPrvotniText.Visible = False
                ComboBox1.Visible = False
                ' mEditAllow chooses between the editable ComboBox2 and TextBox2, so exactly one
                ' of them shows in this mode.
                ComboBox2.Visible = mEditAllow
                If ComboBox2.CanFocus And ObjFocus Then
                    ComboBox2.Focus()
                End If
                TextBox2.Visible = Not mEditAllow
                LabelHodnota.Visible = False
                LabelPolozka.Visible = False
                ' The placeholder and labels are refreshed before Visiable_Edit is raised, so
                ' listeners see the current text.
                TextBoxNastaveni()
                RaiseEvent Visiable_Edit()
            Case 3 'odemknute uzivatelske rozhrani (textbox1 a textbox2
                LabelPrvotniText.Visible = False
                ComboBox1.Visible = False
                ComboBox2.Visible = False
                TextBox2.Visible = False
                LabelHodnota.Visible = True
                LabelPolozka.Visible = True
                RaiseEvent Visiable_All()
            Case Else
                ' Any mode outside 0 to 3 hides everything and raises no event.
                LabelPrvotniText.Visible = False
                ComboBox1.Visible = False
                ComboBox2.Visible = False
                TextBox2.Visible = False
                LabelHodnota.Visible = False
                LabelPolozka.Visible = False
        End Select
    End Sub
    '============================================================================================
    Private Sub TextBoxNastaveni() ' vycleneni a nastaveni textu podle zvoleneho rezimu
        ' ComboBox2 is reconciled only in edit mode. In other modes the method just copies the
        ' name and value into the labels.
        If mMode = 2 Then
            ' This branch means the box holds something other than the name and no placeholder is
            ' flagged, so the text is either typed content or empty.
            If ComboBox2.Text <> mBackGroundText And Not mBackVisible Then ' pokud jsou neco v poli 2
                ' The user has cleared the box, so the grey name is put back, the caret goes to
                ' the start and the value becomes empty.
                If Len(ComboBox2.Text) = 0 Then '  a ponecháme uzivatelem vymazane 
                    Me.ComboBox2.ForeColor = System.Drawing.Color.LightGray
                    Me.ComboBox2.Text = mBackGroundText
                    mBackVisible = True
                    ComboBox2.SelectionStart = 0
                    mHodnotaText = ""
                Else
                    ComboBox2.ForeColor = mTextBoxForeColor
                    ' mBackVisible is false on this path, so the IIf yields the typed text as the
                    ' value.
                    mHodnotaText = IIf(Not mBackVisible, ComboBox2.Text, "")
                End If
            Else
                ' The box shows the name or the placeholder is flagged. Without a stored value the
                ' grey placeholder is restored, but an empty box is left empty.
                If Len(mHodnotaText) = 0 Then
                    mHodnotaText = ""
                    ComboBox2.ForeColor = System.Drawing.Color.LightGray
                    If Len(ComboBox2.Text) <> 0 Then
                        ComboBox2.Text = mBackGroundText
                    End If
                    ComboBox2.SelectionStart = 0
                Else
                    ' A value exists and the text equals the name, meaning the user typed exactly
                    ' the item name. It takes the normal colour and becomes the value only when no
                    ' placeholder is flagged.
                    If ComboBox2.Text = mBackGroundText Then
                        ComboBox2.ForeColor = mTextBoxForeColor
                        mHodnotaText = IIf(Not mBackVisible, ComboBox2.Text, "")
                    End If
                End If
            End If
        End If
        ' These two assignments run in every mode, so the labels track the fields after each call.
        LabelHodnota.Text = mHodnotaText
        LabelPolozka.Text = mBackGroundText
    End Sub

    Friend Sub TestMode(Optional ByVal ObjFocus As Boolean = True)

        ' A missing name gives mode 1 whatever the value is. A name with value "" gives mode 2,
        ' and a name with any value gives mode 3.
        If Len(mBackGroundText) <> 0 Then ' pokud je nazev polozku zvolen
            If Len(mHodnotaText) <> 0 Then
                Zobrazeni(3, ObjFocus)
            Else
                Zobrazeni(2, ObjFocus)
            End If
        Else    ' polozka nen vybrana
            Zobrazeni(1, ObjFocus)
        End If
    End Sub
    '=========      click    ============
    Private Sub ClickNaPolozku()
        ' Reached only from the mode 3 click handlers. When editing is allowed it reopens edit
        ' mode with focus; otherwise it hands the value to the host.
        If mEditAllow Then
            Zobrazeni(2)
        Else
            RaiseEvent ClickOnContact(MyHodnotaText)
        End If
    End Sub
    ' ============================================================================================
    '==================================
    '=========   properties     =======
    '=========         ====       =====
    '==================================
    ' Volba textu jadra polozek
    Friend Property MyPolozkaText() As String
        Get
            Return mBackGroundText
        End Get
        Set(ByVal value As String)
            mBackGroundText = value
            ComboBox1.Text = value
            LabelPolozka.Text = value
            ' TextBox2 receives the item name, not the value.
            TextBox2.Text = value
            ' The mode is not changed here, so callers that need another view call TestMode or
            ' Zobrazeni afterwards.
            TextBoxNastaveni()
        End Set
    End Property ' Volba textu jadra pro aktualni polozku
    '======================
    Friend Property MyHodnotaText() As String
        Get
            Return mHodnotaText
        End Get
        Set(ByVal value As String)
            ' The field is stored first, so TextBoxNastaveni below works with the new value.
            mHodnotaText = value

            If Len(value) = 0 Then
                mBackVisible = True
                ' Writing ComboBox2.Text raises ComboBox2_TextChanged, which is why that handler
                ' guards itself with mComboBox2Changed.
                ComboBox2.Text = mBackGroundText
                ComboBox2.ForeColor = System.Drawing.Color.LightGray
                ComboBox2.SelectionStart = 0
            Else
                ' A non-empty value does not clear mBackVisible here, so
                ' ComboBox2_SelectedValueChanged clears it after the assignment.
                ComboBox2.Text = value
                ComboBox2.ForeColor = mTextBoxForeColor
            End If
            LabelHodnota.Text = value
            TextBoxNastaveni()
        End Set
    End Property ' Volba textu pro label hodnoty
    Friend Property MyBasicText() As String
        Get
            Return mBasicText
        End Get
        Set(ByVal value As String)
            mBasicText = value
            LabelPrvotniText.Text = value
            ' Setting the start text switches to mode 0 and so raises Visiable_BeginText.
            Zobrazeni(0)
        End Set
    End Property 'prvotni textu (pri editovani kontaktu)
    '======================
    Friend WriteOnly Property MySetListofComboBox() As String
        Set(ByVal value As String)
            ' v textu je text oddělen ";"
            Dim ArrayText() As String
            ' The list is cleared first, so each assignment replaces the items. Example: "Phone;
            ' Email;;Fax " gives three items: Phone, Email and Fax.
            ComboBox1.Items.Clear()
            ArrayText = value.Split(";"c)
            For Each itm As String In ArrayText
                If itm.Trim <> "" Then
                    ComboBox1.Items.Add(itm.Trim)
                End If
            Next
        End Set
    End Property ' vytvoři jednotlive polozky v comboboxu 1
    Friend WriteOnly Property MySetListofComboBoxArray() As String()
        '=======================================================
        Set(ByVal value As String())
            ' DropDown style keeps ComboBox2 editable, so a value can be typed as well as picked.
            ComboBox2.DropDownStyle = ComboBoxStyle.DropDown
            ComboBox2.Items.Clear()
            For Each itm As String In value
                If itm.Trim <> "" Then
                    ' The check uses the untrimmed item, so only an exact match of the resource
                    ' text is left out of the list.
                    If itm <> My.Resources.Resource1.VsechnyKontakty Then
                        ComboBox2.Items.Add(itm.Trim)
                    End If
                    ComboBox2.DropDownStyle = ComboBoxStyle.DropDown
                End If
            Next
        End Set
    End Property ' vytvoř jednotlivé polozky v comboboxu 2
    '======================
    Friend ReadOnly Property MyEditTextOK() As Boolean
        Get
            ' True means the grey placeholder is showing, that is, no value has been typed.
            Return mBackVisible
        End Get
    End Property ' zda je viditelny text (backgroundtext) nebo je tam text z vyberu
    '======================
    Friend Property MyEditAllow() As Boolean
        Get
            Return mEditAllow
        End Get
        Set(ByVal value As Boolean)
            mEditAllow = value
            ' This only swaps the visibility of ComboBox2 and TextBox2 to match what Zobrazeni
            ' would show. It neither changes the mode nor raises an event.
            If mMode = 2 Then
                TextBox2.Visible = Not mEditAllow
                ComboBox2.Visible = mEditAllow
            Else
                TextBox2.Visible = False
                ComboBox2.Visible = False
            End If
        End Set
    End Property 'zda je locknute obrazovka na zmeny
    '============================================================================================
    '==================================
    '=========  comboBox1   ==========
    '===============================
    '==================================
    Private Sub ComboBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox1.KeyPress
        If mEditAllow Then
            ' Enter commits the typed name. TestMode(False) then picks the mode without moving
            ' focus.
            If e.KeyChar = Chr(Keys.Enter) Then
                MyPolozkaText = ComboBox1.Text
                TestMode(False)
                TextBoxNastaveni()
            End If
        End If
    End Sub
    '============================
    Private Sub ComboBox1_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedValueChanged
        If mEditAllow Then

            MyPolozkaText = ComboBox1.Text
            ComboBox2.Text = ComboBox1.Text
            ' A picked type is put into ComboBox2 as its placeholder, so the value field starts
            ' empty and grey; ComboBox2_TextChanged has just taken the type for the value.
            mHodnotaText = ""
            mBackVisible = True
            ' Clears the selection highlight that the selection change leaves in the box.
            ComboBox1.SelectionLength = 0
            ' With a name set and the value cleared this gives mode 2 and focuses ComboBox2. An
            ' empty name keeps mode 1.
            TestMode(True)
            TextBoxNastaveni()
        End If
    End Sub
    '==================================
    '=========    combobox2  ==========
    '===============================
    '==================================
    Private Sub ComboBox2_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.DropDown
        ' While the list is open the text uses the normal colour, and mRozbaleno stops KeyUp and
        ' MouseUp from restoring the placeholder.
        ComboBox2.ForeColor = mTextBoxForeColor
        mRozbaleno = True
    End Sub
    '============================
    Private Sub ComboBox2_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.DropDownClosed
        ' The placeholder check that was held back while the list was open runs when it closes.
        If mEditAllow Then TextBoxNastaveni()
        mRozbaleno = False
    End Sub
    '============================
    Private Sub ComboBox2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.Enter
        If mEditAllow Then TextBoxNastaveni()
        ' A removal left pending from an earlier visit is dropped on entry.
        mVymazzComboBox2 = ""
    End Sub
    '============================
    Private Sub ComboBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox2.KeyPress
        If mEditAllow Then
            ' KeyPress comes before the text changes, so the placeholder flag is already clear
            ' when TextChanged runs. Tab, Backspace and Enter do not count as typing.
            If e.KeyChar <> Chr(Keys.Tab) And e.KeyChar <> Chr(Keys.Back) And e.KeyChar <> Chr(Keys.Enter) Then
                If mBackVisible Then
                    mVymazzComboBox2 = mBackGroundText
                    mBackVisible = False
                End If
            End If
            ' Enter re-evaluates the mode with focus. With a value present this moves to the mode
            ' 3 labels.
            If e.KeyChar = Chr(Keys.Enter) Then
                TestMode()
            End If
        End If

    End Sub
    '============================
    Private Sub ComboBox2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox2.KeyUp
        ' Skipped while the list is open, so arrow keys in the list do not bring the placeholder
        ' back.
        If mEditAllow And Not mRozbaleno Then TextBoxNastaveni()

    End Sub
    '============================
    Private Sub ComboBox2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.Leave
        If mEditAllow Then
            ' Focus is not taken back, so leaving the box with a value switches to the labels and
            ' leaving it empty stays in edit mode.
            TestMode(False)
            TextBoxNastaveni()
            mVymazzComboBox2 = ""
        End If
    End Sub
    '============================
    Private Sub ComboBox2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ComboBox2.MouseUp
        If mEditAllow And Not mRozbaleno Then TextBoxNastaveni()
    End Sub
    '============================
    Private Sub ComboBox2_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedValueChanged
        If mEditAllow Then

            ' A picked list entry becomes the value through the property, which also updates the
            ' colour and the label.
            MyHodnotaText = ComboBox2.Text
            mBackVisible = False
            ComboBox2.SelectionLength = 0

            ' With a name set and a value picked this moves to mode 3.
            TestMode(True)
            TextBoxNastaveni()
        End If
    End Sub
    '============================
    Private Sub ComboBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.TextChanged
        If mEditAllow And Not mComboBox2Changed Then

            ' mComboBox2Changed je kvuli tomu aby se to provedlo pouze jednou nez se znova vrati na true po provedeni udalost
            mComboBox2Changed = True

            ' InStr is 1-based and compares without case under CompareMethod.Text, while
            ' String.Remove is 0-based, hence Navrat - 1. If the name is not found, the value is
            ' not updated on this change.
            If Len(mVymazzComboBox2) <> 0 Then 'vymazani predchozi polohy ktera uz neplati (text najde uz predchozi a smaze ho)
                Dim Navrat As Integer = InStr(1, ComboBox2.Text, mVymazzComboBox2, CompareMethod.Text)
                If Navrat <> 0 Then
                    MyHodnotaText = ComboBox2.Text.Remove(Navrat - 1, Len(mVymazzComboBox2))
                    ComboBox2.SelectionStart = Navrat - 1
                End If
            Else ' jinak odchytne udalost když se na zaklade uživatelskeho zasahu
                ' Without a pending removal, the whole box text becomes the value.
                MyHodnotaText = ComboBox2.Text
            End If

            TextBoxNastaveni()
            ' The guard is released only after TextBoxNastaveni, because that method can also
            ' write ComboBox2.Text.
            mComboBox2Changed = False
        End If
    End Sub
    '============================================================================================
    '==================================
    '=========    textbox1   ==========
    '===============================
    '==================================
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        ' TextBox1 mirrors the ComboBox2 handlers, but it stays hidden because Zobrazeni hides it
        ' on every call.
        If mEditAllow Then
            If e.KeyChar <> Chr(Keys.Tab) And e.KeyChar <> Chr(Keys.Back) And e.KeyChar <> Chr(Keys.Enter) Then
                If mBackVisible Then
                    ' Unlike ComboBox2_KeyPress, the first printable key here empties ComboBox2
                    ' instead of arming removal of the name.
                    ComboBox2.Text = ""
                    mBackVisible = False
                End If
            End If
            If e.KeyChar = Chr(Keys.Enter) Then
                TestMode()
            End If
        End If

    End Sub

    '============================
    Private Sub TextBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Enter
        If mEditAllow Then TextBoxNastaveni()
    End Sub
    '============================
    Private Sub TextBox1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Leave
        If mEditAllow Then
            TestMode(False)
            TextBoxNastaveni()
        End If
    End Sub
    '============================
    Private Sub TextBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox1.MouseUp
        If mEditAllow Then TextBoxNastaveni()
    End Sub

    '============================
    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' This runs even when editing is not allowed, unlike the other TextBox1 handlers.
        TextBoxNastaveni()
    End Sub
    '============================
    Private Sub TextBox1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyUp
        If mEditAllow Then TextBoxNastaveni()
    End Sub
    '============================================================================================
    '==================================
    '=========    labelpolozky   ==========
    '===============================
    '==================================
    Private Sub LabelPolozka_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelPolozka.Click
        ' Clicks count only in mode 3, when the name and value labels are showing.
        If mMode = 3 Then ClickNaPolozku()
    End Sub
    '==================================
    '=========    labelhodnota   ==========
    '===============================
    '==================================
    Private Sub LabelHodnota_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelHodnota.Click
        ' Clicks on the value label behave like clicks on the name label.
        If mMode = 3 Then ClickNaPolozku()
    End Sub
    '==================================
    '=========    mygroupbox   ==========
    '===============================
    '==================================
    Private Sub MyGroupPanel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyGroupPanel1.Click
        ' The panel around the labels also accepts the click, so the whole control area reacts in
        ' mode 3.
        If mMode = 3 Then ClickNaPolozku()
    End Sub
    '============================================================================================

End Class
