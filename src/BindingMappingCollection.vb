''' <summary>
''' Typed list of control-to-source bindings. Items keep insertion order, and duplicates are
''' allowed.
''' </summary>
Public Class BindingMappingCollection
    Inherits System.Collections.CollectionBase

    Public Sub Add(ByVal BindingControl As System.Windows.Forms.Control, ByVal NomPropriete As String, ByVal NomItemSource As String)
        ' This calls the overridable Add, so a subclass override also sees items built here.
        Add(New BindingMappingItem(BindingControl, NomPropriete, NomItemSource))
    End Sub

    ' Add a new item to the BindingMapping item collection:
    Public Overridable Sub Add(ByVal NewBindingMappingItem As BindingMappingItem)
        List.Add(NewBindingMappingItem)
    End Sub

    ' Access the individual BindingMapping items using the index accessor:
    Default Public Overridable ReadOnly Property Item(ByVal Index As Integer) As BindingMappingItem
        Get
            Return CType(List(Index), BindingMappingItem)
        End Get
    End Property
End Class
