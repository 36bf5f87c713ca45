''' <summary>
''' Its constructor runs InitializeComponent first, so that the controls exist, and then pairs each
''' label or picture box property with a data member name, such as NamePhone for the label's Text.
''' </summary>
Public Class CallHovory

    Public Sub New()

        ' Add any initialization after the InitializeComponent() call.
        InitializeComponent()

        DataBindingItemList.Add(Me.LblTextKontaktu, "Tag", "Index")
        DataBindingItemList.Add(Me.LblTextKontaktu, "Text", "NamePhone")
        DataBindingItemList.Add(Me.PB_Call_Typ, "Tag", "Call_Typ")
        DataBindingItemList.Add(Me.Lbl_Skupina, "Tag", "TelephoneNumber")
        DataBindingItemList.Add(Me.Lbl_Skupina, "Text", "SkupinaSA")
        DataBindingItemList.Add(Me.Lbl_Predano, "Text", "ForwardTo")

    End Sub
End Class
