<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CallSA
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CallSA))
        Me.LblTextName = New System.Windows.Forms.Label()
        Me.PB_StatusPob = New System.Windows.Forms.PictureBox()
        Me.PB_StatusSA = New System.Windows.Forms.PictureBox()
        Me.Lbl_SAName = New System.Windows.Forms.Label()
        CType(Me.PB_StatusPob, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_StatusSA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblTextName
        '
        resources.ApplyResources(Me.LblTextName, "LblTextName")
        Me.LblTextName.Name = "LblTextName"
        '
        'PB_StatusPob
        '
        Me.PB_StatusPob.BackgroundImage = My.Resources.Res_Polozka.PB_Typ_0_small
        resources.ApplyResources(Me.PB_StatusPob, "PB_StatusPob")
        Me.PB_StatusPob.Name = "PB_StatusPob"
        Me.PB_StatusPob.TabStop = False
        '
        'PB_StatusSA
        '
        Me.PB_StatusSA.BackgroundImage = My.Resources.Res_Polozka.PB_Typ_0_small
        resources.ApplyResources(Me.PB_StatusSA, "PB_StatusSA")
        Me.PB_StatusSA.Name = "PB_StatusSA"
        Me.PB_StatusSA.TabStop = False
        '
        'Lbl_SAName
        '
        resources.ApplyResources(Me.Lbl_SAName, "Lbl_SAName")
        Me.Lbl_SAName.Name = "Lbl_SAName"
        '
        'CallSA
        '
        Me.Controls.Add(Me.PB_StatusSA)
        Me.Controls.Add(Me.LblTextName)
        Me.Controls.Add(Me.PB_StatusPob)
        Me.Controls.Add(Me.Lbl_SAName)
        Me.HeadingHeight = 30
        Me.Name = "CallSA"
        resources.ApplyResources(Me, "$this")
        CType(Me.PB_StatusPob, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_StatusSA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents LblTextName As System.Windows.Forms.Label
    Friend WithEvents PB_StatusPob As System.Windows.Forms.PictureBox
    Friend WithEvents PB_StatusSA As System.Windows.Forms.PictureBox
    Friend WithEvents Lbl_SAName As System.Windows.Forms.Label

End Class
