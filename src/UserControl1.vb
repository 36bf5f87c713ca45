Public Class UserControl1

    Public Sub New()
        InitializeComponent()
        ' This call is required by the Windows Form Designer.

        ' Add any initialization after the InitializeComponent() call.

        ' Bind the LinkLabel1.Text to the databound item
        DataBindingItemList.Add(LinkLabel1, "Text", "StringValue")
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Show a little messagebox
        MsgBox("Button1 of Item" & TemplateListBoxParent.SelectedIndex)
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' Show a status messagebox
        MsgBox("LinkLabel1 of Item" & TemplateListBoxParent.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Runs for each list item; per-item setters take e.ListItemIndex, while static tooltips apply
    ''' to every item.
    ''' </summary>
    Private Sub UserControl1_CustomDataInitialization(ByVal e As CustomDataInitializationEventArgs) Handles Me.CustomDataInitialization
        SetControlTooltipText(e.ListItemIndex, LinkLabel1, "Tooltip" & e.DataItem(e.ListItemIndex).ToString())
        SetControlStaticTooltipText(Button1, "This is always the same text !")
        SetControlStaticTooltipText(Label1, "This is always the same text !")
        ' Label1 shows only on even-indexed items, e.g. 0, 2 and 4.
        If e.ListItemIndex Mod 2 = 0 Then
            SetControlVisible(e.ListItemIndex, Label1, True)
        Else
            SetControlVisible(e.ListItemIndex, Label1, False)
        End If
        ' Only item 3 has Button1 disabled here; no other item changes it.
        If e.ListItemIndex = 3 Then
            SetControlEnabled(e.ListItemIndex, Button1, False)
        End If
    End Sub

End Class
