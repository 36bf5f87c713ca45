<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearch))
        Me.CmdPrevFind = New System.Windows.Forms.Button
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.cmdNextFind = New System.Windows.Forms.Button
        Me.MyGroupPanel1 = New MyGroupPanel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Opt1 = New System.Windows.Forms.RadioButton
        Me.Opt0 = New System.Windows.Forms.RadioButton
        Me.TxtFind1 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TxtFind3 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxtFind4 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtFind5 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtFind2 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtFind0 = New System.Windows.Forms.TextBox
        Me.LblS1 = New System.Windows.Forms.Label
        Me.MyGroupPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdPrevFind
        '
        resources.ApplyResources(Me.CmdPrevFind, "CmdPrevFind")
        Me.CmdPrevFind.Name = "CmdPrevFind"
        Me.CmdPrevFind.UseVisualStyleBackColor = True
        '
        'cmdSearch
        '
        resources.ApplyResources(Me.cmdSearch, "cmdSearch")
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'cmdNextFind
        '
        resources.ApplyResources(Me.cmdNextFind, "cmdNextFind")
        Me.cmdNextFind.Name = "cmdNextFind"
        Me.cmdNextFind.UseVisualStyleBackColor = True
        '
        'MyGroupPanel1
        '
        Me.MyGroupPanel1.Controls.Add(Me.GroupBox1)
        Me.MyGroupPanel1.Controls.Add(Me.TxtFind1)
        Me.MyGroupPanel1.Controls.Add(Me.Label5)
        Me.MyGroupPanel1.Controls.Add(Me.TxtFind3)
        Me.MyGroupPanel1.Controls.Add(Me.Label4)
        Me.MyGroupPanel1.Controls.Add(Me.TxtFind4)
        Me.MyGroupPanel1.Controls.Add(Me.Label3)
        Me.MyGroupPanel1.Controls.Add(Me.TxtFind5)
        Me.MyGroupPanel1.Controls.Add(Me.Label2)
        Me.MyGroupPanel1.Controls.Add(Me.TxtFind2)
        Me.MyGroupPanel1.Controls.Add(Me.Label1)
        Me.MyGroupPanel1.Controls.Add(Me.TxtFind0)
        Me.MyGroupPanel1.Controls.Add(Me.LblS1)
        resources.ApplyResources(Me.MyGroupPanel1, "MyGroupPanel1")
        Me.MyGroupPanel1.Name = "MyGroupPanel1"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Opt1)
        Me.GroupBox1.Controls.Add(Me.Opt0)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Opt1
        '
        resources.ApplyResources(Me.Opt1, "Opt1")
        Me.Opt1.Name = "Opt1"
        Me.Opt1.TabStop = True
        Me.Opt1.UseVisualStyleBackColor = True
        '
        'Opt0
        '
        resources.ApplyResources(Me.Opt0, "Opt0")
        Me.Opt0.Checked = True
        Me.Opt0.Name = "Opt0"
        Me.Opt0.TabStop = True
        Me.Opt0.UseVisualStyleBackColor = True
        '
        'TxtFind1
        '
        resources.ApplyResources(Me.TxtFind1, "TxtFind1")
        Me.TxtFind1.Name = "TxtFind1"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Name = "Label5"
        '
        'TxtFind3
        '
        resources.ApplyResources(Me.TxtFind3, "TxtFind3")
        Me.TxtFind3.Name = "TxtFind3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'TxtFind4
        '
        resources.ApplyResources(Me.TxtFind4, "TxtFind4")
        Me.TxtFind4.Name = "TxtFind4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'TxtFind5
        '
        resources.ApplyResources(Me.TxtFind5, "TxtFind5")
        Me.TxtFind5.Name = "TxtFind5"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'TxtFind2
        '
        resources.ApplyResources(Me.TxtFind2, "TxtFind2")
        Me.TxtFind2.Name = "TxtFind2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'TxtFind0
        '
        resources.ApplyResources(Me.TxtFind0, "TxtFind0")
        Me.TxtFind0.Name = "TxtFind0"
        '
        'LblS1
        '
        resources.ApplyResources(Me.LblS1, "LblS1")
        Me.LblS1.BackColor = System.Drawing.Color.Transparent
        Me.LblS1.Name = "LblS1"
        '
        'frmSearch
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.MyGroupPanel1)
        Me.Controls.Add(Me.cmdNextFind)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.CmdPrevFind)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSearch"
        Me.MyGroupPanel1.ResumeLayout(False)
        Me.MyGroupPanel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CmdPrevFind As System.Windows.Forms.Button
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents cmdNextFind As System.Windows.Forms.Button
    Friend WithEvents MyGroupPanel1 As MyGroupPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Opt1 As System.Windows.Forms.RadioButton
    Friend WithEvents Opt0 As System.Windows.Forms.RadioButton
    Friend WithEvents TxtFind1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtFind3 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtFind4 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtFind5 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtFind2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtFind0 As System.Windows.Forms.TextBox
    Friend WithEvents LblS1 As System.Windows.Forms.Label
End Class
