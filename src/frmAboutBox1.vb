''' <summary>
''' About box: what My.Application.Info holds of the program (title, version, copyright,
''' description).
''' </summary>
Public Class frmAboutBox1

    ''' <summary>
    ''' The texts come from the assembly attributes through My.Application.Info. Version is the
    ''' assembly version, shown with the Czech prefix "Verze ".
    ''' </summary>
    Private Sub frmAboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "O aplikaci " & My.Application.Info.Title
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = "Verze " & My.Application.Info.Version.ToString
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.TextBoxDescription.Text = My.Application.Info.Description
    End Sub

    ''' <summary>
    ''' Closing the form is all that OK does.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub
End Class
