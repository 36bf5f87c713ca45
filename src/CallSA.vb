Public Class CallSA

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.DataBindingItemList.Add(Me.LblTextName, "Tag", "Index")
        ' LblTextName carries two bindings: the item index in Tag and the shown name in Text.
        Me.DataBindingItemList.Add(Me.LblTextName, "Text", "NamePhone")
        Me.DataBindingItemList.Add(Me.PB_StatusPob, "Tag", "StavPob")
        Me.DataBindingItemList.Add(Me.PB_StatusSA, "Tag", "StavSA")
        Me.DataBindingItemList.Add(Me.Lbl_SAName, "Text", "SkupinaSAName")
    End Sub

End Class
