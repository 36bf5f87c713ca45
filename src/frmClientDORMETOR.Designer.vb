Partial Class frmClientDORMETOR
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ClientSock = New WinSockClient()
        Me.dt_Key = New System.Data.DataTable()
        Me.dt_Contacts = New System.Data.DataTable()
        Me.dt_History = New System.Data.DataTable()
        Me.dt_Call_Fronta = New System.Data.DataTable()
        Me.dt_Call_SA = New System.Data.DataTable()
        Me.dt_CallNA = New System.Data.DataTable()
        Me.bindingSource_CallNA = New System.Windows.Forms.BindingSource(Me.components)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClientDORMETOR))
        Me.OAplikaciToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SouborToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_ZmenitHeslo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Prihlasitse = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Odhlasitse = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Ukoncit = New System.Windows.Forms.ToolStripMenuItem()
        Me.HovorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_OdchoziHovor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_PrijmoutHovor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_OdmitnoutHovor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_OkamzitePredaniHovoru = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_PridrzetHovor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_ZpetKcekajicimuHovoru = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_PredatHovor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Stridani = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_Konference = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_VolaniZpet = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Zobrazit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_PovolitZakazat = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Display = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZáložkyVytáčeníToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StavovýŘádekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_ZobrazitTextNaZalozkach = New System.Windows.Forms.ToolStripMenuItem()
        Me.NastrojeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Call = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_CallHledej = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_AddVlastni = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_AddCentralni = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportovatKontaktyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_SmazatVlastniSeznam = New System.Windows.Forms.ToolStripMenuItem()
        Me.PřesměrováníHovorůToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NerušitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZtlumitMicrofonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HlasováSchránkaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OdeslatZprávuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NastaveníToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.JazykToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NápovědaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NápovědaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OAplikaciToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxDial = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBox_Filtr_TelefonniSeznam = New System.Windows.Forms.TextBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_Seznam_Vse = New System.Windows.Forms.Button()
        Me.ComboBox_VyberSkupiny = New System.Windows.Forms.ComboBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBox_Filtr_Historie = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBox_Historie = New System.Windows.Forms.ComboBox()
        Me.Button_History_Vse = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.DataGridView_CallNA = New System.Windows.Forms.DataGridView()
        Me.CheckedListBox_CallNa_Group = New System.Windows.Forms.CheckedListBox()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TimerNET = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel_Zakladni = New System.Windows.Forms.TableLayoutPanel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusTelefon = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusStavServer = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripDropDownButtonKdeJsem = New System.Windows.Forms.ToolStripDropDownButton()
        Me.DovolenáToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MimoFirmuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NepřítomenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PřítomenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnlineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Zobrazit_HiPath_CTI_klienta = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_TryPrijmoutHovor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_TryOdmitnoutHovor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1_Try_Ukoncit = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMenuS_TelSeznam = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PridatKontaktToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Centralni = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeřaditPodleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemTypuKontaktu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemPrihlaseni_Odhlaseni_kontaktu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemNazvuKontaktu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemSkupinaKontaktu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemSestupneVzestupne = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZobrazitTypyKontaktůToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemKontaktVlastni = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemKontaktCentralni = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemKontaktAD = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer_ISIS = New System.Windows.Forms.Timer(Me.components)
        Me.CMenuS_History = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_KopirujCislo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_HistoryVlastni = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_HistoryCentral = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemHistSeraditPodle = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemHistTypu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemHistTelCisla = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemHistNazvu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemHistDatumCas = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemHistDelky = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemHistSesVzes = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerNETTest = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_CMD = New System.Windows.Forms.Timer(Me.components)
        Me.MyButton_Cerveny = New DalsaRio.MyButton()
        Me.MyButton_Stredni = New DalsaRio.MyButton()
        Me.MyButton_Zeleny = New DalsaRio.MyButton()
        Me.UserDisplay = New DalsaRio.UserDisplay()
        Me.TemplateListBox1 = New DalsaRio.TemplateListBox()
        Me.Key0 = New DalsaRio.MyButton()
        Me.KeyHvezda = New DalsaRio.MyButton()
        Me.KeyBackspace = New DalsaRio.MyButton()
        Me.KeyKrizek = New DalsaRio.MyButton()
        Me.Key3 = New DalsaRio.MyButton()
        Me.Key1 = New DalsaRio.MyButton()
        Me.Key2 = New DalsaRio.MyButton()
        Me.Key4 = New DalsaRio.MyButton()
        Me.Key5 = New DalsaRio.MyButton()
        Me.Key6 = New DalsaRio.MyButton()
        Me.Key7 = New DalsaRio.MyButton()
        Me.Key8 = New DalsaRio.MyButton()
        Me.Key9 = New DalsaRio.MyButton()
        Me.TemplateListBox2 = New DalsaRio.TemplateListBox()
        Me.TemplateListBox3 = New DalsaRio.TemplateListBox()
        Me.TemplateListBox4 = New DalsaRio.TemplateListBox()
        Me.MenuStrip1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        CType(Me.DataGridView_CallNA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel_Zakladni.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.CMenuS_TelSeznam.SuspendLayout()
        Me.CMenuS_History.SuspendLayout()
        Me.SuspendLayout()
        '
        'OAplikaciToolStripMenuItem
        '
        Me.OAplikaciToolStripMenuItem.Name = "OAplikaciToolStripMenuItem"
        resources.ApplyResources(Me.OAplikaciToolStripMenuItem, "OAplikaciToolStripMenuItem")
        '
        'ShapeContainer1
        '
        resources.ApplyResources(Me.ShapeContainer1, "ShapeContainer1")
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape2})
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape2
        '
        resources.ApplyResources(Me.RectangleShape2, "RectangleShape2")
        Me.RectangleShape2.Name = ""
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SouborToolStripMenuItem, Me.HovorToolStripMenuItem, Me.ToolStripMenuItem_Zobrazit, Me.NastrojeToolStripMenuItem, Me.NápovědaToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'SouborToolStripMenuItem
        '
        Me.SouborToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_ZmenitHeslo, Me.ToolStripMenuItem_Prihlasitse, Me.ToolStripMenuItem_Odhlasitse, Me.ToolStripMenuItem_Ukoncit})
        Me.SouborToolStripMenuItem.Name = "SouborToolStripMenuItem"
        resources.ApplyResources(Me.SouborToolStripMenuItem, "SouborToolStripMenuItem")
        '
        'ToolStripMenuItem_ZmenitHeslo
        '
        Me.ToolStripMenuItem_ZmenitHeslo.Name = "ToolStripMenuItem_ZmenitHeslo"
        resources.ApplyResources(Me.ToolStripMenuItem_ZmenitHeslo, "ToolStripMenuItem_ZmenitHeslo")
        '
        'ToolStripMenuItem_Prihlasitse
        '
        Me.ToolStripMenuItem_Prihlasitse.Name = "ToolStripMenuItem_Prihlasitse"
        resources.ApplyResources(Me.ToolStripMenuItem_Prihlasitse, "ToolStripMenuItem_Prihlasitse")
        '
        'ToolStripMenuItem_Odhlasitse
        '
        Me.ToolStripMenuItem_Odhlasitse.Name = "ToolStripMenuItem_Odhlasitse"
        resources.ApplyResources(Me.ToolStripMenuItem_Odhlasitse, "ToolStripMenuItem_Odhlasitse")
        '
        'ToolStripMenuItem_Ukoncit
        '
        Me.ToolStripMenuItem_Ukoncit.Name = "ToolStripMenuItem_Ukoncit"
        resources.ApplyResources(Me.ToolStripMenuItem_Ukoncit, "ToolStripMenuItem_Ukoncit")
        '
        'HovorToolStripMenuItem
        '
        Me.HovorToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_OdchoziHovor, Me.ToolStripSeparator1, Me.ToolStripMenuItem_PrijmoutHovor, Me.ToolStripMenuItem_OdmitnoutHovor, Me.ToolStripMenuItem_OkamzitePredaniHovoru, Me.ToolStripSeparator2, Me.ToolStripMenuItem_PridrzetHovor, Me.ToolStripMenuItem_ZpetKcekajicimuHovoru, Me.ToolStripMenuItem_PredatHovor, Me.ToolStripMenuItem_Stridani, Me.ToolStripSeparator3, Me.ToolStripMenuItem_Konference, Me.ToolStripMenuItem_VolaniZpet})
        Me.HovorToolStripMenuItem.Name = "HovorToolStripMenuItem"
        resources.ApplyResources(Me.HovorToolStripMenuItem, "HovorToolStripMenuItem")
        '
        'ToolStripMenuItem_OdchoziHovor
        '
        Me.ToolStripMenuItem_OdchoziHovor.Name = "ToolStripMenuItem_OdchoziHovor"
        resources.ApplyResources(Me.ToolStripMenuItem_OdchoziHovor, "ToolStripMenuItem_OdchoziHovor")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'ToolStripMenuItem_PrijmoutHovor
        '
        resources.ApplyResources(Me.ToolStripMenuItem_PrijmoutHovor, "ToolStripMenuItem_PrijmoutHovor")
        Me.ToolStripMenuItem_PrijmoutHovor.Name = "ToolStripMenuItem_PrijmoutHovor"
        '
        'ToolStripMenuItem_OdmitnoutHovor
        '
        resources.ApplyResources(Me.ToolStripMenuItem_OdmitnoutHovor, "ToolStripMenuItem_OdmitnoutHovor")
        Me.ToolStripMenuItem_OdmitnoutHovor.Name = "ToolStripMenuItem_OdmitnoutHovor"
        '
        'ToolStripMenuItem_OkamzitePredaniHovoru
        '
        Me.ToolStripMenuItem_OkamzitePredaniHovoru.Name = "ToolStripMenuItem_OkamzitePredaniHovoru"
        resources.ApplyResources(Me.ToolStripMenuItem_OkamzitePredaniHovoru, "ToolStripMenuItem_OkamzitePredaniHovoru")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'ToolStripMenuItem_PridrzetHovor
        '
        Me.ToolStripMenuItem_PridrzetHovor.Name = "ToolStripMenuItem_PridrzetHovor"
        resources.ApplyResources(Me.ToolStripMenuItem_PridrzetHovor, "ToolStripMenuItem_PridrzetHovor")
        '
        'ToolStripMenuItem_ZpetKcekajicimuHovoru
        '
        Me.ToolStripMenuItem_ZpetKcekajicimuHovoru.Name = "ToolStripMenuItem_ZpetKcekajicimuHovoru"
        resources.ApplyResources(Me.ToolStripMenuItem_ZpetKcekajicimuHovoru, "ToolStripMenuItem_ZpetKcekajicimuHovoru")
        '
        'ToolStripMenuItem_PredatHovor
        '
        Me.ToolStripMenuItem_PredatHovor.Name = "ToolStripMenuItem_PredatHovor"
        resources.ApplyResources(Me.ToolStripMenuItem_PredatHovor, "ToolStripMenuItem_PredatHovor")
        '
        'ToolStripMenuItem_Stridani
        '
        Me.ToolStripMenuItem_Stridani.Name = "ToolStripMenuItem_Stridani"
        resources.ApplyResources(Me.ToolStripMenuItem_Stridani, "ToolStripMenuItem_Stridani")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'ToolStripMenuItem_Konference
        '
        resources.ApplyResources(Me.ToolStripMenuItem_Konference, "ToolStripMenuItem_Konference")
        Me.ToolStripMenuItem_Konference.Name = "ToolStripMenuItem_Konference"
        '
        'ToolStripMenuItem_VolaniZpet
        '
        Me.ToolStripMenuItem_VolaniZpet.Name = "ToolStripMenuItem_VolaniZpet"
        resources.ApplyResources(Me.ToolStripMenuItem_VolaniZpet, "ToolStripMenuItem_VolaniZpet")
        '
        'ToolStripMenuItem_Zobrazit
        '
        Me.ToolStripMenuItem_Zobrazit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_PovolitZakazat})
        Me.ToolStripMenuItem_Zobrazit.Name = "ToolStripMenuItem_Zobrazit"
        resources.ApplyResources(Me.ToolStripMenuItem_Zobrazit, "ToolStripMenuItem_Zobrazit")
        '
        'ToolStripMenuItem_PovolitZakazat
        '
        Me.ToolStripMenuItem_PovolitZakazat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Display, Me.ZáložkyVytáčeníToolStripMenuItem, Me.StavovýŘádekToolStripMenuItem, Me.ToolStripSeparator4, Me.ToolStripMenuItem_ZobrazitTextNaZalozkach})
        Me.ToolStripMenuItem_PovolitZakazat.Name = "ToolStripMenuItem_PovolitZakazat"
        resources.ApplyResources(Me.ToolStripMenuItem_PovolitZakazat, "ToolStripMenuItem_PovolitZakazat")
        '
        'ToolStripMenuItem_Display
        '
        Me.ToolStripMenuItem_Display.Checked = True
        Me.ToolStripMenuItem_Display.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem_Display.Name = "ToolStripMenuItem_Display"
        resources.ApplyResources(Me.ToolStripMenuItem_Display, "ToolStripMenuItem_Display")
        '
        'ZáložkyVytáčeníToolStripMenuItem
        '
        Me.ZáložkyVytáčeníToolStripMenuItem.Checked = True
        Me.ZáložkyVytáčeníToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ZáložkyVytáčeníToolStripMenuItem.Name = "ZáložkyVytáčeníToolStripMenuItem"
        resources.ApplyResources(Me.ZáložkyVytáčeníToolStripMenuItem, "ZáložkyVytáčeníToolStripMenuItem")
        '
        'StavovýŘádekToolStripMenuItem
        '
        Me.StavovýŘádekToolStripMenuItem.Checked = True
        Me.StavovýŘádekToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StavovýŘádekToolStripMenuItem.Name = "StavovýŘádekToolStripMenuItem"
        resources.ApplyResources(Me.StavovýŘádekToolStripMenuItem, "StavovýŘádekToolStripMenuItem")
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'ToolStripMenuItem_ZobrazitTextNaZalozkach
        '
        Me.ToolStripMenuItem_ZobrazitTextNaZalozkach.Checked = True
        Me.ToolStripMenuItem_ZobrazitTextNaZalozkach.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem_ZobrazitTextNaZalozkach.Name = "ToolStripMenuItem_ZobrazitTextNaZalozkach"
        resources.ApplyResources(Me.ToolStripMenuItem_ZobrazitTextNaZalozkach, "ToolStripMenuItem_ZobrazitTextNaZalozkach")
        '
        'NastrojeToolStripMenuItem
        '
        Me.NastrojeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Call, Me.ToolStripMenuItem_AddVlastni, Me.ToolStripMenuItem_AddCentralni, Me.ImportovatKontaktyToolStripMenuItem, Me.ToolStripMenuItem_SmazatVlastniSeznam, Me.PřesměrováníHovorůToolStripMenuItem, Me.NerušitToolStripMenuItem, Me.ZtlumitMicrofonToolStripMenuItem, Me.HlasováSchránkaToolStripMenuItem, Me.OdeslatZprávuToolStripMenuItem, Me.NastaveníToolStripMenuItem, Me.JazykToolStripMenuItem})
        Me.NastrojeToolStripMenuItem.Name = "NastrojeToolStripMenuItem"
        resources.ApplyResources(Me.NastrojeToolStripMenuItem, "NastrojeToolStripMenuItem")
        '
        'ToolStripMenuItem_Call
        '
        Me.ToolStripMenuItem_Call.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_CallHledej})
        Me.ToolStripMenuItem_Call.Name = "ToolStripMenuItem_Call"
        resources.ApplyResources(Me.ToolStripMenuItem_Call, "ToolStripMenuItem_Call")
        '
        'ToolStripMenuItem_CallHledej
        '
        Me.ToolStripMenuItem_CallHledej.Name = "ToolStripMenuItem_CallHledej"
        resources.ApplyResources(Me.ToolStripMenuItem_CallHledej, "ToolStripMenuItem_CallHledej")
        '
        'ToolStripMenuItem_AddVlastni
        '
        Me.ToolStripMenuItem_AddVlastni.Name = "ToolStripMenuItem_AddVlastni"
        resources.ApplyResources(Me.ToolStripMenuItem_AddVlastni, "ToolStripMenuItem_AddVlastni")
        '
        'ToolStripMenuItem_AddCentralni
        '
        Me.ToolStripMenuItem_AddCentralni.Name = "ToolStripMenuItem_AddCentralni"
        resources.ApplyResources(Me.ToolStripMenuItem_AddCentralni, "ToolStripMenuItem_AddCentralni")
        '
        'ImportovatKontaktyToolStripMenuItem
        '
        Me.ImportovatKontaktyToolStripMenuItem.Name = "ImportovatKontaktyToolStripMenuItem"
        resources.ApplyResources(Me.ImportovatKontaktyToolStripMenuItem, "ImportovatKontaktyToolStripMenuItem")
        '
        'ToolStripMenuItem_SmazatVlastniSeznam
        '
        Me.ToolStripMenuItem_SmazatVlastniSeznam.Name = "ToolStripMenuItem_SmazatVlastniSeznam"
        resources.ApplyResources(Me.ToolStripMenuItem_SmazatVlastniSeznam, "ToolStripMenuItem_SmazatVlastniSeznam")
        '
        'PřesměrováníHovorůToolStripMenuItem
        '
        Me.PřesměrováníHovorůToolStripMenuItem.Name = "PřesměrováníHovorůToolStripMenuItem"
        resources.ApplyResources(Me.PřesměrováníHovorůToolStripMenuItem, "PřesměrováníHovorůToolStripMenuItem")
        '
        'NerušitToolStripMenuItem
        '
        Me.NerušitToolStripMenuItem.Name = "NerušitToolStripMenuItem"
        resources.ApplyResources(Me.NerušitToolStripMenuItem, "NerušitToolStripMenuItem")
        '
        'ZtlumitMicrofonToolStripMenuItem
        '
        Me.ZtlumitMicrofonToolStripMenuItem.Name = "ZtlumitMicrofonToolStripMenuItem"
        resources.ApplyResources(Me.ZtlumitMicrofonToolStripMenuItem, "ZtlumitMicrofonToolStripMenuItem")
        '
        'HlasováSchránkaToolStripMenuItem
        '
        Me.HlasováSchránkaToolStripMenuItem.Name = "HlasováSchránkaToolStripMenuItem"
        resources.ApplyResources(Me.HlasováSchránkaToolStripMenuItem, "HlasováSchránkaToolStripMenuItem")
        '
        'OdeslatZprávuToolStripMenuItem
        '
        Me.OdeslatZprávuToolStripMenuItem.Name = "OdeslatZprávuToolStripMenuItem"
        resources.ApplyResources(Me.OdeslatZprávuToolStripMenuItem, "OdeslatZprávuToolStripMenuItem")
        '
        'NastaveníToolStripMenuItem
        '
        Me.NastaveníToolStripMenuItem.Name = "NastaveníToolStripMenuItem"
        resources.ApplyResources(Me.NastaveníToolStripMenuItem, "NastaveníToolStripMenuItem")
        '
        'JazykToolStripMenuItem
        '
        Me.JazykToolStripMenuItem.Name = "JazykToolStripMenuItem"
        resources.ApplyResources(Me.JazykToolStripMenuItem, "JazykToolStripMenuItem")
        '
        'NápovědaToolStripMenuItem
        '
        Me.NápovědaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NápovědaToolStripMenuItem1, Me.OAplikaciToolStripMenuItem1, Me.TestWindowToolStripMenuItem})
        Me.NápovědaToolStripMenuItem.Name = "NápovědaToolStripMenuItem"
        resources.ApplyResources(Me.NápovědaToolStripMenuItem, "NápovědaToolStripMenuItem")
        '
        'NápovědaToolStripMenuItem1
        '
        Me.NápovědaToolStripMenuItem1.Name = "NápovědaToolStripMenuItem1"
        resources.ApplyResources(Me.NápovědaToolStripMenuItem1, "NápovědaToolStripMenuItem1")
        '
        'OAplikaciToolStripMenuItem1
        '
        Me.OAplikaciToolStripMenuItem1.Name = "OAplikaciToolStripMenuItem1"
        resources.ApplyResources(Me.OAplikaciToolStripMenuItem1, "OAplikaciToolStripMenuItem1")
        '
        'TestWindowToolStripMenuItem
        '
        Me.TestWindowToolStripMenuItem.Name = "TestWindowToolStripMenuItem"
        resources.ApplyResources(Me.TestWindowToolStripMenuItem, "TestWindowToolStripMenuItem")
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "telefon2.gif")
        Me.ImageList1.Images.SetKeyName(1, "telefon.jpg")
        Me.ImageList1.Images.SetKeyName(2, "telefon2.gif")
        Me.ImageList1.Images.SetKeyName(3, "telefon4.gif")
        Me.ImageList1.Images.SetKeyName(4, "Telefon5.jpg")
        Me.ImageList1.Images.SetKeyName(5, "telefon.gif")
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 3000
        Me.ToolTip1.InitialDelay = 0
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 500
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel10)
        Me.TabPage2.ForeColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel10
        '
        resources.ApplyResources(Me.TableLayoutPanel10, "TableLayoutPanel10")
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel1, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.TextBoxDial, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Key0, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.KeyHvezda, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.KeyBackspace, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.KeyKrizek, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Key3, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Key1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Key2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Key4, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Key5, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Key6, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Key7, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Key8, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Key9, 2, 2)
        Me.TableLayoutPanel1.ForeColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'TextBoxDial
        '
        resources.ApplyResources(Me.TextBoxDial, "TextBoxDial")
        Me.TextBoxDial.Name = "TextBoxDial"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Name = "Label2"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.ImageList = Me.ImageList1
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage1.ForeColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.TemplateListBox1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel6, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel8, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.TextBox_Filtr_TelefonniSeznam, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.PictureBox2, 0, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'TextBox_Filtr_TelefonniSeznam
        '
        resources.ApplyResources(Me.TextBox_Filtr_TelefonniSeznam, "TextBox_Filtr_TelefonniSeznam")
        Me.TextBox_Filtr_TelefonniSeznam.Name = "TextBox_Filtr_TelefonniSeznam"
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'TableLayoutPanel8
        '
        resources.ApplyResources(Me.TableLayoutPanel8, "TableLayoutPanel8")
        Me.TableLayoutPanel8.Controls.Add(Me.Button_Seznam_Vse, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.ComboBox_VyberSkupiny, 0, 0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        '
        'Button_Seznam_Vse
        '
        resources.ApplyResources(Me.Button_Seznam_Vse, "Button_Seznam_Vse")
        Me.Button_Seznam_Vse.Name = "Button_Seznam_Vse"
        Me.Button_Seznam_Vse.UseVisualStyleBackColor = True
        '
        'ComboBox_VyberSkupiny
        '
        resources.ApplyResources(Me.ComboBox_VyberSkupiny, "ComboBox_VyberSkupiny")
        Me.ComboBox_VyberSkupiny.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_VyberSkupiny.FormattingEnabled = True
        Me.ComboBox_VyberSkupiny.Name = "ComboBox_VyberSkupiny"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPage3.ForeColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.TemplateListBox2, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel5, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel7, 0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.TextBox_Filtr_Historie, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'TextBox_Filtr_Historie
        '
        resources.ApplyResources(Me.TextBox_Filtr_Historie, "TextBox_Filtr_Historie")
        Me.TextBox_Filtr_Historie.Name = "TextBox_Filtr_Historie"
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.ComboBox_Historie, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Button_History_Vse, 1, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'ComboBox_Historie
        '
        resources.ApplyResources(Me.ComboBox_Historie, "ComboBox_Historie")
        Me.ComboBox_Historie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Historie.FormattingEnabled = True
        Me.ComboBox_Historie.Name = "ComboBox_Historie"
        '
        'Button_History_Vse
        '
        resources.ApplyResources(Me.Button_History_Vse, "Button_History_Vse")
        Me.Button_History_Vse.Name = "Button_History_Vse"
        Me.Button_History_Vse.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel9)
        Me.TabPage4.ForeColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel9
        '
        resources.ApplyResources(Me.TableLayoutPanel9, "TableLayoutPanel9")
        Me.TableLayoutPanel9.Controls.Add(Me.Label1, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.TemplateListBox3, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.TemplateListBox4, 1, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Name = "Label1"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Name = "Label3"
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.Transparent
        Me.TabPage5.Controls.Add(Me.TableLayoutPanel11)
        Me.TabPage5.ForeColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel11
        '
        resources.ApplyResources(Me.TableLayoutPanel11, "TableLayoutPanel11")
        Me.TableLayoutPanel11.Controls.Add(Me.DataGridView_CallNA, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.CheckedListBox_CallNa_Group, 0, 0)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        '
        'DataGridView_CallNA
        '
        Me.DataGridView_CallNA.AllowUserToAddRows = False
        Me.DataGridView_CallNA.AllowUserToDeleteRows = False
        Me.DataGridView_CallNA.AllowUserToOrderColumns = True
        Me.DataGridView_CallNA.AllowUserToResizeRows = False
        Me.DataGridView_CallNA.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_CallNA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.DataGridView_CallNA, "DataGridView_CallNA")
        Me.DataGridView_CallNA.Name = "DataGridView_CallNA"
        Me.DataGridView_CallNA.ReadOnly = True
        Me.DataGridView_CallNA.RowHeadersVisible = False
        Me.DataGridView_CallNA.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView_CallNA.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.SystemColors.Control
        Me.DataGridView_CallNA.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.SystemColors.ControlText
        '
        'CheckedListBox_CallNa_Group
        '
        Me.CheckedListBox_CallNa_Group.CheckOnClick = True
        resources.ApplyResources(Me.CheckedListBox_CallNa_Group, "CheckedListBox_CallNa_Group")
        Me.CheckedListBox_CallNa_Group.FormattingEnabled = True
        Me.CheckedListBox_CallNa_Group.MultiColumn = True
        Me.CheckedListBox_CallNa_Group.Name = "CheckedListBox_CallNa_Group"
        Me.CheckedListBox_CallNa_Group.Sorted = True
        '
        'ToolTip2
        '
        Me.ToolTip2.AutoPopDelay = 5000
        Me.ToolTip2.InitialDelay = 250
        Me.ToolTip2.ReshowDelay = 100
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.MyButton_Cerveny, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.MyButton_Stredni, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.MyButton_Zeleny, 1, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'TimerNET
        '
        Me.TimerNET.Interval = 10
        '
        'TableLayoutPanel_Zakladni
        '
        resources.ApplyResources(Me.TableLayoutPanel_Zakladni, "TableLayoutPanel_Zakladni")
        Me.TableLayoutPanel_Zakladni.Controls.Add(Me.TableLayoutPanel3, 0, 1)
        Me.TableLayoutPanel_Zakladni.Controls.Add(Me.UserDisplay, 0, 0)
        Me.TableLayoutPanel_Zakladni.Controls.Add(Me.TabControl1, 0, 1)
        Me.TableLayoutPanel_Zakladni.Controls.Add(Me.StatusStrip1, 0, 3)
        Me.TableLayoutPanel_Zakladni.ForeColor = System.Drawing.Color.Black
        Me.TableLayoutPanel_Zakladni.Name = "TableLayoutPanel_Zakladni"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusTelefon, Me.ToolStripStatusStavServer, Me.ToolStripStatusLabel2, Me.ToolStripDropDownButtonKdeJsem})
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'ToolStripStatusTelefon
        '
        Me.ToolStripStatusTelefon.BorderStyle = System.Windows.Forms.Border3DStyle.Bump
        Me.ToolStripStatusTelefon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripStatusTelefon.Name = "ToolStripStatusTelefon"
        resources.ApplyResources(Me.ToolStripStatusTelefon, "ToolStripStatusTelefon")
        '
        'ToolStripStatusStavServer
        '
        resources.ApplyResources(Me.ToolStripStatusStavServer, "ToolStripStatusStavServer")
        Me.ToolStripStatusStavServer.Name = "ToolStripStatusStavServer"
        Me.ToolStripStatusStavServer.Spring = True
        Me.ToolStripStatusStavServer.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'ToolStripStatusLabel2
        '
        resources.ApplyResources(Me.ToolStripStatusLabel2, "ToolStripStatusLabel2")
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        '
        'ToolStripDropDownButtonKdeJsem
        '
        Me.ToolStripDropDownButtonKdeJsem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DovolenáToolStripMenuItem, Me.MimoFirmuToolStripMenuItem, Me.NepřítomenToolStripMenuItem, Me.PřítomenToolStripMenuItem, Me.OnlineToolStripMenuItem})
        resources.ApplyResources(Me.ToolStripDropDownButtonKdeJsem, "ToolStripDropDownButtonKdeJsem")
        Me.ToolStripDropDownButtonKdeJsem.Name = "ToolStripDropDownButtonKdeJsem"
        Me.ToolStripDropDownButtonKdeJsem.Tag = ""
        '
        'DovolenáToolStripMenuItem
        '
        resources.ApplyResources(Me.DovolenáToolStripMenuItem, "DovolenáToolStripMenuItem")
        Me.DovolenáToolStripMenuItem.Name = "DovolenáToolStripMenuItem"
        '
        'MimoFirmuToolStripMenuItem
        '
        resources.ApplyResources(Me.MimoFirmuToolStripMenuItem, "MimoFirmuToolStripMenuItem")
        Me.MimoFirmuToolStripMenuItem.Name = "MimoFirmuToolStripMenuItem"
        '
        'NepřítomenToolStripMenuItem
        '
        resources.ApplyResources(Me.NepřítomenToolStripMenuItem, "NepřítomenToolStripMenuItem")
        Me.NepřítomenToolStripMenuItem.Name = "NepřítomenToolStripMenuItem"
        '
        'PřítomenToolStripMenuItem
        '
        resources.ApplyResources(Me.PřítomenToolStripMenuItem, "PřítomenToolStripMenuItem")
        Me.PřítomenToolStripMenuItem.Name = "PřítomenToolStripMenuItem"
        '
        'OnlineToolStripMenuItem
        '
        resources.ApplyResources(Me.OnlineToolStripMenuItem, "OnlineToolStripMenuItem")
        Me.OnlineToolStripMenuItem.Name = "OnlineToolStripMenuItem"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        resources.ApplyResources(Me.NotifyIcon1, "NotifyIcon1")
        Me.NotifyIcon1.Tag = ""
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Zobrazit_HiPath_CTI_klienta, Me.ToolStripMenuItem_TryPrijmoutHovor, Me.ToolStripMenuItem_TryOdmitnoutHovor, Me.ToolStripMenuItem1_Try_Ukoncit})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'ToolStripMenuItem_Zobrazit_HiPath_CTI_klienta
        '
        Me.ToolStripMenuItem_Zobrazit_HiPath_CTI_klienta.Name = "ToolStripMenuItem_Zobrazit_HiPath_CTI_klienta"
        resources.ApplyResources(Me.ToolStripMenuItem_Zobrazit_HiPath_CTI_klienta, "ToolStripMenuItem_Zobrazit_HiPath_CTI_klienta")
        '
        'ToolStripMenuItem_TryPrijmoutHovor
        '
        resources.ApplyResources(Me.ToolStripMenuItem_TryPrijmoutHovor, "ToolStripMenuItem_TryPrijmoutHovor")
        Me.ToolStripMenuItem_TryPrijmoutHovor.Name = "ToolStripMenuItem_TryPrijmoutHovor"
        '
        'ToolStripMenuItem_TryOdmitnoutHovor
        '
        resources.ApplyResources(Me.ToolStripMenuItem_TryOdmitnoutHovor, "ToolStripMenuItem_TryOdmitnoutHovor")
        Me.ToolStripMenuItem_TryOdmitnoutHovor.Name = "ToolStripMenuItem_TryOdmitnoutHovor"
        '
        'ToolStripMenuItem1_Try_Ukoncit
        '
        Me.ToolStripMenuItem1_Try_Ukoncit.Name = "ToolStripMenuItem1_Try_Ukoncit"
        resources.ApplyResources(Me.ToolStripMenuItem1_Try_Ukoncit, "ToolStripMenuItem1_Try_Ukoncit")
        '
        'CMenuS_TelSeznam
        '
        Me.CMenuS_TelSeznam.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PridatKontaktToolStripMenuItem, Me.ToolStripMenuItem_Centralni, Me.DeleteToolStripMenuItem, Me.SeřaditPodleToolStripMenuItem, Me.ZobrazitTypyKontaktůToolStripMenuItem})
        Me.CMenuS_TelSeznam.Name = "ContextMenuStrip_Polozka"
        resources.ApplyResources(Me.CMenuS_TelSeznam, "CMenuS_TelSeznam")
        '
        'PridatKontaktToolStripMenuItem
        '
        Me.PridatKontaktToolStripMenuItem.Name = "PridatKontaktToolStripMenuItem"
        resources.ApplyResources(Me.PridatKontaktToolStripMenuItem, "PridatKontaktToolStripMenuItem")
        '
        'ToolStripMenuItem_Centralni
        '
        Me.ToolStripMenuItem_Centralni.Name = "ToolStripMenuItem_Centralni"
        resources.ApplyResources(Me.ToolStripMenuItem_Centralni, "ToolStripMenuItem_Centralni")
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        resources.ApplyResources(Me.DeleteToolStripMenuItem, "DeleteToolStripMenuItem")
        '
        'SeřaditPodleToolStripMenuItem
        '
        Me.SeřaditPodleToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemTypuKontaktu, Me.ToolStripMenuItemPrihlaseni_Odhlaseni_kontaktu, Me.ToolStripMenuItemNazvuKontaktu, Me.ToolStripMenuItemSkupinaKontaktu, Me.ToolStripMenuItemSestupneVzestupne})
        Me.SeřaditPodleToolStripMenuItem.Name = "SeřaditPodleToolStripMenuItem"
        resources.ApplyResources(Me.SeřaditPodleToolStripMenuItem, "SeřaditPodleToolStripMenuItem")
        '
        'ToolStripMenuItemTypuKontaktu
        '
        Me.ToolStripMenuItemTypuKontaktu.Name = "ToolStripMenuItemTypuKontaktu"
        resources.ApplyResources(Me.ToolStripMenuItemTypuKontaktu, "ToolStripMenuItemTypuKontaktu")
        '
        'ToolStripMenuItemPrihlaseni_Odhlaseni_kontaktu
        '
        Me.ToolStripMenuItemPrihlaseni_Odhlaseni_kontaktu.Name = "ToolStripMenuItemPrihlaseni_Odhlaseni_kontaktu"
        resources.ApplyResources(Me.ToolStripMenuItemPrihlaseni_Odhlaseni_kontaktu, "ToolStripMenuItemPrihlaseni_Odhlaseni_kontaktu")
        '
        'ToolStripMenuItemNazvuKontaktu
        '
        Me.ToolStripMenuItemNazvuKontaktu.Name = "ToolStripMenuItemNazvuKontaktu"
        resources.ApplyResources(Me.ToolStripMenuItemNazvuKontaktu, "ToolStripMenuItemNazvuKontaktu")
        '
        'ToolStripMenuItemSkupinaKontaktu
        '
        Me.ToolStripMenuItemSkupinaKontaktu.Name = "ToolStripMenuItemSkupinaKontaktu"
        resources.ApplyResources(Me.ToolStripMenuItemSkupinaKontaktu, "ToolStripMenuItemSkupinaKontaktu")
        '
        'ToolStripMenuItemSestupneVzestupne
        '
        Me.ToolStripMenuItemSestupneVzestupne.Name = "ToolStripMenuItemSestupneVzestupne"
        resources.ApplyResources(Me.ToolStripMenuItemSestupneVzestupne, "ToolStripMenuItemSestupneVzestupne")
        '
        'ZobrazitTypyKontaktůToolStripMenuItem
        '
        Me.ZobrazitTypyKontaktůToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemKontaktVlastni, Me.ToolStripMenuItemKontaktCentralni, Me.ToolStripMenuItemKontaktAD})
        Me.ZobrazitTypyKontaktůToolStripMenuItem.Name = "ZobrazitTypyKontaktůToolStripMenuItem"
        resources.ApplyResources(Me.ZobrazitTypyKontaktůToolStripMenuItem, "ZobrazitTypyKontaktůToolStripMenuItem")
        '
        'ToolStripMenuItemKontaktVlastni
        '
        Me.ToolStripMenuItemKontaktVlastni.Checked = True
        Me.ToolStripMenuItemKontaktVlastni.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItemKontaktVlastni.Name = "ToolStripMenuItemKontaktVlastni"
        resources.ApplyResources(Me.ToolStripMenuItemKontaktVlastni, "ToolStripMenuItemKontaktVlastni")
        '
        'ToolStripMenuItemKontaktCentralni
        '
        Me.ToolStripMenuItemKontaktCentralni.Checked = True
        Me.ToolStripMenuItemKontaktCentralni.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItemKontaktCentralni.Name = "ToolStripMenuItemKontaktCentralni"
        resources.ApplyResources(Me.ToolStripMenuItemKontaktCentralni, "ToolStripMenuItemKontaktCentralni")
        '
        'ToolStripMenuItemKontaktAD
        '
        Me.ToolStripMenuItemKontaktAD.Checked = True
        Me.ToolStripMenuItemKontaktAD.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItemKontaktAD.Name = "ToolStripMenuItemKontaktAD"
        resources.ApplyResources(Me.ToolStripMenuItemKontaktAD, "ToolStripMenuItemKontaktAD")
        '
        'Timer_ISIS
        '
        Me.Timer_ISIS.Interval = 1000
        '
        'CMenuS_History
        '
        Me.CMenuS_History.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_KopirujCislo, Me.ToolStripMenuItem_HistoryVlastni, Me.ToolStripMenuItem_HistoryCentral, Me.ToolStripMenuItemHistSeraditPodle})
        Me.CMenuS_History.Name = "CMenuS_History"
        resources.ApplyResources(Me.CMenuS_History, "CMenuS_History")
        '
        'ToolStripMenuItem_KopirujCislo
        '
        Me.ToolStripMenuItem_KopirujCislo.Name = "ToolStripMenuItem_KopirujCislo"
        resources.ApplyResources(Me.ToolStripMenuItem_KopirujCislo, "ToolStripMenuItem_KopirujCislo")
        '
        'ToolStripMenuItem_HistoryVlastni
        '
        Me.ToolStripMenuItem_HistoryVlastni.Name = "ToolStripMenuItem_HistoryVlastni"
        resources.ApplyResources(Me.ToolStripMenuItem_HistoryVlastni, "ToolStripMenuItem_HistoryVlastni")
        '
        'ToolStripMenuItem_HistoryCentral
        '
        Me.ToolStripMenuItem_HistoryCentral.Name = "ToolStripMenuItem_HistoryCentral"
        resources.ApplyResources(Me.ToolStripMenuItem_HistoryCentral, "ToolStripMenuItem_HistoryCentral")
        '
        'ToolStripMenuItemHistSeraditPodle
        '
        Me.ToolStripMenuItemHistSeraditPodle.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemHistTypu, Me.ToolStripMenuItemHistTelCisla, Me.ToolStripMenuItemHistNazvu, Me.ToolStripMenuItemHistDatumCas, Me.ToolStripMenuItemHistDelky, Me.ToolStripMenuItemHistSesVzes})
        Me.ToolStripMenuItemHistSeraditPodle.Name = "ToolStripMenuItemHistSeraditPodle"
        resources.ApplyResources(Me.ToolStripMenuItemHistSeraditPodle, "ToolStripMenuItemHistSeraditPodle")
        '
        'ToolStripMenuItemHistTypu
        '
        Me.ToolStripMenuItemHistTypu.Name = "ToolStripMenuItemHistTypu"
        resources.ApplyResources(Me.ToolStripMenuItemHistTypu, "ToolStripMenuItemHistTypu")
        '
        'ToolStripMenuItemHistTelCisla
        '
        Me.ToolStripMenuItemHistTelCisla.Name = "ToolStripMenuItemHistTelCisla"
        resources.ApplyResources(Me.ToolStripMenuItemHistTelCisla, "ToolStripMenuItemHistTelCisla")
        '
        'ToolStripMenuItemHistNazvu
        '
        Me.ToolStripMenuItemHistNazvu.Name = "ToolStripMenuItemHistNazvu"
        resources.ApplyResources(Me.ToolStripMenuItemHistNazvu, "ToolStripMenuItemHistNazvu")
        '
        'ToolStripMenuItemHistDatumCas
        '
        Me.ToolStripMenuItemHistDatumCas.Name = "ToolStripMenuItemHistDatumCas"
        resources.ApplyResources(Me.ToolStripMenuItemHistDatumCas, "ToolStripMenuItemHistDatumCas")
        '
        'ToolStripMenuItemHistDelky
        '
        Me.ToolStripMenuItemHistDelky.Name = "ToolStripMenuItemHistDelky"
        resources.ApplyResources(Me.ToolStripMenuItemHistDelky, "ToolStripMenuItemHistDelky")
        '
        'ToolStripMenuItemHistSesVzes
        '
        Me.ToolStripMenuItemHistSesVzes.Name = "ToolStripMenuItemHistSesVzes"
        resources.ApplyResources(Me.ToolStripMenuItemHistSesVzes, "ToolStripMenuItemHistSesVzes")
        '
        'TimerNETTest
        '
        Me.TimerNETTest.Interval = 5000
        '
        'Timer_CMD
        '
        Me.Timer_CMD.Enabled = True
        Me.Timer_CMD.Interval = 1000
        '
        'MyButton_Cerveny
        '
        resources.ApplyResources(Me.MyButton_Cerveny, "MyButton_Cerveny")
        Me.MyButton_Cerveny.Name = "MyButton_Cerveny"
        Me.MyButton_Cerveny.ToolTipText = ""
        Me.MyButton_Cerveny.UseVisualStyleBackColor = True
        '
        'MyButton_Stredni
        '
        resources.ApplyResources(Me.MyButton_Stredni, "MyButton_Stredni")
        Me.MyButton_Stredni.Name = "MyButton_Stredni"
        Me.MyButton_Stredni.ToolTipText = Nothing
        Me.MyButton_Stredni.UseVisualStyleBackColor = True
        '
        'MyButton_Zeleny
        '
        resources.ApplyResources(Me.MyButton_Zeleny, "MyButton_Zeleny")
        Me.MyButton_Zeleny.Name = "MyButton_Zeleny"
        Me.MyButton_Zeleny.ToolTipText = Nothing
        Me.MyButton_Zeleny.UseVisualStyleBackColor = True
        '
        'UserDisplay
        '
        Me.UserDisplay.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.UserDisplay, "UserDisplay")
        Me.UserDisplay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UserDisplay.Name = "UserDisplay"
        '
        'TemplateListBox1
        '
        Me.TemplateListBox1.BindingMode = DalsaRio.TemplateListBox.BindingModeType.AutoAndCustom
        resources.ApplyResources(Me.TemplateListBox1, "TemplateListBox1")
        Me.TemplateListBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.TemplateListBox1.FormattingEnabled = True
        Me.TemplateListBox1.ItemExpandable = False
        Me.TemplateListBox1.ItemExpanded = True
        Me.TemplateListBox1.Name = "TemplateListBox1"
        Me.TemplateListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.TemplateListBox1.TemplateItemName = "UserPolozka"
        Me.TemplateListBox1.TooltipCtrl = Me.ToolTip1
        '
        'Key0
        '
        resources.ApplyResources(Me.Key0, "Key0")
        Me.Key0.BackColor = System.Drawing.SystemColors.Control
        Me.Key0.Name = "Key0"
        Me.Key0.ToolTipText = Nothing
        Me.Key0.UseVisualStyleBackColor = False
        '
        'KeyHvezda
        '
        resources.ApplyResources(Me.KeyHvezda, "KeyHvezda")
        Me.KeyHvezda.BackColor = System.Drawing.SystemColors.Control
        Me.KeyHvezda.Name = "KeyHvezda"
        Me.KeyHvezda.ToolTipText = Nothing
        Me.KeyHvezda.UseVisualStyleBackColor = False
        '
        'KeyBackspace
        '
        resources.ApplyResources(Me.KeyBackspace, "KeyBackspace")
        Me.KeyBackspace.BackColor = System.Drawing.SystemColors.Control
        Me.KeyBackspace.Name = "KeyBackspace"
        Me.KeyBackspace.ToolTipText = Nothing
        Me.KeyBackspace.UseVisualStyleBackColor = False
        '
        'KeyKrizek
        '
        resources.ApplyResources(Me.KeyKrizek, "KeyKrizek")
        Me.KeyKrizek.BackColor = System.Drawing.SystemColors.Control
        Me.KeyKrizek.Name = "KeyKrizek"
        Me.KeyKrizek.ToolTipText = Nothing
        Me.KeyKrizek.UseVisualStyleBackColor = False
        '
        'Key3
        '
        resources.ApplyResources(Me.Key3, "Key3")
        Me.Key3.BackColor = System.Drawing.SystemColors.Control
        Me.Key3.Name = "Key3"
        Me.Key3.ToolTipText = Nothing
        Me.Key3.UseVisualStyleBackColor = False
        '
        'Key1
        '
        resources.ApplyResources(Me.Key1, "Key1")
        Me.Key1.BackColor = System.Drawing.SystemColors.Control
        Me.Key1.Name = "Key1"
        Me.Key1.ToolTipText = Nothing
        Me.Key1.UseVisualStyleBackColor = False
        '
        'Key2
        '
        resources.ApplyResources(Me.Key2, "Key2")
        Me.Key2.BackColor = System.Drawing.SystemColors.Control
        Me.Key2.Name = "Key2"
        Me.Key2.ToolTipText = Nothing
        Me.Key2.UseVisualStyleBackColor = False
        '
        'Key4
        '
        resources.ApplyResources(Me.Key4, "Key4")
        Me.Key4.BackColor = System.Drawing.SystemColors.Control
        Me.Key4.Name = "Key4"
        Me.Key4.ToolTipText = Nothing
        Me.Key4.UseVisualStyleBackColor = False
        '
        'Key5
        '
        resources.ApplyResources(Me.Key5, "Key5")
        Me.Key5.BackColor = System.Drawing.SystemColors.Control
        Me.Key5.Name = "Key5"
        Me.Key5.ToolTipText = Nothing
        Me.Key5.UseVisualStyleBackColor = False
        '
        'Key6
        '
        resources.ApplyResources(Me.Key6, "Key6")
        Me.Key6.BackColor = System.Drawing.SystemColors.Control
        Me.Key6.Name = "Key6"
        Me.Key6.ToolTipText = Nothing
        Me.Key6.UseVisualStyleBackColor = False
        '
        'Key7
        '
        resources.ApplyResources(Me.Key7, "Key7")
        Me.Key7.BackColor = System.Drawing.SystemColors.Control
        Me.Key7.Name = "Key7"
        Me.Key7.ToolTipText = Nothing
        Me.Key7.UseVisualStyleBackColor = False
        '
        'Key8
        '
        resources.ApplyResources(Me.Key8, "Key8")
        Me.Key8.BackColor = System.Drawing.SystemColors.Control
        Me.Key8.Name = "Key8"
        Me.Key8.ToolTipText = Nothing
        Me.Key8.UseVisualStyleBackColor = False
        '
        'Key9
        '
        resources.ApplyResources(Me.Key9, "Key9")
        Me.Key9.BackColor = System.Drawing.SystemColors.Control
        Me.Key9.Name = "Key9"
        Me.Key9.ToolTipText = Nothing
        Me.Key9.UseVisualStyleBackColor = False
        '
        'TemplateListBox2
        '
        Me.TemplateListBox2.BindingMode = DalsaRio.TemplateListBox.BindingModeType.Automatic
        resources.ApplyResources(Me.TemplateListBox2, "TemplateListBox2")
        Me.TemplateListBox2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.TemplateListBox2.FormattingEnabled = True
        Me.TemplateListBox2.ItemExpandable = False
        Me.TemplateListBox2.ItemExpanded = True
        Me.TemplateListBox2.Name = "TemplateListBox2"
        Me.TemplateListBox2.TemplateItemName = "HistoryPolozka"
        Me.TemplateListBox2.TooltipCtrl = Nothing
        '
        'TemplateListBox3
        '
        Me.TemplateListBox3.BindingMode = DalsaRio.TemplateListBox.BindingModeType.Automatic
        resources.ApplyResources(Me.TemplateListBox3, "TemplateListBox3")
        Me.TemplateListBox3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.TemplateListBox3.FormattingEnabled = True
        Me.TemplateListBox3.ItemExpandable = True
        Me.TemplateListBox3.ItemExpanded = False
        Me.TemplateListBox3.Name = "TemplateListBox3"
        Me.TemplateListBox3.TemplateItemName = ""
        Me.TemplateListBox3.TooltipCtrl = Nothing
        '
        'TemplateListBox4
        '
        Me.TemplateListBox4.BindingMode = DalsaRio.TemplateListBox.BindingModeType.Automatic
        resources.ApplyResources(Me.TemplateListBox4, "TemplateListBox4")
        Me.TemplateListBox4.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.TemplateListBox4.FormattingEnabled = True
        Me.TemplateListBox4.ItemExpandable = True
        Me.TemplateListBox4.ItemExpanded = False
        Me.TemplateListBox4.Name = "TemplateListBox4"
        Me.TemplateListBox4.TemplateItemName = ""
        Me.TemplateListBox4.TooltipCtrl = Nothing
        '
        'frmClientDORMETOR
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel_Zakladni)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Black
        Me.HelpButton = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmClientDORMETOR"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        CType(Me.DataGridView_CallNA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel_Zakladni.ResumeLayout(False)
        Me.TableLayoutPanel_Zakladni.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.CMenuS_TelSeznam.ResumeLayout(False)
        Me.CMenuS_History.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
