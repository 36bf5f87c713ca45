' User control with a square picture box on the left and a MeTextBoxEdit filling the rest of its
' width. MeTextBoxEdit's Visiable events set mStav and the picture box image. Clicks on the
' picture box call back into MeTextBoxEdit, but only in states 0 and 3. Clicking a contact in the
' text box dials the number through RozhraniServer.
Imports System.ComponentModel

Public Class MyContactItem
    Private mStav As Integer = 0
    Private mEditAllow As Boolean = False
    ''' <summary>
    ''' A 2-pixel margin all round; for example, with a height of 24 the picture box is 20 by 20 at
    ''' (2,2), and the text box starts at x 24 and is Width - 26 wide.
    ''' </summary>
    Private Sub ResizeMe()
        MePictureBox.Top = 2
        MePictureBox.Left = MePictureBox.Top
        MePictureBox.Height = Me.Height - 2 * MePictureBox.Top
        MePictureBox.Width = MePictureBox.Height
        MeTextBoxEdit.Top = MePictureBox.Top
        MeTextBoxEdit.Left = MePictureBox.Width + 2 * MePictureBox.Top
        MeTextBoxEdit.Width = Me.Width - MeTextBoxEdit.Left - MePictureBox.Top
        MeTextBoxEdit.Height = MePictureBox.Height

    End Sub

    ''' <summary>
    ''' ResizeMe runs here so the layout is right before the first Resize event.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        ResizeMe()
    End Sub

    Private Sub MyContactItem_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ResizeMe()
    End Sub

    Private Sub MePictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MePictureBox.Click
        ' State 0 shows the Add image and state 3 the Delete image; states 1 and 2 have no image
        ' and ignore clicks.
        If mStav = 0 Then MeTextBoxEdit.Zobrazeni(1, True)
        If mStav = 3 Then
            ' Clears both texts before switching back with Zobrazeni(0, True).
            MeTextBoxEdit.MyHodnotaText = ""
            MeTextBoxEdit.MyPolozkaText = ""
            MeTextBoxEdit.Zobrazeni(0, True)
        End If
    End Sub

    Private Sub MeTextBoxEdit_ClickOnContact(ByVal Number As String) Handles MeTextBoxEdit.ClickOnContact
        ' Passes the clicked number straight to RozhraniServer.Pob_Dial.
        RozhraniServer.Pob_Dial(Number)
    End Sub

    Private Sub MeTextBoxEdit_Visiable_All() Handles MeTextBoxEdit.Visiable_All
        Me.MePictureBox.BackgroundImage = My.Resources.Resource1.Delete
        mStav = 3
    End Sub
    Private Sub MeTextBoxEdit_Visiable_BeginText() Handles MeTextBoxEdit.Visiable_BeginText
        Me.MePictureBox.BackgroundImage = My.Resources.Resource1.Add
        mStav = 0
    End Sub
    Private Sub MeTextBoxEdit_Visiable_ComboBox() Handles MeTextBoxEdit.Visiable_ComboBox
        Me.MePictureBox.BackgroundImage = Nothing
        mStav = 1
    End Sub
    Private Sub MeTextBoxEdit_Visiable_Edit() Handles MeTextBoxEdit.Visiable_Edit
        Me.MePictureBox.BackgroundImage = Nothing
        mStav = 2
    End Sub
    ''' <summary>
    ''' Passes the flag on to the text box and hides the picture box when editing is not allowed, so
    ''' add and delete clicks cannot happen then.
    ''' </summary>
    Friend Property MyEditAllow() As Boolean
        Get
            Return mEditAllow
        End Get
        Set(ByVal Value As Boolean)
            mEditAllow = Value
            MeTextBoxEdit.MyEditAllow = mEditAllow
            MePictureBox.Visible = mEditAllow
        End Set
    End Property

End Class
