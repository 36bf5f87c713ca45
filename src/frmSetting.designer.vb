<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetting
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim OutlookBarButton1 As DalsaRio.OutlookStyleControls.OutlookBarButton = New DalsaRio.OutlookStyleControls.OutlookBarButton()
        Dim OutlookBarButton2 As DalsaRio.OutlookStyleControls.OutlookBarButton = New DalsaRio.OutlookStyleControls.OutlookBarButton()
        Dim OutlookBarButton3 As DalsaRio.OutlookStyleControls.OutlookBarButton = New DalsaRio.OutlookStyleControls.OutlookBarButton()
        Dim OutlookBarButton4 As DalsaRio.OutlookStyleControls.OutlookBarButton = New DalsaRio.OutlookStyleControls.OutlookBarButton()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetting))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.RectangleShape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.RectangleShape3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.RectangleShape4 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.RectangleShape5 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.OutlookBar1 = New DalsaRio.OutlookStyleControls.OutlookBar
        Me.MyGroupPanel1 = New MyGroupPanel
        Me.TxtPocetDni = New System.Windows.Forms.TextBox
        Me.TxtPocetZaznamu = New System.Windows.Forms.TextBox
        Me.RBOR = New System.Windows.Forms.RadioButton
        Me.RBAND = New System.Windows.Forms.RadioButton
        Me.LblPocetDni = New System.Windows.Forms.Label
        Me.LblPocZaznamu = New System.Windows.Forms.Label
        Me.ChkNezobrazovatDialogMazani = New System.Windows.Forms.CheckBox
        Me.ChkAutomMazani = New System.Windows.Forms.CheckBox
        Me.ChkHledejHist = New System.Windows.Forms.CheckBox
        Me.ChkHledejKont = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TrackBar1 = New System.Windows.Forms.TrackBar
        Me.Label7 = New System.Windows.Forms.Label
        Me.ShapeContainer3 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.MyGroupPanel2 = New MyGroupPanel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.But_Down = New System.Windows.Forms.Button
        Me.ListBox_Sort = New System.Windows.Forms.ListBox
        Me.But_Up = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ChkVzdyNavrchu = New System.Windows.Forms.CheckBox
        Me.CheckBox_ZobrBublinu = New System.Windows.Forms.CheckBox
        Me.CheckBox_ZobrOznamOblast = New System.Windows.Forms.CheckBox
        Me.CheckBox_ZobrNaListe = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CheckBox_Minimalizuj = New System.Windows.Forms.CheckBox
        Me.CheckBox_Zvednuti = New System.Windows.Forms.CheckBox
        Me.CheckBox_Obnov = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.MyGroupPanel3 = New MyGroupPanel
        Me.MyGroupPanel_KlavZkr = New MyGroupPanel
        Me.ChkSaveClipboard = New System.Windows.Forms.CheckBox
        Me.LabelClipBoard = New System.Windows.Forms.Label
        Me.CheckBoxWIN = New System.Windows.Forms.CheckBox
        Me.CheckBoxShift = New System.Windows.Forms.CheckBox
        Me.CheckBoxCTRL = New System.Windows.Forms.CheckBox
        Me.CheckBoxALT = New System.Windows.Forms.CheckBox
        Me.TextBoxKeyClipBoard = New System.Windows.Forms.TextBox
        Me.DataGridKey = New System.Windows.Forms.DataGridView
        Me.lblZkrVolby = New System.Windows.Forms.Label
        Me.ShapeContainer4 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.MyGroupPanel0 = New MyGroupPanel
        Me.ChkLogonAutoRun = New System.Windows.Forms.CheckBox
        Me.TxtPasswd = New System.Windows.Forms.TextBox
        Me.LblPasswd = New System.Windows.Forms.Label
        Me.TxtLogon = New System.Windows.Forms.TextBox
        Me.LblLogonName = New System.Windows.Forms.Label
        Me.ChkWindowsAuth = New System.Windows.Forms.CheckBox
        Me.TxtPort = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.LblIPServer = New System.Windows.Forms.Label
        Me.TxtServer = New System.Windows.Forms.TextBox
        Me.LblInfo = New System.Windows.Forms.Label
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.Panel1.SuspendLayout()
        Me.MyGroupPanel1.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MyGroupPanel2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.MyGroupPanel3.SuspendLayout()
        Me.MyGroupPanel_KlavZkr.SuspendLayout()
        CType(Me.DataGridKey, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MyGroupPanel0.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.OutlookBar1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'RectangleShape1
        '
        resources.ApplyResources(Me.RectangleShape1, "RectangleShape1")
        Me.RectangleShape1.Name = "RectangleShape1"
        '
        'ButtonOK
        '
        resources.ApplyResources(Me.ButtonOK, "ButtonOK")
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        resources.ApplyResources(Me.ButtonCancel, "ButtonCancel")
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'RectangleShape2
        '
        resources.ApplyResources(Me.RectangleShape2, "RectangleShape2")
        Me.RectangleShape2.Name = "RectangleShape1"
        '
        'RectangleShape3
        '
        resources.ApplyResources(Me.RectangleShape3, "RectangleShape3")
        Me.RectangleShape3.Name = "RectangleShape1"
        '
        'RectangleShape4
        '
        resources.ApplyResources(Me.RectangleShape4, "RectangleShape4")
        Me.RectangleShape4.Name = "RectangleShape4"
        '
        'RectangleShape5
        '
        resources.ApplyResources(Me.RectangleShape5, "RectangleShape5")
        Me.RectangleShape5.Name = "RectangleShape1"
        '
        'OutlookBar1
        '
        Me.OutlookBar1.ButtonHeight = 50
        OutlookBarButton1.Enabled = True
        OutlookBarButton1.Image = Nothing
        OutlookBarButton1.Tag = Nothing
        OutlookBarButton1.Text = "Spojení"
        OutlookBarButton2.Enabled = True
        OutlookBarButton2.Image = Nothing
        OutlookBarButton2.Tag = Nothing
        OutlookBarButton2.Text = "Všeobecné"
        OutlookBarButton3.Enabled = True
        OutlookBarButton3.Image = Nothing
        OutlookBarButton3.Tag = Nothing
        OutlookBarButton3.Text = "Zobrazení"
        OutlookBarButton4.Enabled = True
        OutlookBarButton4.Image = Nothing
        OutlookBarButton4.Tag = Nothing
        OutlookBarButton4.Text = "Zkrácené volby"
        Me.OutlookBar1.Buttons.Add(OutlookBarButton1)
        Me.OutlookBar1.Buttons.Add(OutlookBarButton2)
        Me.OutlookBar1.Buttons.Add(OutlookBarButton3)
        Me.OutlookBar1.Buttons.Add(OutlookBarButton4)
        Me.OutlookBar1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.OutlookBar1, "OutlookBar1")
        Me.OutlookBar1.GradientButtonHoverDark = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.OutlookBar1.GradientButtonHoverLight = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.OutlookBar1.GradientButtonNormalDark = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.OutlookBar1.GradientButtonNormalLight = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(207, Byte), Integer))
        Me.OutlookBar1.GradientButtonSelectedDark = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(21, Byte), Integer))
        Me.OutlookBar1.GradientButtonSelectedLight = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.OutlookBar1.Name = "OutlookBar1"
        Me.OutlookBar1.SelectedButton = Nothing
        '
        'MyGroupPanel1
        '
        Me.MyGroupPanel1.Controls.Add(Me.TxtPocetDni)
        Me.MyGroupPanel1.Controls.Add(Me.TxtPocetZaznamu)
        Me.MyGroupPanel1.Controls.Add(Me.RBOR)
        Me.MyGroupPanel1.Controls.Add(Me.RBAND)
        Me.MyGroupPanel1.Controls.Add(Me.LblPocetDni)
        Me.MyGroupPanel1.Controls.Add(Me.LblPocZaznamu)
        Me.MyGroupPanel1.Controls.Add(Me.ChkNezobrazovatDialogMazani)
        Me.MyGroupPanel1.Controls.Add(Me.ChkAutomMazani)
        Me.MyGroupPanel1.Controls.Add(Me.ChkHledejHist)
        Me.MyGroupPanel1.Controls.Add(Me.ChkHledejKont)
        Me.MyGroupPanel1.Controls.Add(Me.Label2)
        Me.MyGroupPanel1.Controls.Add(Me.TrackBar1)
        Me.MyGroupPanel1.Controls.Add(Me.Label7)
        Me.MyGroupPanel1.Controls.Add(Me.ShapeContainer3)
        resources.ApplyResources(Me.MyGroupPanel1, "MyGroupPanel1")
        Me.MyGroupPanel1.Name = "MyGroupPanel1"
        '
        'TxtPocetDni
        '
        resources.ApplyResources(Me.TxtPocetDni, "TxtPocetDni")
        Me.TxtPocetDni.Name = "TxtPocetDni"
        '
        'TxtPocetZaznamu
        '
        resources.ApplyResources(Me.TxtPocetZaznamu, "TxtPocetZaznamu")
        Me.TxtPocetZaznamu.Name = "TxtPocetZaznamu"
        '
        'RBOR
        '
        resources.ApplyResources(Me.RBOR, "RBOR")
        Me.RBOR.BackColor = System.Drawing.Color.Transparent
        Me.RBOR.Name = "RBOR"
        Me.RBOR.UseVisualStyleBackColor = False
        '
        'RBAND
        '
        resources.ApplyResources(Me.RBAND, "RBAND")
        Me.RBAND.BackColor = System.Drawing.Color.Transparent
        Me.RBAND.Checked = True
        Me.RBAND.Name = "RBAND"
        Me.RBAND.TabStop = True
        Me.RBAND.UseVisualStyleBackColor = False
        '
        'LblPocetDni
        '
        resources.ApplyResources(Me.LblPocetDni, "LblPocetDni")
        Me.LblPocetDni.BackColor = System.Drawing.Color.Transparent
        Me.LblPocetDni.Name = "LblPocetDni"
        '
        'LblPocZaznamu
        '
        resources.ApplyResources(Me.LblPocZaznamu, "LblPocZaznamu")
        Me.LblPocZaznamu.BackColor = System.Drawing.Color.Transparent
        Me.LblPocZaznamu.Name = "LblPocZaznamu"
        '
        'ChkNezobrazovatDialogMazani
        '
        resources.ApplyResources(Me.ChkNezobrazovatDialogMazani, "ChkNezobrazovatDialogMazani")
        Me.ChkNezobrazovatDialogMazani.BackColor = System.Drawing.Color.Transparent
        Me.ChkNezobrazovatDialogMazani.Name = "ChkNezobrazovatDialogMazani"
        Me.ChkNezobrazovatDialogMazani.UseVisualStyleBackColor = False
        '
        'ChkAutomMazani
        '
        Me.ChkAutomMazani.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ChkAutomMazani, "ChkAutomMazani")
        Me.ChkAutomMazani.Name = "ChkAutomMazani"
        Me.ChkAutomMazani.UseVisualStyleBackColor = False
        '
        'ChkHledejHist
        '
        resources.ApplyResources(Me.ChkHledejHist, "ChkHledejHist")
        Me.ChkHledejHist.BackColor = System.Drawing.Color.Transparent
        Me.ChkHledejHist.Name = "ChkHledejHist"
        Me.ChkHledejHist.UseVisualStyleBackColor = False
        '
        'ChkHledejKont
        '
        resources.ApplyResources(Me.ChkHledejKont, "ChkHledejKont")
        Me.ChkHledejKont.BackColor = System.Drawing.Color.Transparent
        Me.ChkHledejKont.Name = "ChkHledejKont"
        Me.ChkHledejKont.UseVisualStyleBackColor = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'TrackBar1
        '
        resources.ApplyResources(Me.TrackBar1, "TrackBar1")
        Me.TrackBar1.LargeChange = 10
        Me.TrackBar1.Maximum = 100
        Me.TrackBar1.Minimum = 20
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.TickFrequency = 10
        Me.TrackBar1.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.TrackBar1.Value = 20
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'ShapeContainer3
        '
        resources.ApplyResources(Me.ShapeContainer3, "ShapeContainer3")
        Me.ShapeContainer3.Name = "ShapeContainer3"
        Me.ShapeContainer3.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape4, Me.RectangleShape3})
        Me.ShapeContainer3.TabStop = False
        '
        'MyGroupPanel2
        '
        Me.MyGroupPanel2.Controls.Add(Me.GroupBox3)
        Me.MyGroupPanel2.Controls.Add(Me.GroupBox2)
        Me.MyGroupPanel2.Controls.Add(Me.GroupBox1)
        Me.MyGroupPanel2.Controls.Add(Me.Label6)
        Me.MyGroupPanel2.Controls.Add(Me.ShapeContainer2)
        resources.ApplyResources(Me.MyGroupPanel2, "MyGroupPanel2")
        Me.MyGroupPanel2.Name = "MyGroupPanel2"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.But_Down)
        Me.GroupBox3.Controls.Add(Me.ListBox_Sort)
        Me.GroupBox3.Controls.Add(Me.But_Up)
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'But_Down
        '
        Me.But_Down.AutoEllipsis = True
        Me.But_Down.BackColor = System.Drawing.Color.Transparent
        Me.But_Down.BackgroundImage = My.Resources.Resources._2_PokusObdelnik
        resources.ApplyResources(Me.But_Down, "But_Down")
        Me.But_Down.ForeColor = System.Drawing.Color.Transparent
        Me.But_Down.Name = "But_Down"
        Me.But_Down.UseVisualStyleBackColor = False
        '
        'ListBox_Sort
        '
        Me.ListBox_Sort.BackColor = System.Drawing.SystemColors.Control
        Me.ListBox_Sort.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListBox_Sort.Items.AddRange(New Object() {resources.GetString("ListBox_Sort.Items"), resources.GetString("ListBox_Sort.Items1"), resources.GetString("ListBox_Sort.Items2"), resources.GetString("ListBox_Sort.Items3"), resources.GetString("ListBox_Sort.Items4")})
        resources.ApplyResources(Me.ListBox_Sort, "ListBox_Sort")
        Me.ListBox_Sort.Name = "ListBox_Sort"
        '
        'But_Up
        '
        Me.But_Up.AutoEllipsis = True
        Me.But_Up.BackColor = System.Drawing.Color.Transparent
        Me.But_Up.BackgroundImage = My.Resources.Resources._2_PokusObdelnikNahoru
        resources.ApplyResources(Me.But_Up, "But_Up")
        Me.But_Up.ForeColor = System.Drawing.Color.Transparent
        Me.But_Up.Name = "But_Up"
        Me.But_Up.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.ChkVzdyNavrchu)
        Me.GroupBox2.Controls.Add(Me.CheckBox_ZobrBublinu)
        Me.GroupBox2.Controls.Add(Me.CheckBox_ZobrOznamOblast)
        Me.GroupBox2.Controls.Add(Me.CheckBox_ZobrNaListe)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'ChkVzdyNavrchu
        '
        resources.ApplyResources(Me.ChkVzdyNavrchu, "ChkVzdyNavrchu")
        Me.ChkVzdyNavrchu.BackColor = System.Drawing.Color.Transparent
        Me.ChkVzdyNavrchu.Name = "ChkVzdyNavrchu"
        Me.ChkVzdyNavrchu.UseVisualStyleBackColor = False
        '
        'CheckBox_ZobrBublinu
        '
        resources.ApplyResources(Me.CheckBox_ZobrBublinu, "CheckBox_ZobrBublinu")
        Me.CheckBox_ZobrBublinu.Name = "CheckBox_ZobrBublinu"
        Me.CheckBox_ZobrBublinu.UseVisualStyleBackColor = True
        '
        'CheckBox_ZobrOznamOblast
        '
        resources.ApplyResources(Me.CheckBox_ZobrOznamOblast, "CheckBox_ZobrOznamOblast")
        Me.CheckBox_ZobrOznamOblast.Name = "CheckBox_ZobrOznamOblast"
        Me.CheckBox_ZobrOznamOblast.UseVisualStyleBackColor = True
        '
        'CheckBox_ZobrNaListe
        '
        resources.ApplyResources(Me.CheckBox_ZobrNaListe, "CheckBox_ZobrNaListe")
        Me.CheckBox_ZobrNaListe.Name = "CheckBox_ZobrNaListe"
        Me.CheckBox_ZobrNaListe.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.CheckBox_Minimalizuj)
        Me.GroupBox1.Controls.Add(Me.CheckBox_Zvednuti)
        Me.GroupBox1.Controls.Add(Me.CheckBox_Obnov)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'CheckBox_Minimalizuj
        '
        resources.ApplyResources(Me.CheckBox_Minimalizuj, "CheckBox_Minimalizuj")
        Me.CheckBox_Minimalizuj.Name = "CheckBox_Minimalizuj"
        Me.CheckBox_Minimalizuj.UseVisualStyleBackColor = True
        '
        'CheckBox_Zvednuti
        '
        resources.ApplyResources(Me.CheckBox_Zvednuti, "CheckBox_Zvednuti")
        Me.CheckBox_Zvednuti.Name = "CheckBox_Zvednuti"
        Me.CheckBox_Zvednuti.UseVisualStyleBackColor = True
        '
        'CheckBox_Obnov
        '
        resources.ApplyResources(Me.CheckBox_Obnov, "CheckBox_Obnov")
        Me.CheckBox_Obnov.Name = "CheckBox_Obnov"
        Me.CheckBox_Obnov.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'ShapeContainer2
        '
        resources.ApplyResources(Me.ShapeContainer2, "ShapeContainer2")
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape2})
        Me.ShapeContainer2.TabStop = False
        '
        'MyGroupPanel3
        '
        Me.MyGroupPanel3.Controls.Add(Me.MyGroupPanel_KlavZkr)
        Me.MyGroupPanel3.Controls.Add(Me.DataGridKey)
        Me.MyGroupPanel3.Controls.Add(Me.lblZkrVolby)
        Me.MyGroupPanel3.Controls.Add(Me.ShapeContainer4)
        resources.ApplyResources(Me.MyGroupPanel3, "MyGroupPanel3")
        Me.MyGroupPanel3.Name = "MyGroupPanel3"
        '
        'MyGroupPanel_KlavZkr
        '
        Me.MyGroupPanel_KlavZkr.BackColor = System.Drawing.Color.Transparent
        Me.MyGroupPanel_KlavZkr.Controls.Add(Me.ChkSaveClipboard)
        Me.MyGroupPanel_KlavZkr.Controls.Add(Me.LabelClipBoard)
        Me.MyGroupPanel_KlavZkr.Controls.Add(Me.CheckBoxWIN)
        Me.MyGroupPanel_KlavZkr.Controls.Add(Me.CheckBoxShift)
        Me.MyGroupPanel_KlavZkr.Controls.Add(Me.CheckBoxCTRL)
        Me.MyGroupPanel_KlavZkr.Controls.Add(Me.CheckBoxALT)
        Me.MyGroupPanel_KlavZkr.Controls.Add(Me.TextBoxKeyClipBoard)
        resources.ApplyResources(Me.MyGroupPanel_KlavZkr, "MyGroupPanel_KlavZkr")
        Me.MyGroupPanel_KlavZkr.Name = "MyGroupPanel_KlavZkr"
        '
        'ChkSaveClipboard
        '
        resources.ApplyResources(Me.ChkSaveClipboard, "ChkSaveClipboard")
        Me.ChkSaveClipboard.Name = "ChkSaveClipboard"
        Me.ChkSaveClipboard.UseVisualStyleBackColor = True
        '
        'LabelClipBoard
        '
        resources.ApplyResources(Me.LabelClipBoard, "LabelClipBoard")
        Me.LabelClipBoard.BackColor = System.Drawing.Color.Transparent
        Me.LabelClipBoard.Name = "LabelClipBoard"
        '
        'CheckBoxWIN
        '
        resources.ApplyResources(Me.CheckBoxWIN, "CheckBoxWIN")
        Me.CheckBoxWIN.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxWIN.Name = "CheckBoxWIN"
        Me.CheckBoxWIN.UseVisualStyleBackColor = False
        '
        'CheckBoxShift
        '
        resources.ApplyResources(Me.CheckBoxShift, "CheckBoxShift")
        Me.CheckBoxShift.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxShift.Name = "CheckBoxShift"
        Me.CheckBoxShift.UseVisualStyleBackColor = False
        '
        'CheckBoxCTRL
        '
        resources.ApplyResources(Me.CheckBoxCTRL, "CheckBoxCTRL")
        Me.CheckBoxCTRL.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxCTRL.Name = "CheckBoxCTRL"
        Me.CheckBoxCTRL.UseVisualStyleBackColor = False
        '
        'CheckBoxALT
        '
        resources.ApplyResources(Me.CheckBoxALT, "CheckBoxALT")
        Me.CheckBoxALT.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxALT.Name = "CheckBoxALT"
        Me.CheckBoxALT.UseVisualStyleBackColor = False
        '
        'TextBoxKeyClipBoard
        '
        resources.ApplyResources(Me.TextBoxKeyClipBoard, "TextBoxKeyClipBoard")
        Me.TextBoxKeyClipBoard.Name = "TextBoxKeyClipBoard"
        '
        'DataGridKey
        '
        Me.DataGridKey.AllowUserToAddRows = False
        Me.DataGridKey.AllowUserToDeleteRows = False
        Me.DataGridKey.AllowUserToResizeColumns = False
        Me.DataGridKey.AllowUserToResizeRows = False
        Me.DataGridKey.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.DataGridKey, "DataGridKey")
        Me.DataGridKey.MultiSelect = False
        Me.DataGridKey.Name = "DataGridKey"
        Me.DataGridKey.RowHeadersVisible = False
        '
        'lblZkrVolby
        '
        Me.lblZkrVolby.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblZkrVolby.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.lblZkrVolby, "lblZkrVolby")
        Me.lblZkrVolby.Name = "lblZkrVolby"
        '
        'ShapeContainer4
        '
        resources.ApplyResources(Me.ShapeContainer4, "ShapeContainer4")
        Me.ShapeContainer4.Name = "ShapeContainer4"
        Me.ShapeContainer4.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape5})
        Me.ShapeContainer4.TabStop = False
        '
        'MyGroupPanel0
        '
        Me.MyGroupPanel0.Controls.Add(Me.ChkLogonAutoRun)
        Me.MyGroupPanel0.Controls.Add(Me.TxtPasswd)
        Me.MyGroupPanel0.Controls.Add(Me.LblPasswd)
        Me.MyGroupPanel0.Controls.Add(Me.TxtLogon)
        Me.MyGroupPanel0.Controls.Add(Me.LblLogonName)
        Me.MyGroupPanel0.Controls.Add(Me.ChkWindowsAuth)
        Me.MyGroupPanel0.Controls.Add(Me.TxtPort)
        Me.MyGroupPanel0.Controls.Add(Me.Label1)
        Me.MyGroupPanel0.Controls.Add(Me.LblIPServer)
        Me.MyGroupPanel0.Controls.Add(Me.TxtServer)
        Me.MyGroupPanel0.Controls.Add(Me.LblInfo)
        Me.MyGroupPanel0.Controls.Add(Me.ShapeContainer1)
        resources.ApplyResources(Me.MyGroupPanel0, "MyGroupPanel0")
        Me.MyGroupPanel0.Name = "MyGroupPanel0"
        '
        'ChkLogonAutoRun
        '
        resources.ApplyResources(Me.ChkLogonAutoRun, "ChkLogonAutoRun")
        Me.ChkLogonAutoRun.BackColor = System.Drawing.Color.Transparent
        Me.ChkLogonAutoRun.Name = "ChkLogonAutoRun"
        Me.ChkLogonAutoRun.UseVisualStyleBackColor = False
        '
        'TxtPasswd
        '
        resources.ApplyResources(Me.TxtPasswd, "TxtPasswd")
        Me.TxtPasswd.Name = "TxtPasswd"
        Me.TxtPasswd.UseSystemPasswordChar = True
        '
        'LblPasswd
        '
        resources.ApplyResources(Me.LblPasswd, "LblPasswd")
        Me.LblPasswd.BackColor = System.Drawing.Color.Transparent
        Me.LblPasswd.Name = "LblPasswd"
        '
        'TxtLogon
        '
        resources.ApplyResources(Me.TxtLogon, "TxtLogon")
        Me.TxtLogon.Name = "TxtLogon"
        '
        'LblLogonName
        '
        resources.ApplyResources(Me.LblLogonName, "LblLogonName")
        Me.LblLogonName.BackColor = System.Drawing.Color.Transparent
        Me.LblLogonName.Name = "LblLogonName"
        '
        'ChkWindowsAuth
        '
        resources.ApplyResources(Me.ChkWindowsAuth, "ChkWindowsAuth")
        Me.ChkWindowsAuth.BackColor = System.Drawing.Color.Transparent
        Me.ChkWindowsAuth.Name = "ChkWindowsAuth"
        Me.ChkWindowsAuth.UseVisualStyleBackColor = False
        '
        'TxtPort
        '
        resources.ApplyResources(Me.TxtPort, "TxtPort")
        Me.TxtPort.Name = "TxtPort"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'LblIPServer
        '
        resources.ApplyResources(Me.LblIPServer, "LblIPServer")
        Me.LblIPServer.BackColor = System.Drawing.Color.Transparent
        Me.LblIPServer.Name = "LblIPServer"
        '
        'TxtServer
        '
        resources.ApplyResources(Me.TxtServer, "TxtServer")
        Me.TxtServer.Name = "TxtServer"
        '
        'LblInfo
        '
        Me.LblInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInfo.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.LblInfo, "LblInfo")
        Me.LblInfo.Name = "LblInfo"
        '
        'ShapeContainer1
        '
        resources.ApplyResources(Me.ShapeContainer1, "ShapeContainer1")
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape1})
        Me.ShapeContainer1.TabStop = False
        '
        'frmSetting
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MyGroupPanel1)
        Me.Controls.Add(Me.MyGroupPanel2)
        Me.Controls.Add(Me.MyGroupPanel0)
        Me.Controls.Add(Me.MyGroupPanel3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmSetting"
        Me.Panel1.ResumeLayout(False)
        Me.MyGroupPanel1.ResumeLayout(False)
        Me.MyGroupPanel1.PerformLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MyGroupPanel2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.MyGroupPanel3.ResumeLayout(False)
        Me.MyGroupPanel_KlavZkr.ResumeLayout(False)
        Me.MyGroupPanel_KlavZkr.PerformLayout()
        CType(Me.DataGridKey, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MyGroupPanel0.ResumeLayout(False)
        Me.MyGroupPanel0.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OutlookBar1 As DalsaRio.OutlookStyleControls.OutlookBar
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LblInfo As System.Windows.Forms.Label
    Friend WithEvents MyGroupPanel0 As MyGroupPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents MyGroupPanel2 As MyGroupPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_Minimalizuj As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Zvednuti As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Obnov As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_ZobrBublinu As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_ZobrOznamOblast As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_ZobrNaListe As System.Windows.Forms.CheckBox
    Friend WithEvents ChkLogonAutoRun As System.Windows.Forms.CheckBox
    Friend WithEvents TxtPasswd As System.Windows.Forms.TextBox
    Friend WithEvents LblPasswd As System.Windows.Forms.Label
    Friend WithEvents TxtLogon As System.Windows.Forms.TextBox
    Friend WithEvents LblLogonName As System.Windows.Forms.Label
    Friend WithEvents ChkWindowsAuth As System.Windows.Forms.CheckBox
    Friend WithEvents TxtPort As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblIPServer As System.Windows.Forms.Label
    Friend WithEvents TxtServer As System.Windows.Forms.TextBox
    Friend WithEvents MyGroupPanel1 As MyGroupPanel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer3 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ChkVzdyNavrchu As System.Windows.Forms.CheckBox
    Friend WithEvents ChkHledejKont As System.Windows.Forms.CheckBox
    Friend WithEvents ChkHledejHist As System.Windows.Forms.CheckBox
    Friend WithEvents TxtPocetDni As System.Windows.Forms.TextBox
    Friend WithEvents TxtPocetZaznamu As System.Windows.Forms.TextBox
    Friend WithEvents RBOR As System.Windows.Forms.RadioButton
    Friend WithEvents RBAND As System.Windows.Forms.RadioButton
    Friend WithEvents LblPocetDni As System.Windows.Forms.Label
    Friend WithEvents LblPocZaznamu As System.Windows.Forms.Label
    Friend WithEvents ChkNezobrazovatDialogMazani As System.Windows.Forms.CheckBox
    Friend WithEvents ChkAutomMazani As System.Windows.Forms.CheckBox
    Friend WithEvents RectangleShape4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents MyGroupPanel3 As MyGroupPanel
    Friend WithEvents lblZkrVolby As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer4 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape5 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents DataGridKey As System.Windows.Forms.DataGridView
    Friend WithEvents MyGroupPanel_KlavZkr As MyGroupPanel
    Friend WithEvents LabelClipBoard As System.Windows.Forms.Label
    Friend WithEvents CheckBoxWIN As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxShift As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxCTRL As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxALT As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxKeyClipBoard As System.Windows.Forms.TextBox
    Friend WithEvents ChkSaveClipboard As System.Windows.Forms.CheckBox
    Friend WithEvents ListBox_Sort As System.Windows.Forms.ListBox
    Friend WithEvents But_Up As System.Windows.Forms.Button
    Friend WithEvents But_Down As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
End Class
