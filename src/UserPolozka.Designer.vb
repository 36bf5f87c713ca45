<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserPolozka
    Inherits DalsaRio.TemplateItem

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserPolozka))
        Me.LblText1 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.PB_Detail = New System.Windows.Forms.PictureBox()
        Me.PB_Stav = New System.Windows.Forms.PictureBox()
        Me.PB_Typ = New System.Windows.Forms.PictureBox()
        Me.PB_HomePhone = New System.Windows.Forms.PictureBox()
        Me.PB_Mobile = New System.Windows.Forms.PictureBox()
        Me.PB_TelephoneNumber = New System.Windows.Forms.PictureBox()
        CType(Me.PB_Detail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Stav, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Typ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_HomePhone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Mobile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_TelephoneNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblText1
        '
        resources.ApplyResources(Me.LblText1, "LblText1")
        Me.LblText1.Name = "LblText1"
        '
        'LinkLabel1
        '
        resources.ApplyResources(Me.LinkLabel1, "LinkLabel1")
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.TabStop = True
        '
        'PB_Detail
        '
        Me.PB_Detail.BackgroundImage = Global.DalsaRio.My.Resources.Res_Polozka.edit_user24
        resources.ApplyResources(Me.PB_Detail, "PB_Detail")
        Me.PB_Detail.Name = "PB_Detail"
        Me.PB_Detail.TabStop = False
        '
        'PB_Stav
        '
        Me.PB_Stav.BackgroundImage = Global.DalsaRio.My.Resources.Res_Polozka.PB_Nic
        resources.ApplyResources(Me.PB_Stav, "PB_Stav")
        Me.PB_Stav.Name = "PB_Stav"
        Me.PB_Stav.TabStop = False
        '
        'PB_Typ
        '
        Me.PB_Typ.BackgroundImage = Global.DalsaRio.My.Resources.Res_Polozka.PB_Typ_0_small
        resources.ApplyResources(Me.PB_Typ, "PB_Typ")
        Me.PB_Typ.Name = "PB_Typ"
        Me.PB_Typ.TabStop = False
        '
        'PB_HomePhone
        '
        Me.PB_HomePhone.BackgroundImage = Global.DalsaRio.My.Resources.Res_Polozka.PB_HomePhone
        resources.ApplyResources(Me.PB_HomePhone, "PB_HomePhone")
        Me.PB_HomePhone.Name = "PB_HomePhone"
        Me.PB_HomePhone.TabStop = False
        '
        'PB_Mobile
        '
        Me.PB_Mobile.BackgroundImage = Global.DalsaRio.My.Resources.Resource1.mobil_phone_24x24_kolmo
        resources.ApplyResources(Me.PB_Mobile, "PB_Mobile")
        Me.PB_Mobile.Name = "PB_Mobile"
        Me.PB_Mobile.TabStop = False
        '
        'PB_TelephoneNumber
        '
        Me.PB_TelephoneNumber.BackgroundImage = Global.DalsaRio.My.Resources.Resource1.blue_phone_24x24
        resources.ApplyResources(Me.PB_TelephoneNumber, "PB_TelephoneNumber")
        Me.PB_TelephoneNumber.Name = "PB_TelephoneNumber"
        Me.PB_TelephoneNumber.TabStop = False
        '
        'UserPolozka
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.LblText1)
        Me.Controls.Add(Me.PB_Detail)
        Me.Controls.Add(Me.PB_Stav)
        Me.Controls.Add(Me.PB_Typ)
        Me.Controls.Add(Me.PB_HomePhone)
        Me.Controls.Add(Me.PB_Mobile)
        Me.Controls.Add(Me.PB_TelephoneNumber)
        Me.Controls.Add(Me.LinkLabel1)
        Me.HeadingHeight = 30
        Me.Name = "UserPolozka"
        CType(Me.PB_Detail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Stav, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Typ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_HomePhone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Mobile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_TelephoneNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents LblText1 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents PB_TelephoneNumber As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Mobile As System.Windows.Forms.PictureBox
    Friend WithEvents PB_HomePhone As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Typ As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Stav As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Detail As System.Windows.Forms.PictureBox
End Class
