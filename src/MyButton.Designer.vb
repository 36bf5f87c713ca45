Partial Class MyButton
    Inherits System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'MyButton
        '
        Me.BackColor = System.Drawing.Color.Transparent
        Me.ForeColor = System.Drawing.Color.Transparent
        Me.UseVisualStyleBackColor = True
        Me.ResumeLayout(False)

    End Sub
End Class
