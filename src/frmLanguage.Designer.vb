<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLanguage
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLanguage))
        Me.picFlag = New System.Windows.Forms.PictureBox()
        Me.radEn = New System.Windows.Forms.RadioButton()
        Me.radSK = New System.Windows.Forms.RadioButton()
        Me.radCZ = New System.Windows.Forms.RadioButton()
        Me.Button_OK = New System.Windows.Forms.Button()
        CType(Me.picFlag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picFlag
        '
        resources.ApplyResources(Me.picFlag, "picFlag")
        Me.picFlag.Name = "picFlag"
        Me.picFlag.TabStop = False
        '
        'radEn
        '
        resources.ApplyResources(Me.radEn, "radEn")
        Me.radEn.Name = "radEn"
        Me.radEn.UseVisualStyleBackColor = True
        '
        'radSK
        '
        resources.ApplyResources(Me.radSK, "radSK")
        Me.radSK.Name = "radSK"
        Me.radSK.UseVisualStyleBackColor = True
        '
        'radCZ
        '
        resources.ApplyResources(Me.radCZ, "radCZ")
        Me.radCZ.Checked = True
        Me.radCZ.Name = "radCZ"
        Me.radCZ.TabStop = True
        Me.radCZ.UseVisualStyleBackColor = True
        '
        'Button_OK
        '
        resources.ApplyResources(Me.Button_OK, "Button_OK")
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'frmLanguage
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.radCZ)
        Me.Controls.Add(Me.radSK)
        Me.Controls.Add(Me.radEn)
        Me.Controls.Add(Me.picFlag)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLanguage"
        CType(Me.picFlag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picFlag As System.Windows.Forms.PictureBox
    Friend WithEvents radEn As System.Windows.Forms.RadioButton
    Friend WithEvents radSK As System.Windows.Forms.RadioButton
    Friend WithEvents radCZ As System.Windows.Forms.RadioButton
    Friend WithEvents Button_OK As System.Windows.Forms.Button
End Class
