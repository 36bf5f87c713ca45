<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditAddContacts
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditAddContacts))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.MyGroupPanel2 = New DalsaRio.MyGroupPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_Zpet = New System.Windows.Forms.Button()
        Me.Button_EditUlozit = New System.Windows.Forms.Button()
        Me.Button_AddField = New System.Windows.Forms.Button()
        Me.MyTextBoxEdit_Home = New DalsaRio.MyTextBoxEdit()
        Me.MyTextBoxEdit_Mobil = New DalsaRio.MyTextBoxEdit()
        Me.MyTextBoxEdit_TelefonniCislo = New DalsaRio.MyTextBoxEdit()
        Me.MyTextBoxEdit_Organizace = New DalsaRio.MyTextBoxEdit()
        Me.MyTextBox_Prijmeni = New DalsaRio.MyTextBoxEdit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.MyGroupPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer1.Panel1.Controls.Add(Me.MyGroupPanel2)
        '
        'SplitContainer1.Panel2
        '
        resources.ApplyResources(Me.SplitContainer1.Panel2, "SplitContainer1.Panel2")
        Me.SplitContainer1.Panel2.Controls.Add(Me.MyTextBoxEdit_Home)
        Me.SplitContainer1.Panel2.Controls.Add(Me.MyTextBoxEdit_Mobil)
        Me.SplitContainer1.Panel2.Controls.Add(Me.MyTextBoxEdit_TelefonniCislo)
        Me.SplitContainer1.Panel2.Controls.Add(Me.MyTextBoxEdit_Organizace)
        Me.SplitContainer1.Panel2.Controls.Add(Me.MyTextBox_Prijmeni)
        '
        'MyGroupPanel2
        '
        Me.MyGroupPanel2.BackColor = System.Drawing.Color.Transparent
        Me.MyGroupPanel2.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.MyGroupPanel2, "MyGroupPanel2")
        Me.MyGroupPanel2.Name = "MyGroupPanel2"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Zpet, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button_EditUlozit, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button_AddField, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Button_Zpet
        '
        Me.Button_Zpet.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.Button_Zpet, "Button_Zpet")
        Me.Button_Zpet.Name = "Button_Zpet"
        Me.Button_Zpet.UseVisualStyleBackColor = True
        '
        'Button_EditUlozit
        '
        resources.ApplyResources(Me.Button_EditUlozit, "Button_EditUlozit")
        Me.Button_EditUlozit.Name = "Button_EditUlozit"
        Me.Button_EditUlozit.UseVisualStyleBackColor = True
        '
        'Button_AddField
        '
        resources.ApplyResources(Me.Button_AddField, "Button_AddField")
        Me.Button_AddField.Name = "Button_AddField"
        Me.Button_AddField.UseVisualStyleBackColor = True
        '
        'MyTextBoxEdit_Home
        '
        resources.ApplyResources(Me.MyTextBoxEdit_Home, "MyTextBoxEdit_Home")
        Me.MyTextBoxEdit_Home.Name = "MyTextBoxEdit_Home"
        '
        'MyTextBoxEdit_Mobil
        '
        resources.ApplyResources(Me.MyTextBoxEdit_Mobil, "MyTextBoxEdit_Mobil")
        Me.MyTextBoxEdit_Mobil.Name = "MyTextBoxEdit_Mobil"
        '
        'MyTextBoxEdit_TelefonniCislo
        '
        resources.ApplyResources(Me.MyTextBoxEdit_TelefonniCislo, "MyTextBoxEdit_TelefonniCislo")
        Me.MyTextBoxEdit_TelefonniCislo.Name = "MyTextBoxEdit_TelefonniCislo"
        '
        'MyTextBoxEdit_Organizace
        '
        resources.ApplyResources(Me.MyTextBoxEdit_Organizace, "MyTextBoxEdit_Organizace")
        Me.MyTextBoxEdit_Organizace.Name = "MyTextBoxEdit_Organizace"
        '
        'MyTextBox_Prijmeni
        '
        resources.ApplyResources(Me.MyTextBox_Prijmeni, "MyTextBox_Prijmeni")
        Me.MyTextBox_Prijmeni.Name = "MyTextBox_Prijmeni"
        '
        'frmEditAddContacts
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmEditAddContacts"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.MyGroupPanel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MyTextBox_Prijmeni As DalsaRio.MyTextBoxEdit
    Friend WithEvents Button_EditUlozit As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Button_Zpet As System.Windows.Forms.Button
    Friend WithEvents MyTextBoxEdit_Organizace As DalsaRio.MyTextBoxEdit
    Friend WithEvents MyTextBoxEdit_Home As DalsaRio.MyTextBoxEdit
    Friend WithEvents MyTextBoxEdit_Mobil As DalsaRio.MyTextBoxEdit
    Friend WithEvents MyTextBoxEdit_TelefonniCislo As DalsaRio.MyTextBoxEdit
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_AddField As System.Windows.Forms.Button
    Friend WithEvents MyGroupPanel2 As DalsaRio.MyGroupPanel
End Class
