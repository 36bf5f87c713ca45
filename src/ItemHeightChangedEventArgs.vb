Imports System.Runtime.InteropServices

''' <summary>
''' provides data for event <see cref="TemplateListBox.ItemHeightChanged"/>
''' </summary>
''' <seealso cref="TemplateListBox.ItemHeightChanged"/>
<ComVisible(True)> _
Public Class ItemHeightChangedEventArgs
    Inherits EventArgs
    ''' <summary>
    ''' index of the changed item
    ''' </summary>
    Public ReadOnly Index As Integer
    ''' <summary>
    ''' the new expanded state
    ''' </summary>
    Public ReadOnly IsExpanded As Boolean
    ''' <summary>
    ''' Creates a new ItemHeightChangedEventArgs instance
    ''' </summary>
    Sub New(ByVal pIndex As Integer, ByVal pIsExpanded As Boolean)
        ' The fields are ReadOnly, so handlers cannot change the values that later handlers see.
        Me.Index = pIndex
        Me.IsExpanded = pIsExpanded
    End Sub
End Class
