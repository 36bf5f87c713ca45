''' <summary>
''' Holds one fixed mapping between a Windows Forms control, a property name and an item source
''' name. BindingMappingCollection.Add builds these items and stores them in its list. The
''' constructor is the only place the three fields are set, and the read-only properties just return
''' them, so a mapping cannot change once created; no argument is validated.
''' </summary>
Public Class BindingMappingItem
    ' Declare private fields:
    Private mBindingControl As System.Windows.Forms.Control
    Private mPropertyName As String
    Private mItemSourceName As String

    ' BindingMapping constructor requires control, property name and item source name:
    Sub New(ByVal BindingControl As System.Windows.Forms.Control, ByVal PropertyName As String, ByVal ItemSourceName As String)
        MyBase.New()
        mBindingControl = BindingControl
        mPropertyName = PropertyName
        mItemSourceName = ItemSourceName
    End Sub

    Public ReadOnly Property BindingControl() As System.Windows.Forms.Control
        Get
            Return mBindingControl
        End Get
    End Property

    Public ReadOnly Property PropertyName() As String
        Get
            Return mPropertyName
        End Get
    End Property

    Public ReadOnly Property ItemSourceName() As String
        Get
            Return mItemSourceName
        End Get
    End Property
End Class
