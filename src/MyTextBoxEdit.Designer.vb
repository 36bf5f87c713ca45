<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyTextBoxEdit
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MyTextBoxEdit))
        Me.MyGroupPanel1 = New DalsaRio.MyGroupPanel()
        Me.TextBox2 = New System.Windows.Forms.Label()
        Me.LabelPrvotniText = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.LabelHodnota = New System.Windows.Forms.Label()
        Me.LabelPolozka = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.MyGroupPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MyGroupPanel1
        '
        Me.MyGroupPanel1.Controls.Add(Me.TextBox2)
        Me.MyGroupPanel1.Controls.Add(Me.LabelPrvotniText)
        Me.MyGroupPanel1.Controls.Add(Me.ComboBox1)
        Me.MyGroupPanel1.Controls.Add(Me.LabelHodnota)
        Me.MyGroupPanel1.Controls.Add(Me.LabelPolozka)
        Me.MyGroupPanel1.Controls.Add(Me.TextBox1)
        Me.MyGroupPanel1.Controls.Add(Me.ComboBox2)
        resources.ApplyResources(Me.MyGroupPanel1, "MyGroupPanel1")
        Me.MyGroupPanel1.Name = "MyGroupPanel1"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TextBox2, "TextBox2")
        Me.TextBox2.ForeColor = System.Drawing.Color.DarkGray
        Me.TextBox2.Name = "TextBox2"
        '
        'LabelPrvotniText
        '
        Me.LabelPrvotniText.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.LabelPrvotniText, "LabelPrvotniText")
        Me.LabelPrvotniText.Name = "LabelPrvotniText"
        '
        'ComboBox1
        '
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Sorted = True
        '
        'LabelHodnota
        '
        Me.LabelHodnota.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.LabelHodnota, "LabelHodnota")
        Me.LabelHodnota.Name = "LabelHodnota"
        '
        'LabelPolozka
        '
        Me.LabelPolozka.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.LabelPolozka, "LabelPolozka")
        Me.LabelPolozka.ForeColor = System.Drawing.Color.Navy
        Me.LabelPolozka.Name = "LabelPolozka"
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        '
        'ComboBox2
        '
        resources.ApplyResources(Me.ComboBox2, "ComboBox2")
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Sorted = True
        '
        'MyTextBoxEdit
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.MyGroupPanel1)
        Me.DoubleBuffered = True
        Me.Name = "MyTextBoxEdit"
        Me.MyGroupPanel1.ResumeLayout(False)
        Me.MyGroupPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MyGroupPanel1 As DalsaRio.MyGroupPanel
    Friend WithEvents LabelHodnota As System.Windows.Forms.Label
    Friend WithEvents LabelPolozka As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelPrvotniText As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox

End Class
