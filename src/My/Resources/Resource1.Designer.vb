Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class Resource1
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DalsaRio.Resource1", GetType(Resource1).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property _1_1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("_1_1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _11() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_11", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _12() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_12", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _2_1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("_2_1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _3_1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("_3_1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _4_1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("_4_1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _5_11() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("_5_11", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _6_1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("_6_1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _6_6() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("_6_6", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _7_1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("_7_1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _8_1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("_8_1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _8_1_dole() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("_8_1_dole", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend Shared ReadOnly Property _9_1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("_9_1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ABAddCircle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ABAddCircle", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Add() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Add", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property All_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("All_24x24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property All_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("All_32x32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property All2_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("All2_24x24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property All2_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("All2_32x32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property blue_phone_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("blue_phone_24x24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Cervena() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Cervena", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Cervena_krizek() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Cervena_krizek", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Cervena_ok() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Cervena_ok", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Cislo() As String
            Get
                Return ResourceManager.GetString("Cislo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Cmd_CallBusy() As String
            Get
                Return ResourceManager.GetString("Cmd_CallBusy", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Cmd_CallBusyOrNoResp() As String
            Get
                Return ResourceManager.GetString("Cmd_CallBusyOrNoResp", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Cmd_CallExt() As String
            Get
                Return ResourceManager.GetString("Cmd_CallExt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Cmd_CallForwardP() As String
            Get
                Return ResourceManager.GetString("Cmd_CallForwardP", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Cmd_CallInt() As String
            Get
                Return ResourceManager.GetString("Cmd_CallInt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Cmd_CallNoResp() As String
            Get
                Return ResourceManager.GetString("Cmd_CallNoResp", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Cmd_Dial() As String
            Get
                Return ResourceManager.GetString("Cmd_Dial", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Cmd_DialSchr() As String
            Get
                Return ResourceManager.GetString("Cmd_DialSchr", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Cmd_Domain() As String
            Get
                Return ResourceManager.GetString("Cmd_Domain", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Cmd_End() As String
            Get
                Return ResourceManager.GetString("Cmd_End", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Cmd_Forward() As String
            Get
                Return ResourceManager.GetString("Cmd_Forward", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Cmd_HangDown() As String
            Get
                Return ResourceManager.GetString("Cmd_HangDown", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Cmd_Help() As String
            Get
                Return ResourceManager.GetString("Cmd_Help", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Cmd_Help1() As String
            Get
                Return ResourceManager.GetString("Cmd_Help1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Cmd_Login() As String
            Get
                Return ResourceManager.GetString("Cmd_Login", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Cmd_MsgboxTitle() As String
            Get
                Return ResourceManager.GetString("Cmd_MsgboxTitle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Cmd_RunMore() As String
            Get
                Return ResourceManager.GetString("Cmd_RunMore", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Contact_Add() As String
            Get
                Return ResourceManager.GetString("Contact_Add", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Contact_AddAndClose() As String
            Get
                Return ResourceManager.GetString("Contact_AddAndClose", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Contact_Close() As String
            Get
                Return ResourceManager.GetString("Contact_Close", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Contact_Edit() As String
            Get
                Return ResourceManager.GetString("Contact_Edit", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Contact_List() As String
            Get
                Return ResourceManager.GetString("Contact_List", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Contact_Name() As String
            Get
                Return ResourceManager.GetString("Contact_Name", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Contact_Next() As String
            Get
                Return ResourceManager.GetString("Contact_Next", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Contact_Save() As String
            Get
                Return ResourceManager.GetString("Contact_Save", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DataGridView_CallNA_Cas() As String
            Get
                Return ResourceManager.GetString("DataGridView_CallNA_Cas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DataGridView_CallNA_Cas_Aktualizace() As String
            Get
                Return ResourceManager.GetString("DataGridView_CallNA_Cas_Aktualizace", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DataGridView_CallNA_MSN_Group() As String
            Get
                Return ResourceManager.GetString("DataGridView_CallNA_MSN_Group", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DataGridView_CallNA_Nazev() As String
            Get
                Return ResourceManager.GetString("DataGridView_CallNA_Nazev", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DataGridView_CallNA_Pobocka() As String
            Get
                Return ResourceManager.GetString("DataGridView_CallNA_Pobocka", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DataGridView_CallNA_Pocet_Hovoru() As String
            Get
                Return ResourceManager.GetString("DataGridView_CallNA_Pocet_Hovoru", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DataGridView_CallNA_Tel_Cislo() As String
            Get
                Return ResourceManager.GetString("DataGridView_CallNA_Tel_Cislo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Delete() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Delete", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Dial_1() As String
            Get
                Return ResourceManager.GetString("Dial_1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Dial_2() As String
            Get
                Return ResourceManager.GetString("Dial_2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Dial_MsgTitle() As String
            Get
                Return ResourceManager.GetString("Dial_MsgTitle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Export_Filtr1() As String
            Get
                Return ResourceManager.GetString("Export_Filtr1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Export_Filtr2() As String
            Get
                Return ResourceManager.GetString("Export_Filtr2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Export_Historie() As String
            Get
                Return ResourceManager.GetString("Export_Historie", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Export_Msg1() As String
            Get
                Return ResourceManager.GetString("Export_Msg1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Export_Msg2() As String
            Get
                Return ResourceManager.GetString("Export_Msg2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Export_Msg3() As String
            Get
                Return ResourceManager.GetString("Export_Msg3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Export_MsgTitle() As String
            Get
                Return ResourceManager.GetString("Export_MsgTitle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property faq() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("faq", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Fialova() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Fialova", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Fialova_krizek() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Fialova_krizek", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Fialova_ok() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Fialova_ok", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property filter24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("filter24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property filter24no() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("filter24no", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Find_Record() As String
            Get
                Return ResourceManager.GetString("Find_Record", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Find_Record_Z() As String
            Get
                Return ResourceManager.GetString("Find_Record_Z", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property forum() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("forum", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property games() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("games", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Help_1_kopie() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Help_1_kopie", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Help_2_kopie() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Help_2_kopie", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Historie_2() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Historie_2", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Historie_2_kopie() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Historie_2_kopie", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Historie_3() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Historie_3", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Historie_3_kopie() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Historie_3_kopie", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Historie_9() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Historie_9", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Hlavicka_Jmeno() As String
            Get
                Return ResourceManager.GetString("Hlavicka_Jmeno", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Hlavicka_Mesto() As String
            Get
                Return ResourceManager.GetString("Hlavicka_Mesto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Hlavicka_Mobil() As String
            Get
                Return ResourceManager.GetString("Hlavicka_Mobil", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Hlavicka_Nazev() As String
            Get
                Return ResourceManager.GetString("Hlavicka_Nazev", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Hlavicka_Organizace() As String
            Get
                Return ResourceManager.GetString("Hlavicka_Organizace", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Hlavicka_Poznamka() As String
            Get
                Return ResourceManager.GetString("Hlavicka_Poznamka", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Hlavicka_PSC() As String
            Get
                Return ResourceManager.GetString("Hlavicka_PSC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Hlavicka_TelHome() As String
            Get
                Return ResourceManager.GetString("Hlavicka_TelHome", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Hlavicka_TelNum() As String
            Get
                Return ResourceManager.GetString("Hlavicka_TelNum", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Hlavicka_Titul() As String
            Get
                Return ResourceManager.GetString("Hlavicka_Titul", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property hve_1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("hve_1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend Shared ReadOnly Property I010001() As String
            Get
                Return ResourceManager.GetString("I010001", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Import_Celkem1() As String
            Get
                Return ResourceManager.GetString("Import_Celkem1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Import_Celkem2() As String
            Get
                Return ResourceManager.GetString("Import_Celkem2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Import_Celkem3() As String
            Get
                Return ResourceManager.GetString("Import_Celkem3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Import_Celkem4() As String
            Get
                Return ResourceManager.GetString("Import_Celkem4", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Import_Celkem5() As String
            Get
                Return ResourceManager.GetString("Import_Celkem5", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Import_CelkemMsgTitle() As String
            Get
                Return ResourceManager.GetString("Import_CelkemMsgTitle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Import_Centralni() As String
            Get
                Return ResourceManager.GetString("Import_Centralni", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Import_Filter1() As String
            Get
                Return ResourceManager.GetString("Import_Filter1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Import_Filter2() As String
            Get
                Return ResourceManager.GetString("Import_Filter2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Import_ImportDat() As String
            Get
                Return ResourceManager.GetString("Import_ImportDat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Import_NoPerm() As String
            Get
                Return ResourceManager.GetString("Import_NoPerm", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Import_NoPermMsgTitle() As String
            Get
                Return ResourceManager.GetString("Import_NoPermMsgTitle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Import_Permis() As String
            Get
                Return ResourceManager.GetString("Import_Permis", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Import_PermisMsgTitle() As String
            Get
                Return ResourceManager.GetString("Import_PermisMsgTitle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Import_RowErr() As String
            Get
                Return ResourceManager.GetString("Import_RowErr", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Import_RowEx() As String
            Get
                Return ResourceManager.GetString("Import_RowEx", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Import_RowMsg() As String
            Get
                Return ResourceManager.GetString("Import_RowMsg", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Import_RowMsgTitle() As String
            Get
                Return ResourceManager.GetString("Import_RowMsgTitle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Import_Vlastni() As String
            Get
                Return ResourceManager.GetString("Import_Vlastni", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property is2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("is2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Klavesa() As String
            Get
                Return ResourceManager.GetString("Klavesa", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property klic1_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("klic1_16x16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property klic1_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("klic1_24x24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property klic2_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("klic2_16x16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property klic2_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("klic2_24x24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property klic3_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("klic3_16x16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property klic3_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("klic3_24x24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property klic4_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("klic4_16x16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property klic4_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("klic4_24x24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property klic5_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("klic5_16x16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property klic5_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("klic5_24x24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property klic6_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("klic6_16x16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property klic6_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("klic6_24x24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property klic7_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("klic7_16x16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property klic7_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("klic7_24x24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property kri_1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("kri_1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LED_5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LED_5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Lupa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Lupa", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lupa_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lupa_24x24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lupa_24x241() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lupa_24x241", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lupa_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lupa_32x32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property lupa_48x48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lupa_48x48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Lupa_mala() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Lupa_mala", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mobil_phone_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mobil_phone_24x24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mobil_phone_24x24_kolmo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mobil_phone_24x24_kolmo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property mobil_phone_48x48_kolmo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mobil_phone_48x48_kolmo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Mobil1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Mobil1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Mobil11() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Mobil11", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Modra() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Modra", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Modra_krizek() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Modra_krizek", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Modra_ok() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Modra_ok", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property music_info() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("music_info", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Neaktivni() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Neaktivni", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NeprijatePrichozi3() As String
            Get
                Return ResourceManager.GetString("NeprijatePrichozi3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NET_Disconnect() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NET_Disconnect", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NET_ErrMsg1() As String
            Get
                Return ResourceManager.GetString("NET_ErrMsg1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NET_ErrMsg2() As String
            Get
                Return ResourceManager.GetString("NET_ErrMsg2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NET_Fail() As String
            Get
                Return ResourceManager.GetString("NET_Fail", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NET_FailMsgTitle() As String
            Get
                Return ResourceManager.GetString("NET_FailMsgTitle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NET_OK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NET_OK", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NeUskutecneneOdchozi4() As String
            Get
                Return ResourceManager.GetString("NeUskutecneneOdchozi4", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property nexttrack() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nexttrack", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property nic1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nic1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property nic2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nic2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property nic3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nic3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Odchozihovorobsazeno5() As String
            Get
                Return ResourceManager.GetString("Odchozihovorobsazeno5", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property OdchoziPrijate2() As String
            Get
                Return ResourceManager.GetString("OdchoziPrijate2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ora_phone_photo_48x48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ora_phone_photo_48x48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property outlook_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("outlook_24x24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property OutlookBarButton1_Text() As String
            Get
                Return ResourceManager.GetString("OutlookBarButton1_Text", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property OutlookBarButton2_Text() As String
            Get
                Return ResourceManager.GetString("OutlookBarButton2_Text", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property OutlookBarButton3_Text() As String
            Get
                Return ResourceManager.GetString("OutlookBarButton3_Text", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property OutlookBarButton4_Text() As String
            Get
                Return ResourceManager.GetString("OutlookBarButton4_Text", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Password_MsgTitle() As String
            Get
                Return ResourceManager.GetString("Password_MsgTitle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Password_New() As String
            Get
                Return ResourceManager.GetString("Password_New", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PB_FacsimileTelephoneNumber() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_FacsimileTelephoneNumber", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PB_IpPhone() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_IpPhone", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PB_Mobil() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_Mobil", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PB_Mobile() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_Mobile", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PB_Typ_11_small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_Typ_11_small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Phone11() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Phone11", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Phone1n() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Phone1n", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Pokus_Disable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Pokus_Disable", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Pokus_Down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Pokus_Down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Pokus_Hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Pokus_Hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Pokus_Leave() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Pokus_Leave", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PrichozihovorObsazeno6() As String
            Get
                Return ResourceManager.GetString("PrichozihovorObsazeno6", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PrichoziPrijate1() As String
            Get
                Return ResourceManager.GetString("PrichoziPrijate1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Prihlaseni_zel_svetla() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Prihlaseni_zel_svetla", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Project1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Project1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Project2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Project2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Project3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Project3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Project4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Project4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Project5() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Project5", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Project6() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Project6", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property red_phone_photo_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("red_phone_photo_24x24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property red_phone_photo_24x24_uprav() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("red_phone_photo_24x24_uprav", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property red_phone_photo_48x48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("red_phone_photo_48x48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property red_phone_photo_48x48_uprav() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("red_phone_photo_48x48_uprav", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Settings_2_svetla() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Settings_2_svetla", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Seznam_DeleteAllMsg1() As String
            Get
                Return ResourceManager.GetString("Seznam_DeleteAllMsg1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Seznam_DeleteAllMsg2() As String
            Get
                Return ResourceManager.GetString("Seznam_DeleteAllMsg2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Seznam_DeleteAllMsgTitle() As String
            Get
                Return ResourceManager.GetString("Seznam_DeleteAllMsgTitle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Seznam_DeleteMsg1() As String
            Get
                Return ResourceManager.GetString("Seznam_DeleteMsg1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Seznam_DeleteMsg2() As String
            Get
                Return ResourceManager.GetString("Seznam_DeleteMsg2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Seznam_Msg1() As String
            Get
                Return ResourceManager.GetString("Seznam_Msg1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Seznam_Msg2() As String
            Get
                Return ResourceManager.GetString("Seznam_Msg2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Seznam_NoDelete() As String
            Get
                Return ResourceManager.GetString("Seznam_NoDelete", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Seznam_NoDeleteMsgTitle() As String
            Get
                Return ResourceManager.GetString("Seznam_NoDeleteMsgTitle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Seznamy_9() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Seznamy_9", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Skype() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Skype", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Slozka_historie_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Slozka_historie_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Slozka_seznam() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Slozka_seznam", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Slozka_seznam_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Slozka_seznam_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Stav_00() As String
            Get
                Return ResourceManager.GetString("Stav_00", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Stav_01() As String
            Get
                Return ResourceManager.GetString("Stav_01", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Stav_02() As String
            Get
                Return ResourceManager.GetString("Stav_02", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Stav_03() As String
            Get
                Return ResourceManager.GetString("Stav_03", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Stav_04() As String
            Get
                Return ResourceManager.GetString("Stav_04", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Stav_05() As String
            Get
                Return ResourceManager.GetString("Stav_05", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Stav_06() As String
            Get
                Return ResourceManager.GetString("Stav_06", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Stav_07() As String
            Get
                Return ResourceManager.GetString("Stav_07", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Stav_08() As String
            Get
                Return ResourceManager.GetString("Stav_08", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Stav_09() As String
            Get
                Return ResourceManager.GetString("Stav_09", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Stav_10() As String
            Get
                Return ResourceManager.GetString("Stav_10", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Stav_11() As String
            Get
                Return ResourceManager.GetString("Stav_11", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Stav_12() As String
            Get
                Return ResourceManager.GetString("Stav_12", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Stav_13() As String
            Get
                Return ResourceManager.GetString("Stav_13", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Stav_888() As String
            Get
                Return ResourceManager.GetString("Stav_888", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Stav_All() As String
            Get
                Return ResourceManager.GetString("Stav_All", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TabPage5_ToolTipText() As String
            Get
                Return ResourceManager.GetString("TabPage5_ToolTipText", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property telefon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("telefon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property telefon4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("telefon4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Tools1_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Tools1_16x16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Tools1_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Tools1_24x24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Tools2_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Tools2_16x16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Tools2_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Tools2_24x24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Tools3_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Tools3_24x24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Tools3_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Tools3_32x32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Tools4_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Tools4_24x24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Tools4_32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Tools4_32x32", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property videos() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("videos", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Volani_9() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Volani_9", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend Shared ReadOnly Property VsechnyHovory() As String
            Get
                Return ResourceManager.GetString("VsechnyHovory", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property VsechnyKontakty() As String
            Get
                Return ResourceManager.GetString("VsechnyKontakty", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Zelena() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zelena", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Zelena_krizek() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zelena_krizek", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Zelena_ok() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zelena_ok", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Zluta() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zluta", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Zluta_krizek() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zluta_krizek", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Zluta_ok() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Zluta_ok", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Zpravy_9() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Zpravy_9", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
    End Class
End Namespace
