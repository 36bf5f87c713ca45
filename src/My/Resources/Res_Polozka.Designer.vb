Namespace My.Resources
    
    '''<summary>
    '''  Trida prostředku se silným typem pro vyhledávání řetězců atp.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0")>  _
    Friend Class Res_Polozka
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New()
        End Sub
        
        '''<summary>
        '''  Vrací zapsanou instanci ResourceManager použitou touto třídou.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DalsaRio.Res_Polozka", GetType(Res_Polozka).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Přepíše vlastnost CurrentUICulture aktuálního vlákna pro všechny
        '''  vyhledávání prostředků pomocí této třídy prostředku se silným typem.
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
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Crv_Disable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Crv_Disable", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Crv_Down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Crv_Down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Crv_Enter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Crv_Enter", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Crv_Up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Crv_Up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property edit_user24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("edit_user24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_0_Disable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_0_Disable", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_0_Down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_0_Down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_0_Enter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_0_Enter", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_0_Up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_0_Up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_1_Disable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_1_Disable", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_1_Down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_1_Down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_1_Enter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_1_Enter", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_1_Up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_1_Up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_2_Disable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_2_Disable", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_2_Down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_2_Down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_2_Enter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_2_Enter", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_2_Up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_2_Up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_3_Disable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_3_Disable", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_3_Down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_3_Down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_3_Enter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_3_Enter", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_3_Up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_3_Up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_4_Disable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_4_Disable", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_4_Down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_4_Down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_4_Enter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_4_Enter", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_4_Up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_4_Up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_5_Disable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_5_Disable", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_5_Down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_5_Down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_5_Enter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_5_Enter", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_5_Up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_5_Up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_6_Disable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_6_Disable", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_6_Down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_6_Down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_6_Enter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_6_Enter", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_6_Up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_6_Up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_7_Disable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_7_Disable", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_7_Down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_7_Down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_7_Enter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_7_Enter", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_7_Up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_7_Up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_8_Disable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_8_Disable", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_8_Down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_8_Down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_8_Enter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_8_Enter", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_8_Up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_8_Up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_9_Disable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_9_Disable", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_9_Down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_9_Down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_9_Enter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_9_Enter", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_9_Up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_9_Up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_Detail() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_Detail", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_FacsimileTelephoneNumber_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_FacsimileTelephoneNumber_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_FacsimileTelephoneNumber_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_FacsimileTelephoneNumber_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_HomePhone() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_HomePhone", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_hvezda_Disable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_hvezda_Disable", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_hvezda_Down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_hvezda_Down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_hvezda_Enter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_hvezda_Enter", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_hvezda_Up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_hvezda_Up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_IpPhone() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_IpPhone", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_krizek_Disable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_krizek_Disable", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_krizek_Down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_krizek_Down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_krizek_Enter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_krizek_Enter", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_krizek_Up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_krizek_Up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_Mobile() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_Mobile", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_Nic() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_Nic", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_Stav_Dovolena() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_Stav_Dovolena", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_Stav_Nedostupny() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_Stav_Nedostupny", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_STAV_Nepritomny() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_STAV_Nepritomny", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_Stav_Online() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_Stav_Online", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_Stav_Online_telefonuje() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_Stav_Online_telefonuje", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_Typ_0_small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_Typ_0_small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_Typ_1_small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_Typ_1_small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_Typ_AD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_Typ_AD", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_Typ_Outlook_small() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_Typ_Outlook_small", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_Zpet_Disable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_Zpet_Disable", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_Zpet_Down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_Zpet_Down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_Zpet_Enter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_Zpet_Enter", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property PB_Zpet_Up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PB_Zpet_Up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Pokus_Disable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Pokus_Disable", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Pokus_Down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Pokus_Down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Pokus_Hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Pokus_Hover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Pokus_Leave() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Pokus_Leave", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Volani_Zpet_Disable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Volani_Zpet_Disable", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Volani_Zpet_Down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Volani_Zpet_Down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Volani_Zpet_Enter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Volani_Zpet_Enter", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Volani_Zpet_Up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Volani_Zpet_Up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Ze_Disable() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Ze_Disable", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Ze_Down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Ze_Down", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Ze_Enter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Ze_Enter", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Hledá lokalizovaný prostředek typu System.Drawing.Bitmap.
        '''</summary>
        Friend Shared ReadOnly Property Ze_Up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Ze_Up", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Class
End Namespace
