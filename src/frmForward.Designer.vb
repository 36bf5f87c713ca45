<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmForward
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
        Me.OK = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1: a label and a number box for each kind 1 to 14
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Dim Popisy() As String = {"Interní hovory, vždy", "Externí hovory, vždy", "Interní hovory, obsazeno", "Externí hovory, obsazeno", _
            "Interní hovory, nehlásí se", "Externí hovory, nehlásí se", "Interní hovory, obsazeno nebo nehlásí se", _
            "Externí hovory, obsazeno nebo nehlásí se", My.Resources.Resource1.Cmd_CallInt, My.Resources.Resource1.Cmd_CallExt, _
            My.Resources.Resource1.Cmd_CallBusy, My.Resources.Resource1.Cmd_CallNoResp, My.Resources.Resource1.Cmd_CallBusyOrNoResp, _
            My.Resources.Resource1.Cmd_CallForwardP}
        Me.TableLayoutPanel1.RowCount = 15
        For Druh As Integer = 1 To 14
            Dim Popis As New System.Windows.Forms.Label()
            Popis.AutoSize = True
            Popis.Anchor = System.Windows.Forms.AnchorStyles.Left
            Popis.Text = Druh & ". " & Popisy(Druh - 1)
            Dim Cislo As New System.Windows.Forms.TextBox()
            Cislo.Name = "TextBox" & Druh
            Cislo.Dock = System.Windows.Forms.DockStyle.Fill
            Cislo.TabIndex = Druh
            Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
            Me.TableLayoutPanel1.Controls.Add(Popis, 0, Druh - 1)
            Me.TableLayoutPanel1.Controls.Add(Cislo, 1, Druh - 1)
        Next
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK, 0, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel, 1, 14)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'OK
        '
        Me.OK.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.OK.Name = "OK"
        Me.OK.TabIndex = 15
        Me.OK.Text = "OK"
        '
        'Cancel
        '
        Me.Cancel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Name = "Cancel"
        Me.Cancel.TabIndex = 16
        Me.Cancel.Text = "Zrušit"
        '
        'frmForward
        '
        Me.AcceptButton = Me.OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel
        Me.ClientSize = New System.Drawing.Size(460, 410)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmForward"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Přesměrování hovorů"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button
End Class
