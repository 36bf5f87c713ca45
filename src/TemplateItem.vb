''' <summary>
''' Acts as a per-row template for a TemplateListBox. Tooltip, visibility and enabled state are not
''' kept here: they go to the owning list box, keyed by control name and list item index, so
''' TemplateListBoxRef must be set before those methods are used. BindingDataInitialization reads
''' each mapped field from a data item through GetField. It writes the field into a property of a
''' child control by reflection, then repaints, and CustomDataInitialization lets the host fill an
''' item itself. OnPaint draws a black separator along the bottom edge.
''' </summary>
Public Class TemplateItem : Inherits System.Windows.Forms.UserControl
    ''' <summary>
    ''' Created on first access through DataBindingItemList, so that property never returns Nothing.
    ''' </summary>
    Private mDataBindingItemList As BindingMappingCollection
    ''' <summary>
    ''' The setter invalidates the control so a new height is repainted.
    ''' </summary>
    Private mHeadingHeight As Integer = 36
    ''' <summary>
    ''' The same reference is exposed read-only through TemplateListBoxParent and read-write through
    ''' TemplateListBoxRef.
    ''' </summary>
    Friend mTemplateListBoxRef As TemplateListBox

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Events"

    Public Event CustomDataInitialization(ByVal e As CustomDataInitializationEventArgs)

    Public Class CustomDataInitializationEventArgs : Inherits EventArgs
        Public ReadOnly ListItemIndex As Integer
        Public ReadOnly DataItem As System.Data.DataRowView

        Public Sub New(ByVal ListItemIndex As Integer, ByVal DataItem As System.Data.DataRowView)
            Me.ListItemIndex = ListItemIndex
            Me.DataItem = DataItem
        End Sub
    End Class

#End Region

#Region "Data Initialization"

    Public ReadOnly Property TemplateListBoxParent() As TemplateListBox
        Get
            Return mTemplateListBoxRef
        End Get

    End Property

    Public ReadOnly Property DataBindingItemList() As BindingMappingCollection
        Get
            If mDataBindingItemList Is Nothing Then
                mDataBindingItemList = New BindingMappingCollection
            End If
            Return mDataBindingItemList
        End Get

    End Property

    Public Property HeadingHeight() As Integer
        Set(ByVal value As Integer)
            mHeadingHeight = value
            Invalidate()
        End Set

        Get
            Return mHeadingHeight
        End Get

    End Property

#End Region

    'Handle the component collections; these methods route requests to the template list
    'control to saves memory.
#Region "Get/Set Collections"

    ''' <summary>
    ''' Entries are keyed by Ctrl.Name alone, so two controls with the same name share their
    ''' tooltip.
    ''' </summary>
    Public Function GetControlStaticTooltipText(ByVal Ctrl As Control) As String
        Return TemplateListBoxRef.GetControlStaticTooltipText(Ctrl.Name)
    End Function

    Public Sub SetControlStaticTooltipText(ByVal Ctrl As Control, ByVal TooltipText As String)
        TemplateListBoxRef.SetControlStaticTooltipText(Ctrl.Name, TooltipText)
    End Sub

    ''' <summary>
    ''' The per-item methods add ListItemIndex to the key, so each list row can hold different state
    ''' for the same named control.
    ''' </summary>
    Public Function GetControlTooltipText(ByVal ListItemIndex As Integer, ByVal Ctrl As Control) As String
        Return TemplateListBoxRef.GetControlTooltipText(ListItemIndex, Ctrl.Name)
    End Function

    Public Sub SetControlTooltipText(ByVal ListItemIndex As Integer, ByVal Ctrl As Control, ByVal TooltipText As String)
        TemplateListBoxRef.SetControlTooltipText(ListItemIndex, Ctrl.Name, TooltipText)
    End Sub

    Public Function GetControlVisible(ByVal ListItemIndex As Integer, ByVal Ctrl As Control) As Boolean
        Return TemplateListBoxRef.GetControlVisible(ListItemIndex, Ctrl.Name)
    End Function

    Public Sub SetControlVisible(ByVal ListItemIndex As Integer, ByVal Ctrl As Control, ByVal Visible As Boolean)
        TemplateListBoxRef.SetControlVisible(ListItemIndex, Ctrl.Name, Visible)
    End Sub

    Public Function GetControlEnabled(ByVal ListItemIndex As Integer, ByVal Ctrl As Control) As Boolean
        Return TemplateListBoxRef.GetControlEnabled(ListItemIndex, Ctrl.Name)
    End Function

    Public Sub SetControlEnabled(ByVal ListItemIndex As Integer, ByVal Ctrl As Control, ByVal Enabled As Boolean)
        TemplateListBoxRef.SetControlEnabled(ListItemIndex, Ctrl.Name, Enabled)
    End Sub

#End Region

    ''' <summary>
    ''' A DataRowView yields the named column. A primitive or String yields itself, whatever
    ''' FieldName is. Any other object is searched for a readable property, then a public field.
    ''' Errors come back as text rather than being thrown: a missing member gives "No such value "
    ''' plus the name. A Nothing object reaches the Try, and its exception message is returned.
    ''' </summary>
    Private Function GetField(ByVal obj As Object, ByVal FieldName As String) As String
        If TypeOf (obj) Is System.Data.DataRowView Then
            Dim Row As System.Data.DataRowView = CType(obj, System.Data.DataRowView)
            Return Row(FieldName).ToString
        ElseIf TypeOf (obj) Is System.ValueType AndAlso obj.GetType.IsPrimitive Then
            Return obj.ToString()
        ElseIf TypeOf (obj) Is String Then
            Return CStr(obj)
        Else
            Try
                Dim objType As Type = obj.GetType
                Dim prop As System.Reflection.PropertyInfo = objType.GetProperty(FieldName)
                If prop Is Nothing OrElse Not prop.CanRead Then
                    Dim field As System.Reflection.FieldInfo = objType.GetField(FieldName)
                    If field Is Nothing Then Return "No such value " & FieldName
                    Return field.GetValue(obj).ToString
                Else
                    Return prop.GetValue(obj, Nothing).ToString
                End If
            Catch ex As Exception
                Return ex.Message
            End Try
        End If
    End Function

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        ' The last visible pixel row is Height - 1, so the separator is drawn there.
        Dim pt1 As Point = New Point(0, Size.Height - 1)
        Dim pt2 As Point = New Point(Size.Width, Size.Height - 1)
        e.Graphics.DrawLine(Pens.Black, pt1, pt2)

        MyBase.OnPaint(e)

    End Sub

    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()
    End Sub

    Friend Property TemplateListBoxRef() As TemplateListBox
        Get
            Return mTemplateListBoxRef
        End Get

        Set(ByVal Value As TemplateListBox)
            mTemplateListBoxRef = Value
        End Set

    End Property

    Friend Sub RaiseCustomDataInitialization(ByVal ListItemIndex As Integer, ByVal DataItem As System.Data.DataRowView)
        RaiseEvent CustomDataInitialization(New CustomDataInitializationEventArgs(ListItemIndex, DataItem))
    End Sub

    ''' <summary>
    ''' For each mapping, the string from GetField is assigned to the property named PropertyName on
    ''' BindingControl. That property must exist and accept a string, or the loop throws.
    ''' Invalidate(True) includes child controls, and Update paints them at once.
    ''' </summary>
    Friend Sub BindingDataInitialization(ByVal DataItem As System.Data.DataRowView)
        For ctr As Integer = 0 To DataBindingItemList.Count - 1
            ' Reading DataBindingItemList.Count above has already created the collection, so the
            ' field is not Nothing here.
            Dim bindingType As Type = mDataBindingItemList.Item(ctr).BindingControl.GetType

            Dim prop As System.Reflection.PropertyInfo = _
              bindingType.GetProperty(mDataBindingItemList.Item(ctr).PropertyName)
            prop.SetValue(mDataBindingItemList.Item(ctr).BindingControl, _
              GetField(DataItem, mDataBindingItemList.Item(ctr).ItemSourceName), Nothing)
        Next

        Invalidate(True)
        Update()

    End Sub
End Class
