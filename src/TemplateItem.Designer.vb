Option Strict Off
Option Explicit On
<Global.System.Drawing.ToolboxBitmapAttribute(GetType(TemplateItem), "TemplateItem.bmp")> Partial Class TemplateItem
    Inherits System.Windows.Forms.UserControl

    'Control overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If mDataBindingItemList IsNot Nothing Then
                mDataBindingItemList.Clear()
            End If
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'The Windows Form designer requires the following procedure
    'It may be modified using the Windows Form designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TemplateItem))
        Me.SuspendLayout()
        '
        'TemplateItem
        '
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.DoubleBuffered = True
        Me.Name = "TemplateItem"
        resources.ApplyResources(Me, "$this")
        Me.ResumeLayout(False)

    End Sub
End Class
