' Draws a button, then covers its whole client area with a semi-transparent horizontal gradient
' from pale to darker blue.
Imports System.Drawing.Drawing2D
Public Class ButtonColor
    Inherits Button

    Protected Overrides Sub OnPaint(ByVal pevent As System.Windows.Forms.PaintEventArgs)
        ' The base paint runs first, so the gradient, at alpha 150 of 255, tints the text and
        ' border drawn beneath it.
        MyBase.OnPaint(pevent)
        Dim br As LinearGradientBrush
        Dim clrColor1 As Color = Color.FromArgb(150, Color.AliceBlue)
        Dim clrColor2 As Color = Color.FromArgb(150, Color.DodgerBlue)
        br = New LinearGradientBrush(Me.ClientRectangle, clrColor1, clrColor2, LinearGradientMode.Horizontal)
        pevent.Graphics.FillRectangle(br, Me.ClientRectangle)
        br.Dispose()
    End Sub
End Class
