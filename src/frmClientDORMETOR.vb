' Declares, as one part of a designer-generated partial form class, the controls, non-visual
' components and state fields that the form's other parts use. Most controls are declared
' WithEvents, so handlers elsewhere in the class attach to them through Handles clauses, and those
' handlers follow the field when a new instance is assigned to it. Alongside the controls sit
' in-memory DataTable and DataView fields, a socket client field, and plain fields holding filter
' and sort state. RegisterHotKey and UnregisterHotKey are User32 calls that bind and release a
' system-wide key combination for a window handle; a registration is released by passing the same
' handle and id. None of these fields gets a value in this part, so each starts as Nothing, False
' or 0 until other code of the class sets it.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmClientDORMETOR
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Key1 to Key9, KeyBackspace and KeyKrizek are all DalsaRio.MyButton fields declared
    ''' WithEvents, so one handler can list several of them in a single Handles clause and tell them
    ''' apart through its sender argument.
    ''' </summary>
    Friend WithEvents KeyBackspace As DalsaRio.MyButton
    Friend WithEvents KeyKrizek As DalsaRio.MyButton
    Friend WithEvents Key3 As DalsaRio.MyButton
    Friend WithEvents Key1 As DalsaRio.MyButton
    Friend WithEvents Key2 As DalsaRio.MyButton
    Friend WithEvents Key4 As DalsaRio.MyButton
    Friend WithEvents Key5 As DalsaRio.MyButton
    Friend WithEvents Key6 As DalsaRio.MyButton
    Friend WithEvents Key7 As DalsaRio.MyButton
    Friend WithEvents Key8 As DalsaRio.MyButton
    Friend WithEvents Key9 As DalsaRio.MyButton
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TemplateListBox2 As DalsaRio.TemplateListBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TextBox_Filtr_Historie As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox_Historie As System.Windows.Forms.ComboBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusTelefon As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusStavServer As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripDropDownButtonKdeJsem As System.Windows.Forms.ToolStripDropDownButton
    ''' <summary>
    ''' These four menu items are ordinary ToolStripMenuItem fields; they appear under
    ''' ToolStripDropDownButtonKdeJsem only once they are added to its DropDownItems collection.
    ''' </summary>
    Friend WithEvents DovolenáToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MimoFirmuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NepřítomenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PřítomenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A NotifyIcon shows nothing until its Icon is set and Visible is True, and it should be
    ''' hidden or disposed when the form closes, otherwise its icon can linger in the notification
    ''' area until the pointer passes over it.
    ''' </summary>
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_TryPrijmoutHovor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_TryOdmitnoutHovor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1_Try_Ukoncit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnlineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents MyButton_Zeleny As DalsaRio.MyButton
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_History_Vse As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStripMenuItem_Display As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button_Seznam_Vse As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem_VolaniZpet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMenuS_TelSeznam As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PridatKontaktToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Centralni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_AddCentralni As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Timer_ISIS, TimerNETTest and Timer_CMD are Windows Forms timers, so Tick runs on the UI
    ''' thread through the message loop; handlers may touch controls directly, but a long handler
    ''' freezes the form, and later ticks wait rather than overlapping.
    ''' </summary>
    Friend WithEvents Timer_ISIS As System.Windows.Forms.Timer
    Friend WithEvents ToolStripMenuItem_Call As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_CallHledej As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Zobrazit_HiPath_CTI_klienta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TemplateListBox4 As DalsaRio.TemplateListBox
    Friend WithEvents TemplateListBox3 As DalsaRio.TemplateListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TextBoxDial As System.Windows.Forms.TextBox
    Friend WithEvents CMenuS_History As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_HistoryVlastni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_HistoryCentral As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SeřaditPodleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemTypuKontaktu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemNazvuKontaktu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemSestupneVzestupne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemSkupinaKontaktu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZobrazitTypyKontaktůToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemKontaktVlastni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemKontaktCentralni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_SmazatVlastniSeznam As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemHistSeraditPodle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemHistTypu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemHistTelCisla As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemHistNazvu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemHistSesVzes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemHistDelky As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemHistDatumCas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemPrihlaseni_Odhlaseni_kontaktu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_KopirujCislo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerNETTest As System.Windows.Forms.Timer
    Friend WithEvents Timer_CMD As System.Windows.Forms.Timer
    Friend WithEvents ToolStripMenuItemKontaktAD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MyButton_Cerveny As DalsaRio.MyButton
    Friend WithEvents MyButton_Stredni As DalsaRio.MyButton
    ''' <summary>
    ''' Two ToolTip components are declared, and a control's tip text is stored per ToolTip, so text
    ''' set through one is never shown by the other.
    ''' </summary>
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents JazykToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DataGridView_CallNA As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Five BindingSource fields are declared WithEvents here; a sixth, bindingSource_CallNA, is
    ''' declared further down without WithEvents.
    ''' </summary>
    Friend WithEvents DataKeyBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents FrmClientDORMETORBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents FrmClientDORMETORBindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents FrmClientDORMETORBindingSource2 As System.Windows.Forms.BindingSource
    Friend WithEvents FrmClientDORMETORBindingSource3 As System.Windows.Forms.BindingSource
    Friend WithEvents CheckedListBox_CallNa_Group As System.Windows.Forms.CheckedListBox
    ''' <summary>
    ''' A DataView presents its DataTable through RowFilter and Sort, leaving the table's rows and
    ''' their stored order unchanged, so several views can differ over the same data.
    ''' </summary>
    Friend WithEvents DataC As System.Data.DataView
    ''' <summary>
    ''' A DataTable field keeps its rows in memory for as long as the form holds the reference;
    ''' declaring it neither loads nor saves any data.
    ''' </summary>
    Friend WithEvents dt_Contacts As System.Data.DataTable
    Friend WithEvents DataH As System.Data.DataView
    Friend WithEvents dt_History As System.Data.DataTable
    Friend WithEvents DataCall_Fronta As System.Data.DataView
    Friend WithEvents dt_Call_Fronta As System.Data.DataTable
    Friend WithEvents DataCall_SA As System.Data.DataView
    Friend WithEvents dt_Call_SA As System.Data.DataTable
    ''' <summary>
    ''' dt_CallNA has no matching DataView field, unlike dt_Contacts, dt_History, dt_Call_Fronta and
    ''' dt_Call_SA.
    ''' </summary>
    Friend WithEvents dt_CallNA As System.Data.DataTable

    ' Import the RegisterHotKey function.
    <System.Runtime.InteropServices.DllImport("User32.dll")> _
    Public Shared Function RegisterHotKey(ByVal hwnd As IntPtr, ByVal id As Integer, ByVal fsModifiers As Integer, ByVal vk As Integer) As Integer
    End Function

    ' Import the UnregisterHotKey function.
    <System.Runtime.InteropServices.DllImport("User32.dll")> _
    Public Shared Function UnregisterHotKey(ByVal hwnd As IntPtr, ByVal id As Integer) As Integer

    End Function
    ''' <summary>
    ''' Declared WithEvents so that any events the client raises can be handled with Handles
    ''' clauses; assigning a new WinSockClient moves those handlers to the new instance and detaches
    ''' them from the old one.
    ''' </summary>
    Friend WithEvents ClientSock As WinSockClient
    ''' <summary>
    ''' Without WithEvents this field cannot be named in a Handles clause, so any handler for its
    ''' events must be attached with AddHandler and detached with RemoveHandler.
    ''' </summary>
    Friend bindingSource_CallNA As System.Windows.Forms.BindingSource
    ''' <summary>
    ''' Skupiny stays Nothing until an array is assigned, so reading its Length or looping over it
    ''' before then raises a NullReferenceException.
    ''' </summary>
    Friend Skupiny() As String
    ''' <summary>
    ''' Filter_Skupina and Filter_Vyber start as Nothing, not as empty strings, so code that joins
    ''' them into a filter expression has to treat Nothing first.
    ''' </summary>
    Friend Filter_Skupina As String
    Friend Filter_Vyber As String
    ''' <summary>
    ''' Filter_Aktiv starts False, so any code that checks it behaves as if no filter is active
    ''' until it is set.
    ''' </summary>
    Friend Filter_Aktiv As Boolean
    ''' <summary>
    ''' FilterH_Skupina and FilterH_Vyber are held apart from Filter_Skupina and Filter_Vyber, so
    ''' changing one pair leaves the other pair untouched.
    ''' </summary>
    Friend FilterH_Skupina As String
    Friend FilterH_Vyber As String
    ''' <summary>
    ''' DoVykonej is Friend and can be set from other classes in the assembly, while UdelejPrikaz
    ''' below is Private and only this class can read or change it.
    ''' </summary>
    Friend DoVykonej As Boolean 'Aby se mohl provést příkaz
    Private UdelejPrikaz As String

    ''' <summary>
    ''' Both direction flags start False and are independent, so the contact and history lists can
    ''' be sorted in opposite directions.
    ''' </summary>
    Private KontaktySetridDown As Boolean
    Private HistSetridDown As Boolean

    ''' <summary>
    ''' Starts at 0, so whatever sort the reading code maps to 0 applies to the contacts until this
    ''' field is changed.
    ''' </summary>
    Private KontaktySetridPodle As Integer

    ''' <summary>
    ''' Starts at 0 like KontaktySetridPodle, but is kept separate, so changing the history sort key
    ''' never changes the contact sort key.
    ''' </summary>
    Private HistSetridPodle As Integer


End Class
