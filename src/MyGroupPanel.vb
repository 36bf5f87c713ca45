''' <summary>
''' Paints a panel background as a rounded, gradient-filled box. On each paint it builds a
''' PowerPacks RectangleShape from the client size, the border width and the corner radius. It
''' renders the shape into an off-screen bitmap, then stretches that bitmap over the whole client
''' rectangle. The four Friend properties only store values that are read at the next paint, and
''' their setters do not repaint the panel.
''' </summary>
Public Class MyGroupPanel
    Inherits System.Windows.Forms.Panel

    ''' <summary>
    ''' The border width in pixels, and also the inset of the shape from the client edges.
    ''' </summary>
    Private MyBorder As Integer = 1
    Private MyCorner As Integer = 4
    Private MyFillGradient As Color = Color.FromArgb(150, Color.CornflowerBlue)
    Private MyFillColor As Color = Color.FromArgb(150, Color.AliceBlue)

    Protected Overrides Sub OnPaint(ByVal pevent As System.Windows.Forms.PaintEventArgs)
        ' The bitmap is 5 pixels smaller each way than the client area. For example, a 100x60
        ' client gives a 95x55 bitmap, which is scaled back up to 100x60 when drawn. A client area
        ' 5 pixels or smaller in either dimension gives a non-positive bitmap size, which the
        ' Bitmap constructor rejects.
        Dim bm As New Bitmap(Me.ClientRectangle.Width - 5, Me.ClientRectangle.Height - 5)
        Dim rect As New Rectangle(Me.ClientRectangle.Left + MyBorder, Me.ClientRectangle.Top + MyBorder, Me.ClientRectangle.Width - MyBorder, Me.ClientRectangle.Height - MyBorder)
        Dim box As New Microsoft.VisualBasic.PowerPacks.RectangleShape
        MyBase.OnPaint(pevent)
        box.CornerRadius = MyCorner

        box.Left = Me.ClientRectangle.Left + MyBorder
        box.Top = Me.ClientRectangle.Top + MyBorder
        ' With a border of 1 on a 100x60 client, the box is 92 wide and 52 high.
        box.Height = Me.ClientRectangle.Height - (2 * MyBorder) - 6
        box.Width = Me.ClientRectangle.Width - (2 * MyBorder) - 6
        box.Name = "Shape"
        box.Anchor = AnchorStyles.None
        box.BorderWidth = MyBorder
        box.FillColor = MyFillColor
        box.FillGradientColor = MyFillGradient
        box.FillGradientStyle = Microsoft.VisualBasic.PowerPacks.FillGradientStyle.Horizontal
        box.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        box.BorderStyle = Drawing2D.DashStyle.Solid
        box.Visible = True
        box.Show()
        box.DrawToBitmap(bm, rect)
        pevent.Graphics.DrawImage(bm, Me.ClientRectangle)
        ' The bitmap and the shape are recreated on every paint, so both are released here.
        bm.Dispose()
        box.Dispose()
    End Sub


    Friend Property BorderMy As Int32
        Get
            BorderMy = MyBorder
        End Get
        Set(ByVal value As Int32)
            MyBorder = value
        End Set
    End Property

    Friend Property CornerMy As Int32
        Get
            CornerMy = MyCorner
        End Get
        Set(ByVal value As Int32)
            MyCorner = value
        End Set
    End Property

    Friend Property FillGradientMy As Color
        Get
            FillGradientMy = MyFillGradient
        End Get
        Set(ByVal value As Color)
            MyFillGradient = value
        End Set
    End Property

    Friend Property FillColorMy As Color
        Get
            FillColorMy = MyFillColor
        End Get
        Set(ByVal value As Color)
            MyFillColor = value
        End Set
    End Property

End Class
