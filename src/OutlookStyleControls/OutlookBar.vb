Imports System.Drawing

Namespace OutlookStyleControls
''' <summary>
''' A bar that paints its OutlookBarButtons one under another. The button under the mouse is
''' painted hovering; a click selects it and raises Click with the selected button.
''' </summary>
Public Class OutlookBar
    Inherits Control

    Public Class ButtonClickEventArgs
        Inherits EventArgs
        ''' <summary>
        ''' The button that was selected when the click happened.
        ''' </summary>
        Public ReadOnly SelectedButton As OutlookBarButton

        Public Sub New(ByVal SelectedButton As OutlookBarButton)
            Me.SelectedButton = SelectedButton
        End Sub
    End Class

    ''' <summary>Adding a button makes this bar its parent.</summary>
    Public Class OutlookBarButtonCollection
        Inherits System.Collections.ObjectModel.Collection(Of OutlookBarButton)
        Private ReadOnly m_bar As OutlookBar

        ''' <summary>
        ''' Only OutlookBar can create this collection, and it passes itself in so that added
        ''' buttons can be given their parent.
        ''' </summary>
        Friend Sub New(ByVal bar As OutlookBar)
            m_bar = bar
        End Sub

        ''' <summary>
        ''' Collection(Of T) sends both Add and Insert through InsertItem. Each added button
        ''' therefore gets this bar as its Parent, and the bar repaints.
        ''' </summary>
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As OutlookBarButton)
            MyBase.InsertItem(index, item)
            item.Parent = m_bar
            m_bar.Invalidate()
        End Sub
    End Class

    ''' <summary>
    ''' Shadows hides Control.Click, so handlers attached through the bar receive the selected
    ''' button in ButtonClickEventArgs.
    ''' </summary>
    Public Shadows Event Click(ByVal sender As Object, ByVal e As ButtonClickEventArgs)

    ''' <summary>
    ''' A value of -1 means no button is under the mouse.
    ''' </summary>
    Private m_hover As Integer = -1
    Public ReadOnly Property Buttons As OutlookBarButtonCollection
    Public Property SelectedButton As OutlookBarButton
    Public Property ButtonHeight As Integer = 30
    Public Property GradientButtonNormalLight As Color = Color.White
    Public Property GradientButtonNormalDark As Color = Color.LightSteelBlue
    Public Property GradientButtonHoverLight As Color = Color.LightYellow
    Public Property GradientButtonHoverDark As Color = Color.Gold
    Public Property GradientButtonSelectedLight As Color = Color.Moccasin
    Public Property GradientButtonSelectedDark As Color = Color.Orange

    Public Sub New()
        Buttons = New OutlookBarButtonCollection(Me)
        DoubleBuffered = True
    End Sub

    ''' <summary>
    ''' The index comes from integer division of y by ButtonHeight. For example, with a height of
    ''' 30, y = 65 gives index 2, but with only two buttons the result is -1. A negative y also
    ''' gives -1.
    ''' </summary>
    Private Function ButtonAt(ByVal y As Integer) As Integer
        Dim index As Integer = y \ ButtonHeight
        Return If(y >= 0 AndAlso index < Buttons.Count, index, -1)
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        For i As Integer = 0 To Buttons.Count - 1
            ' Buttons are stacked from the top at i * ButtonHeight. Selection is matched by
            ' reference and hover by index.
            Buttons(i).PaintButton(e.Graphics, 0, i * ButtonHeight, Buttons(i) Is SelectedButton, i = m_hover)
        Next
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        ' The bar repaints only when the hovered index changes, not on every mouse move.
        If ButtonAt(e.Y) <> m_hover Then
            m_hover = ButtonAt(e.Y)
            Invalidate()
        End If
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        MyBase.OnMouseLeave(e)
        ' Without this reset, the last button under the mouse would stay painted as hovering.
        m_hover = -1
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
        MyBase.OnMouseClick(e)
        Dim index As Integer = ButtonAt(e.Y)
        ' A click below the last button or on a disabled button leaves the selection unchanged and
        ' raises no event.
        If index < 0 OrElse Not Buttons(index).Enabled Then Exit Sub
        SelectedButton = Buttons(index)
        Invalidate()
        RaiseEvent Click(Me, New ButtonClickEventArgs(SelectedButton))
    End Sub
End Class
End Namespace
