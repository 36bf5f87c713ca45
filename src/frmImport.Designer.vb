<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImport))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.OptOdd2 = New System.Windows.Forms.RadioButton()
        Me.OptOdd1 = New System.Windows.Forms.RadioButton()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OptSez1 = New System.Windows.Forms.RadioButton()
        Me.OptSez2 = New System.Windows.Forms.RadioButton()
        Me.OptSez3 = New System.Windows.Forms.RadioButton()
        Me.ChkUvoz = New System.Windows.Forms.CheckBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.CmdOutlook = New System.Windows.Forms.Button()
        Me.Import = New System.Windows.Forms.Button()
        Me.Export = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.OptOdd2)
        Me.GroupBox1.Controls.Add(Me.OptOdd1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'OptOdd2
        '
        resources.ApplyResources(Me.OptOdd2, "OptOdd2")
        Me.OptOdd2.Name = "OptOdd2"
        Me.OptOdd2.TabStop = True
        Me.OptOdd2.UseVisualStyleBackColor = True
        '
        'OptOdd1
        '
        resources.ApplyResources(Me.OptOdd1, "OptOdd1")
        Me.OptOdd1.Checked = True
        Me.OptOdd1.Name = "OptOdd1"
        Me.OptOdd1.TabStop = True
        Me.OptOdd1.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.OptSez1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.OptSez2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.OptSez3, 2, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'OptSez1
        '
        resources.ApplyResources(Me.OptSez1, "OptSez1")
        Me.OptSez1.Checked = True
        Me.OptSez1.Name = "OptSez1"
        Me.OptSez1.TabStop = True
        Me.OptSez1.UseVisualStyleBackColor = True
        '
        'OptSez2
        '
        resources.ApplyResources(Me.OptSez2, "OptSez2")
        Me.OptSez2.Name = "OptSez2"
        Me.OptSez2.TabStop = True
        Me.OptSez2.UseVisualStyleBackColor = True
        '
        'OptSez3
        '
        resources.ApplyResources(Me.OptSez3, "OptSez3")
        Me.OptSez3.Name = "OptSez3"
        Me.OptSez3.UseVisualStyleBackColor = True
        '
        'ChkUvoz
        '
        resources.ApplyResources(Me.ChkUvoz, "ChkUvoz")
        Me.ChkUvoz.Name = "ChkUvoz"
        Me.ChkUvoz.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Step = 1
        '
        'CmdOutlook
        '
        resources.ApplyResources(Me.CmdOutlook, "CmdOutlook")
        Me.CmdOutlook.Name = "CmdOutlook"
        Me.CmdOutlook.UseVisualStyleBackColor = True
        '
        'Import
        '
        resources.ApplyResources(Me.Import, "Import")
        Me.Import.Name = "Import"
        Me.Import.UseVisualStyleBackColor = True
        '
        'Export
        '
        resources.ApplyResources(Me.Export, "Export")
        Me.Export.Name = "Export"
        Me.Export.UseVisualStyleBackColor = True
        '
        'frmImport
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Export)
        Me.Controls.Add(Me.Import)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.CmdOutlook)
        Me.Controls.Add(Me.ChkUvoz)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmImport"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BottomToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents TopToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents RightToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents LeftToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents ContentPanel As System.Windows.Forms.ToolStripContentPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents OptOdd2 As System.Windows.Forms.RadioButton
    Friend WithEvents OptOdd1 As System.Windows.Forms.RadioButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OptSez1 As System.Windows.Forms.RadioButton
    Friend WithEvents OptSez2 As System.Windows.Forms.RadioButton
    Friend WithEvents OptSez3 As System.Windows.Forms.RadioButton
    Friend WithEvents ChkUvoz As System.Windows.Forms.CheckBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents CmdOutlook As System.Windows.Forms.Button
    Friend WithEvents Import As System.Windows.Forms.Button
    Friend WithEvents Export As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
End Class
