' Represents one button of an Outlook-style bar and draws it onto a Graphics surface supplied by
' the owning bar. The font and gradient colors come from the parent OutlookBar, so a parent must
' be set before painting or before setting Image or Text. Those two setters ask the parent to
' repaint. PaintButton picks a gradient from the enabled, selected and hover states, fills and
' outlines the button, then places the text and a centered icon.
Imports System.ComponentModel
Imports System.Drawing

Namespace OutlookStyleControls
Public Class OutlookBarButton

    Private m_enabled As Boolean = True
    <Category("Behavior"), _
     Description("Indicates wether the button is enabled"), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)> Public Property Enabled() As Boolean
        Get
            Return m_enabled
        End Get
        Set(ByVal value As Boolean)
            m_enabled = value
        End Set
    End Property

    Protected m_image As Image = Nothing
    <Category("Data"), _
     Description("The image that will be displayed on the button"), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)> Public Property Image() As Image
        Get
            Return m_image
        End Get
        Set(ByVal value As Image)
            m_image = value
            ' Invalidate makes the parent redraw so the new image shows.
            m_parent.Invalidate()
        End Set
    End Property

    Protected m_tag As Object = Nothing
    <Category("Appearance"), _
     Description("User-defined data to be associated with the button"), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)> Public Property Tag() As Object
        Get
            Return m_tag
        End Get
        Set(ByVal value As Object)
            m_tag = value
        End Set
    End Property

    ''' <summary>
    ''' The parameterless constructor creates a fresh OutlookBar as the parent, so the button has
    ''' one until Parent is changed.
    ''' </summary>
    Public Sub New()
        m_parent = New OutlookBar
    End Sub

    Public Sub New(ByVal parent As OutlookBar)
        m_parent = parent
    End Sub

    Protected m_parent As OutlookBar
    Friend Property Parent() As OutlookBar
        Get
            Return m_parent
        End Get
        Set(ByVal value As OutlookBar)
            m_parent = value
        End Set
    End Property

    Protected m_text As String = ""
    <Category("Appearance"), _
     Description("The text that will be displayed on the button"), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)> Public Property Text() As String
        Get
            Return m_text
        End Get
        Set(ByVal value As String)
            m_text = value
            m_parent.Invalidate()
        End Set
    End Property

    Protected m_height As Integer
    Public ReadOnly Property Height() As Integer
        Get
            ' The fallback sizes of 50 and 60 apply only when there is no parent.
            If m_parent Is Nothing Then Return 50
            Return m_parent.ButtonHeight
        End Get
    End Property

    Public ReadOnly Property Width() As Integer
        Get
            If m_parent Is Nothing Then Return 60
            ' The button is 2 pixels narrower than the bar, so a bar 200 wide gives 198.
            Return m_parent.Width - 2
        End Get
    End Property

    Public Sub PaintButton(ByVal graphics As Graphics, ByVal x As Integer, ByVal y As Integer, ByVal IsSelected As Boolean, ByVal IsHovering As Boolean)
        Dim rect As New Rectangle(0, y, Width, Height)
        Dim brush As Brush
        If m_enabled Then
            If IsSelected Then
                ' When selected and hovered, the selected gradient is reversed: at angle 90 the
                ' first color is at the top, so the dark color moves to the top.
                If IsHovering Then
                    brush = New Drawing2D.LinearGradientBrush(rect, m_parent.GradientButtonSelectedDark, m_parent.GradientButtonSelectedLight, 90.0F)
                Else
                    brush = New Drawing2D.LinearGradientBrush(rect, m_parent.GradientButtonSelectedLight, m_parent.GradientButtonSelectedDark, 90.0F)
                End If
            Else
                If IsHovering Then
                    brush = New Drawing2D.LinearGradientBrush(rect, m_parent.GradientButtonHoverLight, m_parent.GradientButtonHoverDark, 90.0F)
                Else
                    brush = New Drawing2D.LinearGradientBrush(rect, m_parent.GradientButtonNormalLight, m_parent.GradientButtonNormalDark, 90.0F)
                End If
            End If
        Else
            ' A disabled button always uses the normal gradient, ignoring selection and hover.
            brush = New Drawing2D.LinearGradientBrush(rect, m_parent.GradientButtonNormalLight, m_parent.GradientButtonNormalDark, 90.0F)
        End If
        graphics.FillRectangle(brush, x, y, Width, Height)
        ' The outline is offset by one pixel and shrunk by 2 so it stays inside the filled area.
        graphics.DrawRectangle(Pens.Black, x + 1, y + 1, Width - 2, Height - 2)
        brush.Dispose()
        ' Text starts at x 36, right of the icon column, and is centered vertically. For example,
        ' with y 0, height 50 and font height 14, its top is 25 - 7 = 18.
        If Me.Text.Length > 0 Then graphics.DrawString(Me.Text, m_parent.Font, Brushes.Black, 36.0F, CSng((y + Height / 2) - (m_parent.Font.Height / 2)))
        ' The image is centered on x 18 and on the button's vertical middle. For example, a
        ' 16-pixel image at y 0 with height 50 is drawn at (10, 17).
        If Not (m_image Is Nothing) Then graphics.DrawImage(m_image, CSng(18 - m_image.Width / 2), CSng((y + Height / 2) - (m_image.Height / 2)), CSng(m_image.Width), CSng(m_image.Height))
    End Sub

End Class
End Namespace
