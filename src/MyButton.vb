''' <summary>
''' Button-style control that paints one of four images stretched over its client area and switches
''' between them on mouse down, enter, leave and up. Image_Akt remembers the image for the latest
''' mouse state, even while the control is disabled. This lets OnEnabledChanged restore the right
''' image when the control is enabled again, using the Up image if none was set. While Enabled is
''' False, the disabled image is shown in place of all the others. Each image setter calls
''' Invalidate, so OnPaint redraws with the new background.
''' </summary>
Public Class MyButton
    Dim Image_UP As Image = Nothing
    Dim Image_Down As Image = Nothing
    Dim Image_Enter As Image = Nothing
    Dim Image_Disable As Image = Nothing
    Dim Image_Akt As Image = Nothing
    Dim TooltipTextT As String

    Protected Overrides Sub OnEnabledChanged(ByVal e As System.EventArgs)
        If Me.Enabled Then
            ' Before any mouse event or SetImage_Up, Image_Akt is Nothing, so the Up image is
            ' used.
            If Image_Akt Is Nothing Then Image_Akt = Image_UP
            MyBase.BackgroundImage = Image_Akt
        Else
            MyBase.BackgroundImage = Image_Disable
        End If

        MyBase.OnEnabledChanged(e)
        ' Forces a repaint, because OnPaint draws the background image itself.
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Recorded even when disabled, so enabling the control later shows the image for the last
        ' mouse state.
        Image_Akt = Image_Down
        If Me.Enabled Then
            MyBase.BackgroundImage = Image_Down
        Else
            MyBase.BackgroundImage = Image_Disable
        End If
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        Image_Akt = Image_Enter
        If Me.Enabled Then
            MyBase.BackgroundImage = Image_Enter
        Else
            MyBase.BackgroundImage = Image_Disable
        End If
        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        Image_Akt = Image_UP
        If Me.Enabled Then
            MyBase.BackgroundImage = Image_UP
        Else
            MyBase.BackgroundImage = Image_Disable
        End If
        MyBase.OnMouseLeave(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        Image_Akt = Image_Enter
        If Me.Enabled Then
            MyBase.BackgroundImage = Image_Enter
        Else
            MyBase.BackgroundImage = Image_Disable
        End If
        MyBase.OnMouseUp(e)
    End Sub

    <System.ComponentModel.Browsable(True)> _
    Public WriteOnly Property SetImage_Up() As Image
        Set(ByVal Value As System.Drawing.Image)
            Image_UP = Value
            ' Makes Up the current image, shown at once while the button is enabled.
            Image_Akt = Image_UP
            If Me.Enabled Then MyBase.BackgroundImage = Image_UP
            Me.Invalidate()
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public WriteOnly Property SetImage_Down() As Image
        Set(ByVal Value As System.Drawing.Image)
            ' Only stored; the Down and Enter images appear at the next matching mouse event.
            Image_Down = Value
            Me.Invalidate()
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public WriteOnly Property SetImage_Enter() As Image
        Set(ByVal Value As System.Drawing.Image)
            Image_Enter = Value
            Me.Invalidate()
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public WriteOnly Property SetImage_Disable() As Image
        Set(ByVal Value As System.Drawing.Image)
            Image_Disable = Value
            ' Shown at once only while disabled; when enabled, it waits until Enabled turns False.
            If Not Me.Enabled Then MyBase.BackgroundImage = Image_Disable
            Me.Invalidate()
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
    Public Property ToolTipText() As String
        Get
            Return Me.TooltipTextT
        End Get
        Set(ByVal Value As String)
            TooltipTextT = Value
            Me.Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal pevent As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(pevent)
        ' Clearing wipes whatever the base painted, so only the stretched image is visible. A
        ' transparent back colour keeps the parent's background that the base painted.
        If Me.BackColor.A = 255 Then pevent.Graphics.Clear(Me.BackColor)
        If Not Me.BackgroundImage Is Nothing Then
            pevent.Graphics.DrawImage(Me.BackgroundImage, Me.ClientRectangle)
            ' Only a control with this exact name has its Text drawn, in black at x 0, y 20 over
            ' the image.
            If Me.Name = "MyButton_Stredni" Then pevent.Graphics.DrawString(Me.Text, Me.Font, Brushes.Black, 0, 20)
        End If
    End Sub
End Class
