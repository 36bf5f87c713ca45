''' <summary>
''' Displays one call-history row in a templated list. The constructor pairs each control's Text or
''' Tag with a column name in DataBindingItemList, and Tags carry columns such as Index, Read, Other
''' and IndexAppl that no Text shows. Clicking the item or its phone link passes the shown number to
''' RozhraniServer.Pob_Dial. Each CustomDataInitialization puts the row's TelephoneNumber into a
''' per-item tooltip on TB_HistoryName, and SizeChanged keeps the date and length fields pinned to
''' the right edge.
''' </summary>
Public Class HistoryPolozka
    Inherits TemplateItem

    'TemplateDefaultDataSetType-
    '-TemplateDefaultDataSetType

    Public Sub New()
        InitializeComponent()
        DataBindingItemList.Add(LinkLabel_Telefon, "Tag", "Index")
        DataBindingItemList.Add(LinkLabel_Telefon, "Text", "TelephoneNumber")
        DataBindingItemList.Add(PB_History, "Tag", "Typ")
        DataBindingItemList.Add(TB_HistoryName, "Text", "NamePhone")
        DataBindingItemList.Add(TB_HistoryName, "Tag", "Read")
        DataBindingItemList.Add(TB_Datum, "Text", "Zacatek")
        DataBindingItemList.Add(TB_Datum, "Tag", "Other")
        DataBindingItemList.Add(TB_Delka, "Text", "Delka")
        DataBindingItemList.Add(TB_Delka, "Tag", "IndexAppl")
    End Sub

    Private Sub HistoryPolozka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Click
        RozhraniServer.Pob_Dial(LinkLabel_Telefon.Text)
    End Sub
    Private Sub HistoryPolozka_CustomDataInitialization(ByVal e As CustomDataInitializationEventArgs) Handles Me.CustomDataInitialization
        'ToolTip

        SetControlTooltipText(e.ListItemIndex, TB_HistoryName, "Telefon: " & e.DataItem.Row("TelephoneNumber").ToString)
    End Sub
   
    ''' <summary>
    ''' This dials the same label text as a click on the item body, so both paths always dial
    ''' whatever number the label currently shows.
    ''' </summary>
    Private Sub LinkLabel_Telefon_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_Telefon.LinkClicked
        RozhraniServer.Pob_Dial(LinkLabel_Telefon.Text)
    End Sub

    Private Sub HistoryPolozka_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        Dim Hranice As Integer = 12
        ' Layout runs right to left, and each position depends on the one before. With Width 400,
        ' TB_Delka.Width 60 and TB_Datum.Width 100, TB_Delka.Left is 400-12-60=328, TB_Datum.Left
        ' is 328-12-44-100=172, and the link then stretches up to 172.
        TB_Delka.Left = Me.Width - Hranice - TB_Delka.Width
        TB_Datum.Left = TB_Delka.Left - Hranice - 44 - TB_Datum.Width
        LinkLabel_Telefon.Width = TB_Datum.Left - LinkLabel_Telefon.Left
        Me.Invalidate()
    End Sub
End Class
