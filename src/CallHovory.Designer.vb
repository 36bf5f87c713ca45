<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CallHovory
    Inherits TemplateItem

    'Control overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    ' Note: The following procedure is required by the Control Designer
    ' It can be modified using the Control Designer.  Do not modify it 
    ' using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CallHovory))
        Me.LblTextKontaktu = New System.Windows.Forms.Label()
        Me.PB_Call_Typ = New System.Windows.Forms.PictureBox()
        Me.Lbl_Skupina = New System.Windows.Forms.Label()
        Me.Lbl_Predano = New System.Windows.Forms.Label()
        CType(Me.PB_Call_Typ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblTextKontaktu
        '
        resources.ApplyResources(Me.LblTextKontaktu, "LblTextKontaktu")
        Me.LblTextKontaktu.Name = "LblTextKontaktu"
        '
        'PB_Call_Typ
        '
        Me.PB_Call_Typ.BackgroundImage = My.Resources.Res_Polozka.PB_Typ_0_small
        resources.ApplyResources(Me.PB_Call_Typ, "PB_Call_Typ")
        Me.PB_Call_Typ.Name = "PB_Call_Typ"
        Me.PB_Call_Typ.TabStop = False
        '
        'Lbl_Skupina
        '
        resources.ApplyResources(Me.Lbl_Skupina, "Lbl_Skupina")
        Me.Lbl_Skupina.Name = "Lbl_Skupina"
        '
        'Lbl_Predano
        '
        resources.ApplyResources(Me.Lbl_Predano, "Lbl_Predano")
        Me.Lbl_Predano.Name = "Lbl_Predano"
        '
        'CallHovory
        '
        Me.Controls.Add(Me.Lbl_Predano)
        Me.Controls.Add(Me.Lbl_Skupina)
        Me.Controls.Add(Me.LblTextKontaktu)
        Me.Controls.Add(Me.PB_Call_Typ)
        Me.Name = "CallHovory"
        resources.ApplyResources(Me, "$this")
        CType(Me.PB_Call_Typ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents LblTextKontaktu As System.Windows.Forms.Label
    Friend WithEvents PB_Call_Typ As System.Windows.Forms.PictureBox
    Friend WithEvents Lbl_Skupina As System.Windows.Forms.Label
    Friend WithEvents Lbl_Predano As System.Windows.Forms.Label

End Class
