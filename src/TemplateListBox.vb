' An owner-drawn ListBox that paints rows by binding one shared TemplateItem control to each row's
' DataRowView and drawing that template's child controls into the row rectangle. Mouse and
' keyboard input is then mapped back onto those child controls. Each row's height comes from its
' expanded state: OnMeasureItem returns either the template's full Height or just its
' HeadingHeight, and SetItemExpanded re-measures a row and raises ItemHeightChanged. Per-row
' expandability, expansion, visibility, enabled state and tooltip text live in lists and
' hashtables keyed by item index, or by control name plus index, so the one template can look
' different on each row. Clicks reach handler methods found by reflection on the template type,
' named after the child control, and fall back to the control's own protected On methods.
Imports System.ComponentModel
Imports System.Reflection

<System.Drawing.ToolboxBitmap(GetType(TemplateListBox), "TemplateListBox.bmp")> _
Public Class TemplateListBox
    Inherits System.Windows.Forms.ListBox

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Name of the template type to load. A blank or whitespace value means no template, and
    ''' OnDrawItem then draws the item's ToString text instead. The values CallSA and CallHovory
    ''' also keep selected rows in window colours.
    ''' </summary>
    Private mTemplItemName As String = ""

    ''' <summary>
    ''' The one template instance reused for all rows. OnDrawItem rebinds it to each row before
    ''' PaintItem copies its child controls' look into that row, so between draws it holds whichever
    ''' row was drawn last. It stays a plain TemplateItem until GetUserControlItem replaces it.
    ''' </summary>
    Public mTemplItem As New TemplateItem

    ''' <summary>
    ''' Item indices whose expanded state is the opposite of mItemExpanded. For example, with
    ''' mItemExpanded False and this list holding 2, only row 2 is expanded. The setters never add
    ''' an index twice.
    ''' </summary>
    Private mExpandedCollapsedItems As New ArrayList
    ''' <summary>
    ''' Item indices whose expandability is the opposite of mItemExpandable, under the same
    ''' exception rule as mExpandedCollapsedItems.
    ''' </summary>
    Private mExpandableNonExpandableItems As New ArrayList
    Private mBindingMode As BindingModeType = BindingModeType.Automatic

    ''' <summary>
    ''' True while Tab or Shift+Tab has moved focus onto a child control of the selected row. It
    ''' changes the selected row's colours and suppresses the list's own focus rectangle. A move to
    ''' another row clears it.
    ''' </summary>
    Private mTabMode As Boolean = False
    ''' <summary>
    ''' Index into mTemplItem.Controls of the child control reached by Tab navigation, or -1 before
    ''' one has been found. It is not reset when tab mode ends.
    ''' </summary>
    Private mIndexCtrlFocused As Integer = -1
    ''' <summary>
    ''' Row last recorded by OnSelectedIndexChanged. The click paths repaint this row after running
    ''' a control's own click method.
    ''' </summary>
    Private mLastSelectedIndex As Integer = 0
    Private mTooltipCtrl As ToolTip = Nothing
    ''' <summary>
    ''' Tooltip texts keyed by control name plus item index, so LinkLabel1 on row 3 is stored as
    ''' LinkLabel13. A -1 suffix marks text used for that control on any row without its own entry.
    ''' </summary>
    Private mTooltipTextList As New Hashtable
    ''' <summary>
    ''' Keys of the same name-plus-index form, where only a key's presence matters: present means
    ''' hidden here, or disabled in mNonEnabledList, and absent means visible or enabled.
    ''' </summary>
    Private mNonVisibleList As New Hashtable
    Private mNonEnabledList As New Hashtable
    ''' <summary>
    ''' mTooltipDisplayed keeps OnMouseMove from setting the same tooltip on every move.
    ''' mTooltipDisplayedPolozka holds the name of the control the tooltip was last set for.
    ''' </summary>
    Private mTooltipDisplayed As Boolean = False
    Private mTooltipDisplayedPolozka As String

    Private mItemExpanded As Boolean = False
    Private mItemExpandable As Boolean = True
    ''' <summary>
    ''' Re-entrancy guard for OnSizeChanged, because the scroll bar changes made there can resize
    ''' the list again while it runs.
    ''' </summary>
    Private mFlag_OnSizeChanged As Boolean = True

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Variable owner draw lets OnMeasureItem give each row its heading height or its full
        ' template height.
        Me.DrawMode = DrawMode.OwnerDrawVariable
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
    End Sub

    ''' <summary>
    ''' Empties and shrinks the state collections, disposes the designer container, then hands on to
    ''' the base control.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            mExpandedCollapsedItems.Clear()
            mExpandedCollapsedItems.TrimToSize()
            mExpandableNonExpandableItems.Clear()
            mExpandableNonExpandableItems.TrimToSize()
            mTooltipTextList.Clear()
            mNonVisibleList.Clear()
            mNonEnabledList.Clear()

            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Raised by SetItemExpanded only after a row's state actually changes, with the row index and
    ''' the new state. A request matching the current state, or one for a non-expandable row, raises
    ''' nothing.
    ''' </summary>
    Public Event ItemHeightChanged(ByVal sender As Object, ByVal e As ItemHeightChangedEventArgs)

    ''' <summary>
    ''' Chooses how OnDrawItem fills the shared template for each row; see BindingModeType.
    ''' </summary>
    <Browsable(True)> _
    Public Property BindingMode() As BindingModeType
        Get
            Return mBindingMode
        End Get
        Set(ByVal Value As BindingModeType)
            mBindingMode = Value
        End Set

    End Property

    ''' <summary>
    ''' Setting the name loads a new template instance at once through GetUserControlItem, which
    ''' throws if the type can't be found, and then repaints the list.
    ''' </summary>
    Public Property TemplateItemName() As String
        Get
            Return mTemplItemName
        End Get
        Set(ByVal Value As String)
            mTemplItemName = Value
            GetUserControlItem()
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Optional ToolTip for hover texts. OnMouseMove skips tooltips while it is Nothing, but
    ''' ClearControlTooltipText calls it directly.
    ''' </summary>
    Public Property TooltipCtrl() As ToolTip
        Get
            Return mTooltipCtrl
        End Get
        Set(ByVal Value As ToolTip)
            mTooltipCtrl = Value
        End Set
    End Property


    ''' <summary>
    ''' Default expanded state for all rows. Changing it doesn't clear mExpandedCollapsedItems, so
    ''' stored indices flip meaning: with row 2 listed, False means only row 2 is expanded and True
    ''' means every row but 2 is. Nothing is remeasured or repainted here.
    ''' </summary>
    Public Property ItemExpanded() As Boolean
        Get
            Return mItemExpanded
        End Get
        Set(ByVal Value As Boolean)
            mItemExpanded = Value
        End Set
    End Property

    ''' <summary>
    ''' Default expandability for all rows, with the same flipped-exception rule applied against
    ''' mExpandableNonExpandableItems.
    ''' </summary>
    Public Property ItemExpandable() As Boolean
        Get
            Return mItemExpandable
        End Get
        Set(ByVal Value As Boolean)
            mItemExpandable = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the ItemExpandable default unless the index is listed as an exception, in which case
    ''' it returns the opposite; for example, default True with list {4} gives False for row 4
    ''' alone. Throws for an index outside 0 to Items.Count - 1.
    ''' </summary>
    Public Function GetItemExpandable(ByVal Index As Integer) As Boolean
        If Index < 0 OrElse Index >= Items.Count Then
            Throw New ArgumentOutOfRangeException("Index", "The Index value: " & Index.ToString() & " is out of range.")
        End If

        If mItemExpandable Then
            If mExpandableNonExpandableItems.IndexOf(Index) <> -1 Then
                Return False
            Else
                Return True
            End If
        Else
            If mExpandableNonExpandableItems.IndexOf(Index) <> -1 Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Lists Index only when the wanted value differs from the ItemExpandable default and removes
    ''' it otherwise, so the list holds no duplicates and no entries equal to the default. The row's
    ''' expanded state and height are left as they are.
    ''' </summary>
    Public Sub SetItemExpandable(ByVal Index As Integer, ByVal EstRoulable As Boolean)
        If Index < 0 OrElse Index >= Items.Count Then
            Throw New ArgumentOutOfRangeException("Index", "The Index value: " & Index.ToString() & " is out of range.")
        End If

        If mItemExpandable Then
            If EstRoulable Then
                mExpandableNonExpandableItems.Remove(Index)
            Else
                If mExpandableNonExpandableItems.IndexOf(Index) = -1 Then
                    mExpandableNonExpandableItems.Add(Index)
                End If
            End If
        Else
            If EstRoulable Then
                If mExpandableNonExpandableItems.IndexOf(Index) = -1 Then
                    mExpandableNonExpandableItems.Add(Index)
                End If
            Else
                mExpandableNonExpandableItems.Remove(Index)
            End If
        End If

        ' Spare capacity beyond the item count is released after each change.
        If mExpandableNonExpandableItems.Capacity > Items.Count Then
            mExpandableNonExpandableItems.TrimToSize()
        End If

        ' Only this row is repainted, since expandability alone doesn't change its height.
        Me.Invalidate(GetItemRectangle(Index))
    End Sub

    ''' <summary>
    ''' Same default-plus-exception lookup as GetItemExpandable, done against ItemExpanded and
    ''' mExpandedCollapsedItems.
    ''' </summary>
    Public Function GetItemExpanded(ByVal Index As Integer) As Boolean
        If Index < 0 OrElse Index >= Items.Count Then
            Throw New ArgumentOutOfRangeException("Index", "The Index value: " & Index.ToString() & " is out of range.")
        End If

        If mItemExpanded Then
            If mExpandedCollapsedItems.IndexOf(Index) <> -1 Then
                Return False
            Else
                Return True
            End If
        Else
            If mExpandedCollapsedItems.IndexOf(Index) <> -1 Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Does nothing for a non-expandable row or when the row already has the requested state.
    ''' Otherwise it updates the exception list by the same rule SetItemExpandable uses.
    ''' </summary>
    Public Sub SetItemExpanded(ByVal Index As Integer, ByVal IsExpanded As Boolean)
        If Index < 0 OrElse Index >= Items.Count Then
            Throw New ArgumentOutOfRangeException("Index", "The Index value: " & Index.ToString() & " is out of range.")
        End If

        If GetItemExpandable(Index) Then
            If Not GetItemExpanded(Index) = IsExpanded Then
                If mItemExpanded Then
                    If IsExpanded Then
                        mExpandedCollapsedItems.Remove(Index)
                    Else
                        If mExpandedCollapsedItems.IndexOf(Index) = -1 Then
                            mExpandedCollapsedItems.Add(Index)
                        End If
                    End If
                Else
                    If IsExpanded Then
                        If mExpandedCollapsedItems.IndexOf(Index) = -1 Then
                            mExpandedCollapsedItems.Add(Index)
                        End If
                    Else
                        mExpandedCollapsedItems.Remove(Index)
                    End If
                End If

                If mExpandedCollapsedItems.Capacity > Items.Count Then
                    mExpandedCollapsedItems.TrimToSize()
                End If

                ' The row is refreshed so its new height from OnMeasureItem takes effect, and only
                ' then is the event raised.
                RefreshItem(Index)
                RaiseEvent ItemHeightChanged(Me, New ItemHeightChangedEventArgs(Index, IsExpanded))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Collapses each expandable row through SetItemExpanded, so ItemHeightChanged can fire once
    ''' per changed row. Parent must not be Nothing, since its cursor shows the wait cursor. The
    ''' selection is saved first and set again once heights have changed.
    ''' </summary>
    Public Sub CollapseAll()
        Me.Parent.Cursor = Cursors.WaitCursor
        Me.SuspendLayout()

        Dim i As Integer
        Dim Index As Integer

        Index = SelectedIndex

        For i = 0 To Items.Count - 1
            If GetItemExpandable(i) Then
                SetItemExpanded(i, False)
            End If
        Next

        Me.ResumeLayout()
        SelectedIndex = Index
        Me.Parent.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Mirror of CollapseAll that expands each expandable row, keeping the same selection and
    ''' cursor handling.
    ''' </summary>
    Public Sub ExpandAll()
        Me.Parent.Cursor = Cursors.WaitCursor
        Me.SuspendLayout()

        Dim i As Integer
        Dim Index As Integer

        Index = SelectedIndex

        For i = 0 To Items.Count - 1
            If GetItemExpandable(i) Then
                SetItemExpanded(i, True)
            End If
        Next

        Me.ResumeLayout()
        SelectedIndex = Index
        Me.Parent.Cursor = Cursors.Default
    End Sub

    Public Sub ControlStaticTooltipTextClear()
        mTooltipTextList.Clear()
    End Sub

    ''' <summary>
    ''' Reads the text stored under ControlName and -1. For a name with no stored text the hashtable
    ''' yields Nothing, and calling ToString on that throws NullReferenceException.
    ''' </summary>
    Public Function GetControlStaticTooltipText(ByVal ControlName As String) As String
        Dim index As String = ControlName & "-1"

        Return mTooltipTextList(index).ToString()
    End Function

    ''' <summary>
    ''' Stores text shown for ControlName on rows that have no row-specific entry. The first text
    ''' for a name wins and later calls are ignored, unlike SetControlTooltipText, which replaces.
    ''' </summary>
    Public Sub SetControlStaticTooltipText(ByVal ControlName As String, _
                                           ByVal TooltipText As String)
        Dim Index As String = ControlName & "-1"

        If mTooltipTextList.ContainsKey(Index) = False Then
            mTooltipTextList.Add(Index, TooltipText)
        End If
    End Sub

    ''' <summary>
    ''' Reads the row-specific text without a range check. As with the static lookup, a missing key
    ''' throws on ToString.
    ''' </summary>
    Public Function GetControlTooltipText(ByVal ListItemIndex As Integer, _
                                          ByVal ControlName As String) As String
        Dim index As String = ControlName & ListItemIndex.ToString

        Return mTooltipTextList(index).ToString
    End Function

    ''' <summary>
    ''' Replaces any earlier text for this control on this row; the index must be a current row.
    ''' </summary>
    Public Sub SetControlTooltipText(ByVal ListItemIndex As Integer, _
                                     ByVal ControlName As String, _
                                     ByVal TooltipText As String)
        If ListItemIndex < 0 OrElse ListItemIndex >= Items.Count Then
            Throw New ArgumentOutOfRangeException("ListItemIndex", "The Index value: " & ListItemIndex.ToString() & " is out of range.")
        End If

        Dim Index As String = ControlName & ListItemIndex.ToString

        If mTooltipTextList.ContainsKey(Index) = True Then
            mTooltipTextList.Remove(Index)
        End If

        mTooltipTextList.Add(Index, TooltipText)
    End Sub

    ''' <summary>
    ''' Empties the list's tooltip and resets the shown flag, so the next OnMouseMove sets text
    ''' again. TooltipCtrl must already be set.
    ''' </summary>
    Public Sub ClearControlTooltipText()
        mTooltipCtrl.SetToolTip(Me, "")
        mTooltipDisplayed = False
    End Sub

    ''' <summary>
    ''' A control counts as visible unless its name-plus-index key is in mNonVisibleList. With no
    ''' range check, any index gives True until it is hidden.
    ''' </summary>
    Public Function GetControlVisible(ByVal Index As Integer, ByVal ControlName As String) As Boolean
        Dim index2 As String = ControlName & Index.ToString

        If mNonVisibleList.ContainsKey(index2) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Hiding adds the key once, and showing removes it, which does nothing if it was absent.
    ''' PaintItem then skips the control on that row, and the mouse handlers ignore it.
    ''' </summary>
    Public Sub SetControlVisible(ByVal ListItemIndex As Integer, _
                                 ByVal ControlName As String, _
                                 ByVal ControlVisible As Boolean)
        If ListItemIndex < 0 OrElse ListItemIndex >= Items.Count Then
            Throw New ArgumentOutOfRangeException("ListItemIndex", "The Index value: " & ListItemIndex.ToString() & " is out of range.")
        End If

        Dim index As String = ControlName & ListItemIndex.ToString()

        If Not ControlVisible Then
            If Not mNonVisibleList.ContainsKey(index) Then
                mNonVisibleList.Add(index, ControlVisible)
            End If
        Else
            mNonVisibleList.Remove(index)
        End If
    End Sub


    ''' <summary>
    ''' Enabled unless listed in mNonEnabledList, under the same key rule as visibility.
    ''' </summary>
    Public Function GetControlEnabled(ByVal Index As Integer, ByVal ControlName As String) As Boolean
        Dim index2 As String = ControlName & Index.ToString

        If mNonEnabledList.ContainsKey(index2) Then
            Return False
        Else
            Return True
        End If
    End Function


    ''' <summary>
    ''' PaintItem copies this per-row value into the template control's Enabled before painting, and
    ''' clicks on a disabled control are not dispatched.
    ''' </summary>
    Public Sub SetControlEnabled(ByVal ListItemIndex As Integer, _
                                 ByVal ControlName As String, _
                                 ByVal ControlEnabled As Boolean)
        If ListItemIndex < 0 OrElse ListItemIndex >= Items.Count Then
            Throw New ArgumentOutOfRangeException("ListItemIndex", "The Index value: " & ListItemIndex.ToString() & " is out of range.")
        End If

        Dim Index As String = ControlName & ListItemIndex.ToString()

        If Not ControlEnabled Then
            If Not mNonEnabledList.ContainsKey(Index) Then
                mNonEnabledList.Add(Index, ControlEnabled)
            End If
        Else
            mNonEnabledList.Remove(Index)
        End If
    End Sub

    ''' <summary>
    ''' Loads the template by name, at run time only; in the designer the default instance is kept.
    ''' The type name is built from the entry assembly's simple name, the text before the first
    ''' comma of its full name, so an assembly Client with template UserPolozka gives
    ''' Client.UserPolozka, Client. Type.GetType throws on a missing type and ignores case, and the
    ''' instance must derive from TemplateItem or the cast fails.
    ''' </summary>
    Private Sub GetUserControlItem()
        If Not Me.DesignMode Then
            ' The trimmed length converts to Boolean, so any non-blank name counts as True.
            If mTemplItemName.Trim.Length Then
                Dim assemblyName As String = System.Reflection.Assembly.GetEntryAssembly().FullName
                Dim Index As Integer

                Index = assemblyName.IndexOf(",")
                assemblyName = assemblyName.Substring(0, Index)

                Dim ItemName As String = assemblyName & "." & mTemplItemName & ", " & assemblyName

                Dim templItemType As Type = Type.GetType(ItemName, True, True)

                mTemplItem = CType(Activator.CreateInstance(templItemType), TemplateItem)
                ' The template is never shown itself; it only serves as the source for painted
                ' rows.
                mTemplItem.Visible = False
            Else
                mTemplItem = New TemplateItem
            End If

            ' The template gets a reference back to this list, and the list's base ItemHeight
            ' becomes the template's heading height.
            mTemplItem.TemplateListBoxRef = Me
            Me.ItemHeight = mTemplItem.HeadingHeight
        End If
    End Sub

    ''' <summary>
    ''' Draws the template's child controls into one row, shifting each control's bounds by the
    ''' row's origin. A control is drawn only if it is visible on this row and its shifted rectangle
    ''' lies wholly inside the row, so a collapsed row of HeadingHeight shows just the controls in
    ''' that strip. Colours and Enabled are set on the shared control before PaintControl copies its
    ''' look.
    ''' </summary>
    Private Sub PaintItem(ByVal e As DrawItemEventArgs)
        Dim g As Graphics = e.Graphics
        Dim rect As Rectangle = e.Bounds

        For Each ctrl As System.Windows.Forms.Control In mTemplItem.Controls
            If GetControlVisible(e.Index, ctrl.Name) Then
                Dim rect2 As New Rectangle(rect.X + ctrl.Bounds.X, _
                                            rect.Y + ctrl.Bounds.Y, _
                                            ctrl.Bounds.Width, _
                                            ctrl.Bounds.Height)

                If e.Bounds.Contains(rect2) Then
                    If GetControlEnabled(e.Index, ctrl.Name) Then
                        ctrl.Enabled = True
                    Else
                        ctrl.Enabled = False
                    End If

                    If TypeOf ctrl Is LinkLabel Then
                        Dim colorLink As Color
                        ' Links stay blue except on a selected row outside tab mode, where they
                        ' take the highlight text colour to match the Highlight background
                        ' OnDrawItem fills in that case.
                        If (e.State And DrawItemState.Selected) = 0 Then
                            colorLink = Color.Blue
                        Else
                            If mTabMode Then
                                colorLink = Color.Blue
                            Else
                                colorLink = System.Drawing.SystemColors.HighlightText
                            End If
                        End If

                        TryCast(ctrl, LinkLabel).LinkColor = colorLink
                    ElseIf TypeOf ctrl Is Label OrElse _
                            TypeOf ctrl Is CheckBox OrElse _
                            TypeOf ctrl Is RadioButton OrElse _
                            TypeOf ctrl Is PictureBox Then

                        Dim colorText As Color

                        ' These colours mirror OnDrawItem's background choice: the CallSA and
                        ' CallHovory templates keep the window background, so their text stays
                        ' ControlText even on a selected row.
                        If ((e.State And DrawItemState.Selected) = 0) Or mTemplItemName = "CallSA" Or mTemplItemName = "CallHovory" Then
                            colorText = System.Drawing.SystemColors.ControlText
                        Else
                            If mTabMode Then
                                colorText = System.Drawing.SystemColors.ControlText
                            Else
                                colorText = System.Drawing.SystemColors.HighlightText
                            End If
                        End If

                        ctrl.ForeColor = colorText
                    End If

                    PaintControl(ctrl, g, rect2)

                    ' In tab mode the selected row gets a focus rectangle around the control at
                    ' mIndexCtrlFocused. For Label and LinkLabel controls the rectangle is cut to
                    ' the text's preferred size, then inset 2 pixels on each side.
                    If mTabMode AndAlso (e.State And DrawItemState.Selected) <> 0 Then
                        If mTemplItem.Controls.IndexOf(ctrl) = mIndexCtrlFocused Then
                            Dim rect3 As New Rectangle(rect.X + ctrl.Bounds.X, _
                                                        rect.Y + ctrl.Bounds.Y, _
                                                        ctrl.Bounds.Width, _
                                                        ctrl.Bounds.Height)

                            If TypeOf mTemplItem.Controls(mIndexCtrlFocused) Is LinkLabel Then
                                rect3.Width = CType(ctrl, LinkLabel).PreferredWidth
                                rect3.Height = CType(ctrl, LinkLabel).PreferredHeight
                            ElseIf TypeOf mTemplItem.Controls(mIndexCtrlFocused) Is Label Then
                                rect3.Width = CType(ctrl, Label).PreferredWidth
                                rect3.Height = CType(ctrl, Label).PreferredHeight
                            End If

                            rect3.Inflate(-2, -2)
                            System.Windows.Forms.ControlPaint.DrawFocusRectangle(g, rect3)
                        End If
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Renders one template control into TargetRect on TargetGraphics. The control's protected
    ''' OnPaint is found by reflection and run against a bitmap the size of TargetRect. PictureBoxes
    ''' are then drawn as bitmaps chosen from the control's name and Tag, and other controls as text
    ''' with any search match in red.
    ''' </summary>
    Private Shared Sub PaintControl(ByVal Ctrl As System.Windows.Forms.Control, _
                                    ByVal TargetGraphics As Graphics, _
                                    ByVal TargetRect As Rectangle)
        Const Flags As BindingFlags = BindingFlags.Instance _
                                        Or BindingFlags.NonPublic _
                                        Or BindingFlags.Public

        Dim ctrlType As Type = Ctrl.GetType()
        Dim onPaintMethod As System.Reflection.MethodInfo

        onPaintMethod = ctrlType.GetMethod("OnPaint", Flags)

        Dim isPaintImage As Boolean = False

        ' A zero width or height skips the control entirely, because a Bitmap can't be created
        ' with a zero dimension.
        If TargetRect.Width <> 0 AndAlso TargetRect.Height <> 0 Then
            Dim bmpCtrl As System.Drawing.Bitmap = New System.Drawing.Bitmap(TargetRect.Width, TargetRect.Height)
            Dim targetGraphicsCtrl As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(bmpCtrl)
            Dim eventArgsCtrl As PaintEventArgs = New PaintEventArgs(targetGraphicsCtrl, New Rectangle(0, 0, bmpCtrl.Width, bmpCtrl.Height))

            Ctrl.Invalidate(True)
            Ctrl.Update()
            onPaintMethod.Invoke(Ctrl, New Object() {eventArgsCtrl})

            Dim PB As Bitmap

            ' PB starts as the PB_Nic bitmap from Ressources.ObtenirBitmap. Each named box below
            ' maps its Tag text to a bitmap name, falls back to PB_Nic for unlisted tags, and sets
            ' isPaintImage; for example, PB_Stav with Tag 41 selects PB_Stav_MimoFirmu_telefonuje.
            ' The checks are separate Ifs, but the names differ, so at most one applies.
            If TypeOf Ctrl Is PictureBox Then
                PB = Ressources.ObtenirBitmap("PB_Nic")

                If Ctrl.Name = "PB_Typ" Then
                    isPaintImage = True
                    Select Case CStr(Ctrl.Tag)
                        Case "0"
                            PB = Ressources.ObtenirBitmap("PB_Typ_0_small")
                        Case "1"
                            PB = Ressources.ObtenirBitmap("PB_Typ_1_small")
                        Case "2"
                            PB = Ressources.ObtenirBitmap("PB_Typ_AD")
                        Case "3"
                            PB = Ressources.ObtenirBitmap("PB_Typ_Outlook_small")
                        Case "4"
                            PB = Ressources.ObtenirBitmap("PB_Typ_4")
                        Case Else
                            PB = Ressources.ObtenirBitmap("PB_Nic")
                    End Select
                End If

                ' PB_Stav and PB_StatusPob share one table, in which Tag 10 and Tag 0 pick the
                ' same bitmap, as do 11 and 1.
                If Ctrl.Name = "PB_Stav" Or Ctrl.Name = "PB_StatusPob" Then
                    isPaintImage = True
                    Select Case CStr(Ctrl.Tag)
                        Case "10", "0"
                            PB = Ressources.ObtenirBitmap("PB_Stav_Online")
                        Case "11", "1"
                            PB = Ressources.ObtenirBitmap("PB_Stav_Online_telefonuje")
                        Case "30"
                            PB = Ressources.ObtenirBitmap("PB_Stav_Dovolena_Online")
                        Case "31"
                            PB = Ressources.ObtenirBitmap("PB_Stav_Dovolena_telefonuje")
                        Case "40"
                            PB = Ressources.ObtenirBitmap("PB_Stav_MimoFirmu_Online")
                        Case "41"
                            PB = Ressources.ObtenirBitmap("PB_Stav_MimoFirmu_telefonuje")
                        Case "50"
                            PB = Ressources.ObtenirBitmap("PB_STAV_Nepritomny_Online")
                        Case "51"
                            PB = Ressources.ObtenirBitmap("PB_STAV_Nepritomny_telefonuje")
                        Case "60"
                            PB = Ressources.ObtenirBitmap("PB_Stav_Nedostupny_Online")
                        Case "61"
                            PB = Ressources.ObtenirBitmap("PB_Stav_Nedostupny_telefonuje")
                        Case Else
                            PB = Ressources.ObtenirBitmap("PB_Nic")
                    End Select
                End If

                If Ctrl.Name = "PB_StatusSA" Then
                    isPaintImage = True
                    Select Case CStr(Ctrl.Tag)
                        Case "1"
                            PB = Ressources.ObtenirBitmap("Stav_SA_Odhlasen")
                        Case "2"
                            PB = Ressources.ObtenirBitmap("Stav_SA_Prihlasen")
                        Case Else
                            PB = Ressources.ObtenirBitmap("PB_Nic")
                    End Select
                End If

                If Ctrl.Name = "PB_Call_Typ" Then
                    isPaintImage = True
                    Select Case CStr(Ctrl.Tag)
                        Case "2"
                            PB = Ressources.ObtenirBitmap("FrontaSA2")
                        Case "4"
                            PB = Ressources.ObtenirBitmap("FrontaSA4")
                        Case "5"
                            PB = Ressources.ObtenirBitmap("FrontaSA5")
                        Case Else
                            PB = Ressources.ObtenirBitmap("PB_Nic")
                    End Select
                End If

                If Ctrl.Name = "PB_History" Then
                    isPaintImage = True
                    Select Case CStr(Ctrl.Tag)
                        Case "1"
                            PB = Ressources.ObtenirBitmap("prich_vyzved")
                        Case "2"
                            PB = Ressources.ObtenirBitmap("odch_vyzved")
                        Case "3"
                            PB = Ressources.ObtenirBitmap("prich_nevyzv")
                        Case "4"
                            PB = Ressources.ObtenirBitmap("odch_nevyzv")
                        Case "5"
                            PB = Ressources.ObtenirBitmap("odch_obsaz")
                        Case "6"
                            PB = Ressources.ObtenirBitmap("prich_obsaz")
                        Case "8"
                            PB = Ressources.ObtenirBitmap("Zprava")
                        Case Else
                            PB = Ressources.ObtenirBitmap("PB_Nic")
                    End Select
                End If

                Dim PB2 As PictureBox
                PB2 = CType(Ctrl, PictureBox)

                ' A box outside the named set draws its own BackgroundImage when it has one and
                ' also has either a non-empty Tag or the name PB_Detail; every other case draws
                ' PB. Len of a Nothing Tag is 0.
                If isPaintImage = False AndAlso PB2.BackgroundImage IsNot Nothing AndAlso (Len(Ctrl.Tag) <> 0 Or Ctrl.Name = "PB_Detail") Then
                    Dim bground As New Bitmap(PB2.BackgroundImage, TargetRect.Width, TargetRect.Height)

                    TargetGraphics.DrawImageUnscaled(bground, TargetRect)
                    bground.Dispose()
                Else
                    ' Scaling into a new bitmap of the target size and drawing it unscaled places
                    ' it pixel for pixel in TargetRect; the temporary bitmap is disposed straight
                    ' after.
                    Dim img As New Bitmap(PB, TargetRect.Width, TargetRect.Height)

                    TargetGraphics.DrawImageUnscaled(img, TargetRect)
                    img.Dispose()
                End If
            Else
                ' Default search text for highlighting. It is replaced by the lowercased filter
                ' text when the owning list uses UserPolozka and TextBox_Filtr_TelefonniSeznam is
                ' non-empty, or uses HistoryPolozka and TextBox_Filtr_Historie is non-empty.
                Dim text As String = "xcxcxcxcxc"

                ' Ctrl.Parent must be the TemplateItem, whose back-reference leads to the owning
                ' list's template name.
                If CType(Ctrl.Parent, TemplateItem).mTemplateListBoxRef.mTemplItemName = "UserPolozka" And Len(frmClientDORMETOR.TextBox_Filtr_TelefonniSeznam.Text) <> 0 Then
                    text = frmClientDORMETOR.TextBox_Filtr_TelefonniSeznam.Text.ToLower
                End If

                If CType(Ctrl.Parent, TemplateItem).mTemplateListBoxRef.mTemplItemName = "HistoryPolozka" And Len(frmClientDORMETOR.TextBox_Filtr_Historie.Text) <> 0 Then
                    text = frmClientDORMETOR.TextBox_Filtr_Historie.Text.ToLower
                End If

                Dim rez() As String
                Dim x As Integer

                ' Only the four named controls are split, and only when their lowercased text
                ' contains the search text. The split makes rez alternate between the text before
                ' a match, the match in its own casing, and the rest. For example, Main desk
                ' searched for des: InStr finds 6, so rez(0) is Main and a space, rez(1) is des,
                ' left becomes 9, rez(2) is k, and the next InStr finds nothing.
                If Ctrl.Text.ToLower.Contains(text) _
                And (Ctrl.Name = "LblText1" _
                                Or Ctrl.Name = "LinkLabel_Telefon" _
                                Or Ctrl.Name = "TB_Nazev" _
                                Or Ctrl.Name = "LinkLabel1") Then
                    Dim cur As Integer
                    Dim left As Integer

                    x = 1
                    cur = 0
                    left = 1

                    ReDim Preserve rez(cur)

                    rez(0) = Ctrl.Text

                    x = InStr(x, Ctrl.Text, text, CompareMethod.Text)

                    Do While x <> 0
                        ' Each pass grows rez by two and overwrites rez(cur), which held the
                        ' unsplit remainder, with the part before the match. rez(cur + 2) then
                        ' takes the new remainder for the next pass to split.
                        ReDim Preserve rez(cur + 2)
                        rez(cur) = Ctrl.Text.Substring(left - 1, x - left)
                        rez(cur + 1) = Ctrl.Text.Substring(x - 1, Len(text))

                        left = x + Len(text)
                        If left <= Len(Ctrl.Text) Then
                            rez(cur + 2) = Ctrl.Text.Substring(left - 1)

                            x = InStr(left, Ctrl.Text, text, CompareMethod.Text)
                            cur += 2
                        Else
                            rez(cur + 2) = ""
                            x = 0
                        End If
                    Loop
                Else
                    ' Controls that are unmatched or not in the named set draw their whole text as
                    ' one segment.
                    ReDim rez(0)
                    rez(0) = Ctrl.Text
                End If

                Dim fle As Single = 0
                Dim fontNormal As Font = New Font(Ctrl.Font, FontStyle.Regular)
                Dim fontLink As Font = New Font(Ctrl.Font.FontFamily, Ctrl.Font.Size, FontStyle.Underline)

                Dim textBrush As Brush
                If TypeOf Ctrl Is LinkLabel Then
                    textBrush = New SolidBrush(CType(Ctrl, LinkLabel).LinkColor)
                Else
                    textBrush = New SolidBrush(Ctrl.ForeColor)
                End If

                ' Segments are drawn left to right from TargetRect.X, with fle as the running x
                ' offset. A segment equal to the search text, ignoring case, uses the regular font
                ' and a red brush. Other segments use the underlined font for a LinkLabel,
                ' otherwise the control's font, with a brush in the link or fore colour.
                For Each segment As String In rez
                    TargetGraphics.DrawString(segment,
                                              IIf(segment.ToLower = text.ToLower, fontNormal, IIf(TypeOf Ctrl Is LinkLabel, fontLink, Ctrl.Font)),
                                              IIf(segment.ToLower = text.ToLower, Brushes.Red, textBrush),
                                              TargetRect.X + fle,
                                              TargetRect.Y)
                    Dim size2 As SizeF = TargetGraphics.MeasureString(segment, IIf(segment.ToLower = text.ToLower, fontNormal, Ctrl.Font))
                    fle = fle + size2.Width
                    ' After a segment's measured width is added, one measured space width is taken
                    ' off when the segment doesn't end in a space, so the next segment starts
                    ' closer to the previous one. Empty segments add only their measured width.
                    If Len(segment) <> 0 Then
                        If segment.Substring(Len(segment) - 1, 1) <> " " Then
                            fle = fle - TargetGraphics.MeasureString(" ", IIf(segment.ToLower = text.ToLower, fontNormal, Ctrl.Font)).Width
                        End If
                    End If
                Next
                fontNormal.Dispose()
                fontLink.Dispose()
                textBrush.Dispose()
            End If
            targetGraphicsCtrl.Dispose()
            bmpCtrl.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Clicks one template control on the selected row, if it is visible and enabled there. It
    ''' first looks on the template type for a method named after the control: Name plus
    ''' _LinkClicked for a LinkLabel, which gets the control and event args for its first link (or
    ''' Nothing if there are no links), or Name plus _Click, which gets the control and Nothing. The
    ''' method runs on the shared template instance.
    ''' </summary>
    Private Sub PerformControlClick(ByVal Ctrl As Control)
        If GetControlVisible(SelectedIndex, Ctrl.Name) AndAlso GetControlEnabled(SelectedIndex, Ctrl.Name) Then
            ' The shared template holds the row drawn last; the handlers read the selected row.
            mTemplItem.BindingDataInitialization(CType(Items(SelectedIndex), DataRowView))
            Const Flags As BindingFlags = BindingFlags.Instance _
                                            Or BindingFlags.NonPublic _
                                            Or BindingFlags.Public

            Dim ItemName As String

            Dim assemblyName As String = System.Reflection.Assembly.GetEntryAssembly().FullName
            Dim Index As Integer

            Index = assemblyName.IndexOf(",")
            assemblyName = assemblyName.Substring(0, Index)

            ' Same type-name rule as GetUserControlItem; Type.GetType throws if the template type
            ' is missing.
            ItemName = assemblyName & "." & mTemplItemName & ", " & assemblyName

            Dim templItemType As Type = Type.GetType(ItemName, True, True)
            Dim ClickMethod As System.Reflection.MethodInfo
            Dim MethodArgs() As Object = Nothing

            ReDim MethodArgs(1)

            If TypeOf Ctrl Is LinkLabel Then
                ClickMethod = templItemType.GetMethod(Ctrl.Name & "_LinkClicked", Flags)
                MethodArgs(0) = Ctrl

                With TryCast(Ctrl, LinkLabel)
                    If .Links.Count > 0 Then
                        MethodArgs(1) = New LinkLabelLinkClickedEventArgs(.Links(0))
                    Else
                        MethodArgs(1) = Nothing
                    End If
                End With
            Else
                ClickMethod = templItemType.GetMethod(Ctrl.Name & "_Click", Flags)
                MethodArgs(0) = Ctrl
            End If

            ' With no such handler, the control's own protected OnLinkClicked or OnClick is
            ' invoked with one argument: the first link's event args, or Nothing. Only this
            ' fallback repaints a row, namely the one last recorded by OnSelectedIndexChanged.
            If ClickMethod IsNot Nothing Then
                ClickMethod.Invoke(mTemplItem, MethodArgs)
            Else
                ReDim MethodArgs(0)

                Dim ctrlType As Type = Ctrl.GetType

                If TypeOf Ctrl Is LinkLabel Then
                    ClickMethod = ctrlType.GetMethod("OnLinkClicked", Flags)
                    MethodArgs(0) = Ctrl

                    With TryCast(Ctrl, LinkLabel)
                        If .Links.Count > 0 Then
                            MethodArgs(0) = New LinkLabelLinkClickedEventArgs(.Links(0))
                        Else
                            MethodArgs(0) = Nothing
                        End If
                    End With
                Else
                    ClickMethod = ctrlType.GetMethod("OnClick", Flags)
                    MethodArgs(0) = Nothing
                End If

                If ClickMethod IsNot Nothing Then
                    ClickMethod.Invoke(Ctrl, MethodArgs)

                    'ziskam rectangle polozky
                    Me.Invalidate(GetItemRectangle(mLastSelectedIndex))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Double-click counterpart of PerformControlClick. Both control kinds look for Name plus
    ''' _DoubleClick on the template type, and the fallback tries OnLinkDoubleClick or OnDoubleClick
    ''' on the control. OnMouseDoubleClick passes the template itself, so a template named
    ''' UserPolozka needs a UserPolozka_DoubleClick method, and the visible and enabled checks use
    ''' that name.
    ''' </summary>
    Private Sub PerformControlDoubleClick(ByVal Ctrl As Control)
        If GetControlVisible(SelectedIndex, Ctrl.Name) AndAlso GetControlEnabled(SelectedIndex, Ctrl.Name) Then
            ' The shared template holds the row drawn last; the handlers read the selected row.
            mTemplItem.BindingDataInitialization(CType(Items(SelectedIndex), DataRowView))
            Const Flags As BindingFlags = BindingFlags.Instance _
                                            Or BindingFlags.NonPublic _
                                            Or BindingFlags.Public

            Dim ItemName As String

            Dim assemblyName As String = System.Reflection.Assembly.GetEntryAssembly().FullName
            Dim Index As Integer

            Index = assemblyName.IndexOf(",")
            assemblyName = assemblyName.Substring(0, Index)

            ItemName = assemblyName & "." & mTemplItemName & ", " & assemblyName

            Dim templItemType As Type = Type.GetType(ItemName, True, True)
            Dim ClickMethod As System.Reflection.MethodInfo
            Dim MethodArgs() As Object = Nothing

            ReDim MethodArgs(1)

            If TypeOf Ctrl Is LinkLabel Then
                ClickMethod = templItemType.GetMethod(Ctrl.Name & "_DoubleClick", Flags)
                MethodArgs(0) = Ctrl

                With TryCast(Ctrl, LinkLabel)
                    If .Links.Count > 0 Then
                        MethodArgs(1) = New LinkLabelLinkClickedEventArgs(.Links(0))
                    Else
                        MethodArgs(1) = Nothing
                    End If
                End With
            Else
                ClickMethod = templItemType.GetMethod(Ctrl.Name & "_DoubleClick", Flags)
                MethodArgs(0) = Ctrl
            End If

            If ClickMethod IsNot Nothing Then
                ClickMethod.Invoke(mTemplItem, MethodArgs)
            Else
                ReDim MethodArgs(0)

                Dim ctrlType As Type = Ctrl.GetType

                If TypeOf Ctrl Is LinkLabel Then
                    ClickMethod = ctrlType.GetMethod("OnLinkDoubleClick", Flags)
                    MethodArgs(0) = Ctrl

                    With TryCast(Ctrl, LinkLabel)
                        If .Links.Count > 0 Then
                            MethodArgs(0) = New LinkLabelLinkClickedEventArgs(.Links(0))
                        Else
                            MethodArgs(0) = Nothing
                        End If
                    End With
                Else
                    ClickMethod = ctrlType.GetMethod("OnDoubleClick", Flags)
                    MethodArgs(0) = Nothing
                End If

                If ClickMethod IsNot Nothing Then
                    ClickMethod.Invoke(Ctrl, MethodArgs)

                    'ziskam rectangle polozky
                    Me.Invalidate(GetItemRectangle(mLastSelectedIndex))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves mIndexCtrlFocused back to the previous LinkLabel, CheckBox, RadioButton or Button
    ''' among the template's controls; outside tab mode the search starts past the last control.
    ''' With controls Label, LinkLabel, Button, the first Shift+Tab stops at 2 and the next at 1.
    ''' The third steps to 0, finds a Label, and returns False with the index left at 0.
    ''' </summary>
    Private Function FindPreviousFocusIndex() As Boolean
        Dim found As Boolean = False

        If Not mTabMode Then
            mIndexCtrlFocused = mTemplItem.Controls.Count
        End If

        Do While Not found AndAlso mIndexCtrlFocused > 0
            mIndexCtrlFocused -= 1

            If TypeOf mTemplItem.Controls(mIndexCtrlFocused) Is LinkLabel OrElse _
                TypeOf mTemplItem.Controls(mIndexCtrlFocused) Is CheckBox OrElse _
                TypeOf mTemplItem.Controls(mIndexCtrlFocused) Is RadioButton OrElse _
                TypeOf mTemplItem.Controls(mIndexCtrlFocused) Is Button Then

                found = True
            End If
        Loop

        Return found
    End Function

    ''' <summary>
    ''' Forward version of FindPreviousFocusIndex: outside tab mode the search starts before index
    ''' 0, and when no later focusable control exists it returns False with the index left on the
    ''' last control.
    ''' </summary>
    Private Function FindNextFocusIndex() As Boolean
        Dim found As Boolean = False

        If Not mTabMode Then
            mIndexCtrlFocused = -1
        End If

        Do While Not found AndAlso mIndexCtrlFocused < mTemplItem.Controls.Count - 1
            mIndexCtrlFocused += 1

            If TypeOf mTemplItem.Controls(mIndexCtrlFocused) Is LinkLabel OrElse _
                TypeOf mTemplItem.Controls(mIndexCtrlFocused) Is CheckBox OrElse _
                TypeOf mTemplItem.Controls(mIndexCtrlFocused) Is RadioButton OrElse _
                TypeOf mTemplItem.Controls(mIndexCtrlFocused) Is Button Then

                found = True
            End If
        Loop

        Return found
    End Function

    ''' <summary>
    ''' Paints a row only when items exist and the row's DataRowView isn't detached; items must be
    ''' DataRowView, or the cast throws. With a template, a black line is drawn along the row's
    ''' bottom edge for the template's width, the shared template is filled for this row, and
    ''' PaintItem draws its controls. Without a template, the item's ToString text is drawn.
    ''' </summary>
    Protected Overrides Sub OnDrawItem(ByVal e As System.Windows.Forms.DrawItemEventArgs)
        If (Items.Count > 0) AndAlso (CType(Me.Items.Item(e.Index), DataRowView).Row.RowState <> DataRowState.Detached) Then
            e.DrawBackground()

            If e.Index <> -1 Then
                Dim g As Graphics = e.Graphics
                Dim rect As Rectangle = e.Bounds
                Dim color As Color

                ' Window colour for unselected rows and for the CallSA and CallHovory templates;
                ' on other selected rows, Control in tab mode and Highlight otherwise. The
                ' template gets the same colour as its BackColor.
                If ((e.State And DrawItemState.Selected) = 0) Or mTemplItemName = "CallSA" Or mTemplItemName = "CallHovory" Then
                    color = SystemColors.Window
                Else
                    If mTabMode Then
                        color = SystemColors.Control
                    Else
                        color = SystemColors.Highlight
                    End If
                End If

                Using b As New SolidBrush(color)
                    e.Graphics.FillRectangle(b, rect)
                End Using

                If mTemplItemName.Trim.Length Then
                    Dim point1 As New Point(rect.X, _
                                            rect.Bottom - 1)
                    Dim point2 As New Point(rect.X + mTemplItem.Width, _
                                            rect.Bottom - 1)
                    e.Graphics.DrawLine(Pens.Black, point1, point2)

                    mTemplItem.BackColor = color

                    ' In the combined mode, binding runs before the custom initialization, so the
                    ' custom step sees the bound values.
                    If BindingMode = BindingModeType.Automatic Then
                        mTemplItem.BindingDataInitialization(CType(Me.Items.Item(e.Index), DataRowView))
                    ElseIf BindingMode = BindingModeType.Custom Then
                        mTemplItem.RaiseCustomDataInitialization(e.Index, CType(Me.Items.Item(e.Index), DataRowView))
                    Else
                        mTemplItem.BindingDataInitialization(CType(Me.Items.Item(e.Index), DataRowView))
                        mTemplItem.RaiseCustomDataInitialization(e.Index, CType(Me.Items.Item(e.Index), DataRowView))
                    End If

                    PaintItem(e)
                Else
                    Dim color2 As Color

                    If (e.State And DrawItemState.Selected) = 0 Then
                        color2 = SystemColors.ControlText
                    Else
                        color2 = SystemColors.HighlightText
                    End If

                    Using b As New SolidBrush(color2)
                        e.Graphics.DrawString(Items.Item(e.Index).ToString, MyBase.Font, b, New PointF(e.Bounds.X, e.Bounds.Y))
                    End Using
                End If
            End If
        End If

        ' Tab mode leaves out the list's focus rectangle, because PaintItem draws one around the
        ' focused control instead.
        If Not mTabMode Then
            e.DrawFocusRectangle()
        End If

        MyBase.OnDrawItem(e)
    End Sub

    ''' <summary>
    ''' Width is the template's width. Height is the full template Height for an expanded row and
    ''' HeadingHeight for a collapsed one. Without items or a template name, the base sizes stand.
    ''' </summary>
    Protected Overrides Sub OnMeasureItem(ByVal e As System.Windows.Forms.MeasureItemEventArgs)
        If (Items.Count > 0) AndAlso mTemplItemName.Trim.Length Then
            e.ItemWidth = mTemplItem.Width
            If GetItemExpanded(e.Index) Then
                e.ItemHeight = mTemplItem.Height
            Else
                e.ItemHeight = mTemplItem.HeadingHeight
            End If
        End If

        MyBase.OnMeasureItem(e)
    End Sub


    ''' <summary>
    ''' Hit-tests the pressed point against the template controls placed in the selected row,
    ''' subtracting the horizontal value from Scroll.GetScrollBarPos from each control's X. A left
    ''' press on an enabled Button makes it Flat and repaints it in place, and OnMouseUp later
    ''' restores it. The first enabled control hit ends the search. A right press builds the context
    ''' menu for the UserPolozka or HistoryPolozka template.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        Dim Rect As Rectangle
        Dim ctrl As Control
        Dim scrollPos As Integer

        ' The base selects the row under the pointer first, as Windows does before OnMouseDown.
        MyBase.OnMouseDown(e)
        If Items.Count > 0 Then
            ' A left press with no row selected (below the last row) hits no row.
            If e.Button = System.Windows.Forms.MouseButtons.Left AndAlso Me.SelectedIndex >= 0 Then
                Rect = Me.GetItemRectangle(Me.SelectedIndex)
                scrollPos = Scroll.GetScrollBarPos(Me.Handle, Scroll.ScrollBarDirection.SB_HORZ)

                If e.X >= Rect.X _
                    AndAlso e.X <= Rect.X + Rect.Width _
                    AndAlso e.Y >= Rect.Y _
                    AndAlso e.Y <= Rect.Y + Rect.Height Then

                    For Each ctrl In mTemplItem.Controls
                        If e.X >= Rect.X _
                            + ctrl.Bounds.X - scrollPos _
                            AndAlso e.X <= Rect.X _
                            + ctrl.Bounds.X + ctrl.Bounds.Width - scrollPos Then

                            If e.Y >= Rect.Y _
                                + ctrl.Bounds.Y _
                                AndAlso e.Y <= Rect.Y _
                                + ctrl.Bounds.Y + ctrl.Bounds.Height Then

                                If GetControlEnabled(SelectedIndex, ctrl.Name) Then
                                    If TypeOf ctrl Is Button Then
                                        CType(ctrl, Button).FlatStyle = FlatStyle.Flat
                                        Dim rect2 As New Rectangle(Rect.X + ctrl.Bounds.X - scrollPos, _
                                                                    Rect.Y + ctrl.Bounds.Y, _
                                                                    ctrl.Width, _
                                                                    ctrl.Height)
                                        Using g As Graphics = Me.CreateGraphics()
                                            PaintControl(ctrl, g, rect2)
                                        End Using
                                    End If

                                    Exit For
                                End If
                            End If
                        End If
                    Next
                End If
            ElseIf e.Button = System.Windows.Forms.MouseButtons.Right Then
                Dim Rect2 As Rectangle
                ' With no row selected (Mono drops the selection when the bound list changes) Rect2
                ' stays empty, so only the entries that need no row are shown.
                If Me.SelectedIndex >= 0 Then Rect2 = GetItemRectangle(Me.SelectedIndex)

                ' The Delete entry shows only when the pointer lies inside the selected row's
                ' rectangle. The other two entries are enabled from Pravo_VlastniSeznam and
                ' Pravo_CentralniSeznam. The menu is shown, then moved to the pointer's screen
                ' position.
                If Me.mTemplItem.Name = "UserPolozka" Then
                    If e.X >= Rect2.X _
                        AndAlso e.X <= Rect2.X + Rect2.Width _
                        AndAlso e.Y >= Rect2.Y _
                        AndAlso e.Y <= Rect2.Y + Rect2.Height Then

                        frmClientDORMETOR.DeleteToolStripMenuItem.Visible = True
                    Else
                        frmClientDORMETOR.DeleteToolStripMenuItem.Visible = False
                    End If

                    frmClientDORMETOR.PridatKontaktToolStripMenuItem.Enabled = Pravo_VlastniSeznam
                    frmClientDORMETOR.ToolStripMenuItem_Centralni.Enabled = Pravo_CentralniSeznam

                    frmClientDORMETOR.CMenuS_TelSeznam.Show()
                    frmClientDORMETOR.CMenuS_TelSeznam.Left = MousePosition.X
                    frmClientDORMETOR.CMenuS_TelSeznam.Top = MousePosition.Y
                End If

                ' History menu: the three row entries are visible only with the pointer in the
                ' selected row, and the two list entries are enabled from the same rights values.
                If Me.mTemplItem.Name = "HistoryPolozka" Then
                    If e.X >= Rect2.X _
                        AndAlso e.X <= Rect2.X + Rect2.Width _
                        AndAlso e.Y >= Rect2.Y _
                        AndAlso e.Y <= Rect2.Y + Rect2.Height Then

                        frmClientDORMETOR.ToolStripMenuItem_HistoryVlastni.Visible = True
                        frmClientDORMETOR.ToolStripMenuItem_HistoryCentral.Visible = True
                        frmClientDORMETOR.ToolStripMenuItem_KopirujCislo.Visible = True

                        frmClientDORMETOR.ToolStripMenuItem_HistoryVlastni.Enabled = Pravo_VlastniSeznam
                        frmClientDORMETOR.ToolStripMenuItem_HistoryCentral.Enabled = Pravo_CentralniSeznam
                    Else
                        frmClientDORMETOR.ToolStripMenuItem_HistoryVlastni.Visible = False
                        frmClientDORMETOR.ToolStripMenuItem_HistoryCentral.Visible = False
                        frmClientDORMETOR.ToolStripMenuItem_KopirujCislo.Visible = False
                    End If

                    frmClientDORMETOR.CMenuS_History.Show()
                    frmClientDORMETOR.CMenuS_History.Left = MousePosition.X
                    frmClientDORMETOR.CMenuS_History.Top = MousePosition.Y
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A left double-click in the selected row fires the template-level double-click through
    ''' PerformControlDoubleClick on the template itself, unless the pointer is on a child control
    ''' that is visible and enabled there. A hit on a hidden or disabled control keeps Flag True, so
    ''' the row-level double-click still fires. e.Clicks must be 2.
    ''' </summary>
    Protected Overrides Sub OnMouseDoubleClick(ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim Rect As Rectangle
        Dim ctrl As Control
        Dim scrollPos As Integer
        Dim Flag As Boolean = True

        If Items.Count > 0 AndAlso Me.SelectedIndex >= 0 Then
            If e.Button = System.Windows.Forms.MouseButtons.Left Then
                Rect = Me.GetItemRectangle(Me.SelectedIndex)
                scrollPos = Scroll.GetScrollBarPos(Me.Handle, Scroll.ScrollBarDirection.SB_HORZ)

                If e.X >= Rect.X _
                    AndAlso e.X <= Rect.X + Rect.Width _
                    AndAlso e.Y >= Rect.Y _
                    AndAlso e.Y <= Rect.Y + Rect.Height Then

                    For Each ctrl In mTemplItem.Controls
                        If e.X >= Rect.X _
                            + ctrl.Bounds.X - scrollPos _
                            AndAlso e.X <= Rect.X _
                            + ctrl.Bounds.X + ctrl.Bounds.Width - scrollPos Then

                            If e.Y >= Rect.Y _
                                + ctrl.Bounds.Y _
                                AndAlso e.Y <= Rect.Y _
                                + ctrl.Bounds.Y + ctrl.Bounds.Height Then

                                If Not GetControlVisible(SelectedIndex, ctrl.Name) _
                                    OrElse Not GetControlEnabled(SelectedIndex, ctrl.Name) Then

                                    Exit For
                                End If

                                Flag = False

                                Exit For
                            End If
                        End If
                    Next

                    If Flag And e.Clicks = 2 Then
                        PerformControlDoubleClick(mTemplItem)
                    End If
                End If
            End If
        End If

        MyBase.OnMouseDoubleClick(e)
    End Sub

    ''' <summary>
    ''' A left release in the selected row first checks a 12-by-12 pixel square at the row's
    ''' top-left corner, with no scroll offset; a release there toggles the row's expanded state.
    ''' Elsewhere in the row, the first visible and enabled control under the pointer is clicked
    ''' through PerformControlClick, and a Button is first redrawn in Standard style, undoing
    ''' OnMouseDown's Flat style.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        Dim Rect As Rectangle
        Dim ctrl As Control
        Dim scrollPos As Integer
        Dim Flag As Boolean = True

        If Items.Count > 0 AndAlso Me.SelectedIndex >= 0 Then
            If e.Button = System.Windows.Forms.MouseButtons.Left Then
                Rect = Me.GetItemRectangle(Me.SelectedIndex)
                scrollPos = Scroll.GetScrollBarPos(Me.Handle, Scroll.ScrollBarDirection.SB_HORZ)

                If e.X >= Rect.X _
                    AndAlso e.X <= Rect.X + 12 _
                    AndAlso e.Y >= Rect.Y _
                    AndAlso e.Y <= Rect.Y + 12 Then

                    SetItemExpanded(SelectedIndex, Not GetItemExpanded(SelectedIndex))
                ElseIf e.X >= Rect.X _
                    AndAlso e.X <= Rect.X + Rect.Width _
                    AndAlso e.Y >= Rect.Y _
                    AndAlso e.Y <= Rect.Y + Rect.Height Then

                    For Each ctrl In mTemplItem.Controls
                        If e.X >= Rect.X _
                            + ctrl.Bounds.X - scrollPos _
                            AndAlso e.X <= Rect.X _
                            + ctrl.Bounds.X + ctrl.Bounds.Width - scrollPos Then

                            If e.Y >= Rect.Y _
                                + ctrl.Bounds.Y _
                                AndAlso e.Y <= Rect.Y _
                                + ctrl.Bounds.Y + ctrl.Bounds.Height Then

                                If GetControlVisible(SelectedIndex, ctrl.Name) AndAlso _
                                    GetControlEnabled(SelectedIndex, ctrl.Name) Then
                                    Flag = False

                                    If TypeOf ctrl Is Button Then
                                        CType(ctrl, Button).FlatStyle = FlatStyle.Standard
                                        Dim rect3 As New Rectangle(Rect.X + ctrl.Bounds.X - scrollPos, _
                                                                    Rect.Y + ctrl.Bounds.Y, _
                                                                    ctrl.Width, _
                                                                    ctrl.Height)
                                        Using g As Graphics = Me.CreateGraphics()
                                            PaintControl(ctrl, g, rect3)
                                        End Using
                                    End If

                                    PerformControlClick(ctrl)

                                    Exit For
                                End If
                            End If
                        End If
                    Next
                End If
            End If
        End If

        MyBase.OnMouseUp(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        ' Lets this run with TooltipCtrl unset: the failing SetToolTip call is skipped and the
        ' shown flag is still reset.
        On Error Resume Next
        mTooltipCtrl.SetToolTip(Me, "")
        mTooltipDisplayed = False

        MyBase.OnMouseLeave(e)
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        MyBase.OnMouseEnter(e)
    End Sub

    ''' <summary>
    ''' Uses IndexFromPoint rather than the selection, so hovering works on any row. The first
    ''' template control under the pointer sets the cursor and the tooltip, then ends the loop. A
    ''' point inside the row but on no control resets the cursor and the shown flag.
    ''' </summary>
    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim Rect As Rectangle
        Dim ctrl As Control

        Dim scrollPos As Integer
        Dim Flag As Boolean

        If Items.Count > 0 Then
            Dim cursorIndex As Integer

            cursorIndex = IndexFromPoint(e.X, e.Y)
            Flag = False

            If cursorIndex >= 0 Then
                Rect = Me.GetItemRectangle(cursorIndex)
                scrollPos = Scroll.GetScrollBarPos(Me.Handle, Scroll.ScrollBarDirection.SB_HORZ)

                If e.X >= Rect.X _
                            AndAlso e.X <= Rect.X + Rect.Width _
                            AndAlso e.Y >= Rect.Y _
                            AndAlso e.Y <= Rect.Y + Rect.Height Then

                    For Each ctrl In mTemplItem.Controls

                        If e.X >= Rect.X _
                            + ctrl.Bounds.X - scrollPos _
                            AndAlso e.X <= Rect.X _
                            + ctrl.Bounds.X + ctrl.Bounds.Width - scrollPos Then

                            If e.Y >= Rect.Y _
                                + ctrl.Bounds.Y _
                                AndAlso e.Y <= Rect.Y _
                                + ctrl.Bounds.Y + ctrl.Bounds.Height Then

                                Flag = True

                                If GetControlVisible(cursorIndex, ctrl.Name) AndAlso _
                                                                    GetControlEnabled(cursorIndex, ctrl.Name) Then
                                    ' Hand cursor for link labels other than LinkLabelNumber, and
                                    ' for picture boxes outside the named image set whose Tag is
                                    ' non-empty; default cursor for the rest.
                                    If TypeOf ctrl Is LinkLabel AndAlso ctrl.Name <> "LinkLabelNumber" Then
                                        Me.Cursor = Cursors.Hand
                                    ElseIf Not TypeOf ctrl Is PictureBox _
                                        OrElse ctrl.Name = "PB_Typ" _
                                        OrElse ctrl.Name = "PB_Stav" _
                                        OrElse ctrl.Name = "PB_StatusPob" _
                                        OrElse ctrl.Name = "PB_StatusSA" _
                                        OrElse ctrl.Name = "PB_Call_Typ" _
                                        OrElse ctrl.Name = "PB_History" _
                                        OrElse Len(ctrl.Tag) = 0 Then

                                        Me.Cursor = Cursors.Default
                                    Else
                                        Me.Cursor = Cursors.Hand
                                    End If
                                End If

                                ' Hidden controls get no tooltip, and with no ToolTip control the
                                ' loop ends here after any cursor change.
                                If mTooltipCtrl Is Nothing OrElse Not GetControlVisible(cursorIndex, ctrl.Name) Then
                                    Exit For
                                End If

                                Dim index As String = ctrl.Name & cursorIndex.ToString()

                                ' Moving onto a control with a different name clears the current
                                ' tooltip, so the lookup below can set the new one.
                                If (mTooltipDisplayedPolozka <> ctrl.Name) Then
                                    mTooltipDisplayedPolozka = ctrl.Name
                                    mTooltipCtrl.SetToolTip(Me, "")
                                    mTooltipDisplayed = False
                                End If

                                ' Row-specific text wins over the -1 text: for LinkLabel1 on row 4
                                ' the keys tried are LinkLabel14 and then LinkLabel1-1. With
                                ' neither present, the tooltip is cleared.
                                If mTooltipTextList.ContainsKey(index) Then
                                    If Not mTooltipDisplayed Then
                                        mTooltipCtrl.SetToolTip(Me, mTooltipTextList(index).ToString())
                                        mTooltipDisplayed = True
                                    End If
                                Else
                                    index = ctrl.Name & "-1"

                                    If mTooltipTextList.ContainsKey(index) Then
                                        If Not mTooltipDisplayed Then
                                            mTooltipCtrl.SetToolTip(Me, mTooltipTextList(index).ToString())
                                            mTooltipDisplayed = True
                                        End If
                                    Else
                                        mTooltipCtrl.SetToolTip(Me, "")
                                        mTooltipDisplayed = False
                                    End If
                                End If

                                Exit For
                            End If
                        End If
                    Next

                    If Flag = False Then
                        Me.Cursor = Cursors.Default
                        mTooltipDisplayed = False
                    End If
                End If
            End If
        End If

        MyBase.OnMouseMove(e)
    End Sub

    ''' <summary>
    ''' Handles keys before the list does. Left and Right collapse or expand the selected row, Shift
    ''' with them acts on all rows, Tab and Shift+Tab step through the selected row's focusable
    ''' controls, and Return or Space clicks the focused one. A True return skips the list's own
    ''' handling of that key.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case keyData
            ' With no selection (SelectedIndex -1) the row keys do nothing.
            Case Keys.Left
                If SelectedIndex >= 0 Then SetItemExpanded(SelectedIndex, False)

                Return True
            Case Keys.Shift Or Keys.Left
                CollapseAll()

                Return True
            Case Keys.Right
                If SelectedIndex >= 0 Then SetItemExpanded(SelectedIndex, True)

                Return True
            Case Keys.Shift Or Keys.Right
                ExpandAll()

                Return True
            ' When no earlier focusable control is left, tab mode ends and the key goes to the
            ' base processing instead of being consumed.
            Case Keys.Shift Or Keys.Tab
                If mTemplItem IsNot Nothing AndAlso SelectedIndex >= 0 Then
                    If FindPreviousFocusIndex() Then
                        mTabMode = True

                        ' The repaint draws the tab-mode colours and the focus rectangle for the
                        ' newly focused control.
                        Me.Invalidate(GetItemRectangle(SelectedIndex))

                        Return True
                    Else
                        mTabMode = False

                        Return MyBase.ProcessCmdKey(msg, keyData)
                    End If
                Else
                    Return MyBase.ProcessCmdKey(msg, keyData)
                End If
            Case Keys.Tab
                If mTemplItem IsNot Nothing AndAlso SelectedIndex >= 0 Then
                    If FindNextFocusIndex() Then
                        mTabMode = True

                        Me.Invalidate(GetItemRectangle(SelectedIndex))

                        Return True
                    Else
                        mTabMode = False

                        Return MyBase.ProcessCmdKey(msg, keyData)
                    End If
                Else
                    Return MyBase.ProcessCmdKey(msg, keyData)
                End If
            Case Keys.Return
                ' mIndexCtrlFocused can stay set while tab mode is off, so these keys act on
                ' whichever control it last pointed to, in the selected row.
                If mIndexCtrlFocused <> -1 AndAlso SelectedIndex >= 0 Then
                    If TypeOf mTemplItem.Controls(mIndexCtrlFocused) Is LinkLabel OrElse _
                        TypeOf mTemplItem.Controls(mIndexCtrlFocused) Is Button Then

                        Me.PerformControlClick(mTemplItem.Controls(mIndexCtrlFocused))
                    End If
                End If
            ' Neither the Return case nor the Space case has a Return statement, so the function
            ' yields False and the key is still processed normally after the click.
            Case Keys.Space
                If mIndexCtrlFocused <> -1 AndAlso SelectedIndex >= 0 Then
                    If TypeOf mTemplItem.Controls(mIndexCtrlFocused) Is CheckBox OrElse _
                            TypeOf mTemplItem.Controls(mIndexCtrlFocused) Is RadioButton OrElse _
                            TypeOf mTemplItem.Controls(mIndexCtrlFocused) Is Button Then

                        PerformControlClick(mTemplItem.Controls(mIndexCtrlFocused))
                    End If
                End If
            Case Else
                Return MyBase.ProcessCmdKey(msg, keyData)
        End Select
    End Function


    ''' <summary>
    ''' The list builds this subclass as its item store, which is what lets the Items property below
    ''' cast MyBase.Items to it.
    ''' </summary>
    Protected Overrides Function CreateItemCollection() As System.Windows.Forms.ListBox.ObjectCollection
        Return New ObjectCollection(Me)
    End Function


    ''' <summary>
    ''' Only a move to a different row, not a cleared selection, ends tab mode, repaints the row,
    ''' and records it in mLastSelectedIndex.
    ''' </summary>
    Protected Overrides Sub OnSelectedIndexChanged(ByVal e As System.EventArgs)
        If (Me.SelectedIndex <> -1) AndAlso (mLastSelectedIndex <> Me.SelectedIndex) Then
            Dim Rect As Rectangle

            Rect = GetItemRectangle(SelectedIndex)
            mTabMode = False
            Me.Invalidate(Rect)
            mLastSelectedIndex = Me.SelectedIndex
            Rect = GetItemRectangle(mLastSelectedIndex)
            Me.Invalidate(Rect)
        End If

        MyBase.OnSelectedIndexChanged(e)
    End Sub


    ''' <summary>
    ''' Keeps the template at least 300 pixels wide. Above 300, it follows the list width less 16
    ''' with no horizontal scroll bar; at 300 or below, it stays 300 and the list scrolls over a
    ''' 300-pixel extent. For example, a Width of 500 gives a 484-wide template, and 250 gives 300.
    ''' </summary>
    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        If (mTemplItem IsNot Nothing) AndAlso (mFlag_OnSizeChanged) Then
            mFlag_OnSizeChanged = False

            If Me.Width > 300 Then
                Me.HorizontalScrollbar = False
                mTemplItem.Width = Me.Width - 16
            Else
                mTemplItem.Width = 300
                Me.HorizontalExtent = mTemplItem.Width
                Me.HorizontalScrollbar = True
            End If

            mFlag_OnSizeChanged = True
        End If

        MyBase.OnSizeChanged(e)
    End Sub


    ''' <summary>
    ''' Selects how OnDrawItem fills the shared template for each row: Automatic binds the
    ''' DataRowView, Custom raises the custom initialization with the row index, and AutoAndCustom
    ''' does both, in that order.
    ''' </summary>
    Public Enum BindingModeType
        Automatic = 0
        Custom = 1
        AutoAndCustom = 2
    End Enum

    ''' <summary>
    ''' Item store that keeps its owner so Add can set the new row's expanded state.
    ''' </summary>
    Public Class ObjectCollection
        Inherits System.Windows.Forms.ListBox.ObjectCollection
        Private owner As TemplateListBox

        Public Sub New(ByVal owner As TemplateListBox)
            MyBase.New(owner)
            Me.owner = owner
        End Sub

        ''' <summary>
        ''' Appends through the base and returns the new index. SetItemExpanded then changes
        ''' something only if the row is expandable and differs from its default state.
        ''' </summary>
        Public Function Add(ByVal item As Object, ByVal IsCollapsed As Boolean) As Integer
            Dim Index As Integer = MyBase.Add(item)
            ' The expanded state is the flag's opposite, so False expands the new item if it is
            ' expandable.
            Me.owner.SetItemExpanded(Index, Not IsCollapsed)

            Return Index
        End Function
    End Class

    ''' <summary>
    ''' Shadows the base Items with the typed collection; the cast holds because
    ''' CreateItemCollection returns that type.
    ''' </summary>
    Friend Overloads ReadOnly Property Items() As ObjectCollection
        Get
            Return CType(MyBase.Items, ObjectCollection)
        End Get
    End Property


    ''' <summary>
    ''' Returns the single shared template for any row passed in, holding whichever row the last
    ''' draw or click bound. The layout suspend and resume pair runs before it is returned.
    ''' </summary>
    Friend Function Find(ByVal Row As DataRowView) As TemplateItem
        Me.SuspendLayout()
        Me.ResumeLayout()
        Return mTemplItem
    End Function

End Class
