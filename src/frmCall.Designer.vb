<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCall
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label0 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtIdent0 = New System.Windows.Forms.TextBox()
        Me.TxtIdent1 = New System.Windows.Forms.TextBox()
        Me.TxtIdent2 = New System.Windows.Forms.TextBox()
        Me.TxtIdent3 = New System.Windows.Forms.TextBox()
        Me.RTBInfo = New System.Windows.Forms.RichTextBox()
        Me.RTBNew = New System.Windows.Forms.RichTextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label0, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtIdent0, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtIdent1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtIdent2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtIdent3, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.RTBInfo, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.RTBNew, 0, 5)
        Me.TableLayoutPanel1.SetColumnSpan(Me.RTBInfo, 2)
        Me.TableLayoutPanel1.SetColumnSpan(Me.RTBNew, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        For Radek As Integer = 0 To 3
            Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Next
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        '
        'Labels and boxes
        '
        Me.Label0.Text = "Číslo"
        Me.Label1.Text = "Jméno"
        Me.Label2.Text = "Adresa"
        Me.Label3.Text = "Poznámka"
        For Each Popis As System.Windows.Forms.Label In New System.Windows.Forms.Label() {Me.Label0, Me.Label1, Me.Label2, Me.Label3}
            Popis.Anchor = System.Windows.Forms.AnchorStyles.Left
            Popis.AutoSize = True
        Next
        For Each Pole As System.Windows.Forms.Control In New System.Windows.Forms.Control() {Me.TxtIdent0, Me.TxtIdent1, Me.TxtIdent2, Me.TxtIdent3, Me.RTBInfo, Me.RTBNew}
            Pole.Dock = System.Windows.Forms.DockStyle.Fill
        Next
        Me.TxtIdent0.Name = "TxtIdent0"
        Me.TxtIdent0.ReadOnly = True
        Me.TxtIdent1.Name = "TxtIdent1"
        Me.TxtIdent1.ReadOnly = True
        Me.TxtIdent2.Name = "TxtIdent2"
        Me.TxtIdent2.ReadOnly = True
        Me.TxtIdent3.Name = "TxtIdent3"
        Me.TxtIdent3.ReadOnly = True
        Me.RTBInfo.Name = "RTBInfo"
        Me.RTBInfo.ReadOnly = True
        Me.RTBNew.Name = "RTBNew"
        '
        'frmCall
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 400)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "frmCall"
        Me.Text = "Záznam zákazníka"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label0 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtIdent0 As System.Windows.Forms.TextBox
    Friend WithEvents TxtIdent1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtIdent2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtIdent3 As System.Windows.Forms.TextBox
    Friend WithEvents RTBInfo As System.Windows.Forms.RichTextBox
    Friend WithEvents RTBNew As System.Windows.Forms.RichTextBox
End Class
