<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HistoryPolozka
    Inherits TemplateItem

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HistoryPolozka))
        Me.PB_History = New System.Windows.Forms.PictureBox()
        Me.LinkLabel_Telefon = New System.Windows.Forms.LinkLabel()
        Me.TB_HistoryName = New System.Windows.Forms.Label()
        Me.TB_Datum = New System.Windows.Forms.Label()
        Me.TB_Delka = New System.Windows.Forms.Label()
        CType(Me.PB_History, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PB_History
        '
        resources.ApplyResources(Me.PB_History, "PB_History")
        Me.PB_History.Name = "PB_History"
        Me.PB_History.TabStop = False
        '
        'LinkLabel_Telefon
        '
        resources.ApplyResources(Me.LinkLabel_Telefon, "LinkLabel_Telefon")
        Me.LinkLabel_Telefon.Name = "LinkLabel_Telefon"
        Me.LinkLabel_Telefon.TabStop = True
        '
        'TB_HistoryName
        '
        resources.ApplyResources(Me.TB_HistoryName, "TB_HistoryName")
        Me.TB_HistoryName.Name = "TB_HistoryName"
        '
        'TB_Datum
        '
        resources.ApplyResources(Me.TB_Datum, "TB_Datum")
        Me.TB_Datum.Name = "TB_Datum"
        '
        'TB_Delka
        '
        resources.ApplyResources(Me.TB_Delka, "TB_Delka")
        Me.TB_Delka.Name = "TB_Delka"
        '
        'HistoryPolozka
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.TB_Delka)
        Me.Controls.Add(Me.TB_Datum)
        Me.Controls.Add(Me.TB_HistoryName)
        Me.Controls.Add(Me.LinkLabel_Telefon)
        Me.Controls.Add(Me.PB_History)
        Me.HeadingHeight = 26
        Me.Name = "HistoryPolozka"
        CType(Me.PB_History, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PB_History As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel_Telefon As System.Windows.Forms.LinkLabel
    Friend WithEvents TB_HistoryName As System.Windows.Forms.Label
    Friend WithEvents TB_Datum As System.Windows.Forms.Label
    Friend WithEvents TB_Delka As System.Windows.Forms.Label

End Class
