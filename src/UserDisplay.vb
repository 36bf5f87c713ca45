' Shows one text box line that is blank while disabled and otherwise shows, in order of priority,
' explicit display text, the number being dialed, or the time, the date and the Pobocka text. Each
' property setter stores its field and calls RefreshDisplay, and Timer_Cas calls it again on every
' tick. VytocitCislo also sets the tick rate and raises Change_DialNumber. A right-click while
' enabled attaches a menu whose paste item turns clipboard text into the dialed number. Separate
' helpers load an animated image and draw its frames onto the text box.
Imports System.IO
Imports System.ComponentModel

Friend Class UserDisplay

    ''' <summary>
    ''' Empty means no number is being dialed: the clock is shown and the timer ticks every 500 ms
    ''' instead of 100 ms.
    ''' </summary>
    Private Vytocit_Cislo As String = ""
    Private Text_Pobocka As String = ""
    Private fce_Povolit As Boolean = False
    ''' <summary>
    ''' Starts as Nothing, which Len treats as length 0, so the display counts as empty until text
    ''' is set.
    ''' </summary>
    Private Text_Display As String
    Private mImage As Image
    ''' <summary>
    ''' Raised on every set, even when the value has not changed.
    ''' </summary>
    Public Event Change_DialNumber(ByVal Number As String)


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        txtRadek1.Text = ""

    End Sub

#Region "My Public"

    <Browsable(True), Category("My"), Description("Get or Set zobrazený text na display, pokud je prázný, zobrazují se hodiny a číslo pobočky.")> Friend Property DisplayText() As String
        Get
            DisplayText = Text_Display
        End Get

        Set(ByVal value As String)
            Text_Display = value

            RefreshDisplay()

        End Set
    End Property

    <Browsable(True), Category("My"), Description("Get or Set zobrazený text na display, pokud je prázný, zobrazují se hodiny a číslo pobočky.")> Friend Property Pobocka() As String
        Get
            Pobocka = Text_Pobocka
        End Get

        Set(ByVal value As String)
            Text_Pobocka = value

            RefreshDisplay()

        End Set
    End Property

    Friend Property VytocitCislo() As String
        Get
            VytocitCislo = Vytocit_Cislo
        End Get

        Set(ByVal value As String)
            Vytocit_Cislo = value

            If Len(Vytocit_Cislo) = 0 Then
                Timer_Cas.Interval = 500
            Else
                Timer_Cas.Interval = 100
            End If

            RefreshDisplay()

            ' Raised after the display is refreshed, so handlers already see the new number on
            ' screen.
            RaiseEvent Change_DialNumber(Vytocit_Cislo)

        End Set
    End Property


    Friend Property Povolit() As Boolean
        Get
            Povolit = fce_Povolit
        End Get

        Set(ByVal value As Boolean)
            fce_Povolit = value
            ' Clock updates depend on the timer, so they stop while the display is disabled, and
            ' so does the paste menu that a right-click attached.
            Timer_Cas.Enabled = fce_Povolit
            If Not fce_Povolit Then Me.ContextMenuStrip = Nothing
            RefreshDisplay()
        End Set
    End Property

#End Region

#Region "My Public Function"

    ''' <summary>
    ''' For example, if the display is enabled, DisplayText is empty and VytocitCislo is "123", the
    ''' line shows "123". If VytocitCislo is then set to "", the line shows the clock.
    ''' </summary>
    Friend Sub RefreshDisplay()
        If fce_Povolit = True Then
            If Len(Text_Display) = 0 Then
                If Len(Vytocit_Cislo) <> 0 Then
                    txtRadek1.Text = Vytocit_Cislo
                Else
                    txtRadek1.Text = Format(Now, "Long Time") & "   " & Format(Now, "Long Date") & vbCrLf & Text_Pobocka
                End If
            Else
                txtRadek1.Text = Text_Display
            End If
        Else
            txtRadek1.Text = ""
        End If

        ' Runs on every tick, so the 500/100 ms rule holds however the number was changed.
        If Len(Vytocit_Cislo) = 0 Then
            Timer_Cas.Interval = 500
        Else
            Timer_Cas.Interval = 100
        End If

    End Sub

#End Region

#Region "My - Private"

    Private Sub UserDisplay_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' Scales from a 550 by 150 design size; at 1100 by 300 the box is placed at (50, 50) and
        ' is 990 wide and 180 high.
        txtRadek1.Location = New Point(25 * Me.Width / 550, 25 * Me.Height / 150)
        txtRadek1.Width = 495 * Me.Width / 550
        txtRadek1.Height = 90 * Me.Height / 150
    End Sub

#End Region


#Region " Handle clicky myši "

    Private Sub UserDisplay_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Both the control and its text box handle this, so a right-click on either one attaches
        ' the menu; the paste item is enabled only if the clipboard held text at that moment.
        If fce_Povolit = True AndAlso e.Button = Windows.Forms.MouseButtons.Right Then


            VložitToolStripMenuItem.Enabled = My.Computer.Clipboard.ContainsText()

            Me.ContextMenuStrip = ContextMenuStrip1
        End If

    End Sub

    Private Sub txtRadek1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtRadek1.MouseDown

        If fce_Povolit = True AndAlso e.Button = Windows.Forms.MouseButtons.Right Then

            VložitToolStripMenuItem.Enabled = My.Computer.Clipboard.ContainsText()

            Me.ContextMenuStrip = ContextMenuStrip1
        End If

    End Sub

    Private Sub VložitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VložitToolStripMenuItem.Click
        ' Checked again because the clipboard can change between the right-click and this click.
        ' The assignment goes through the property, so the timer speeds up and the event is
        ' raised.
        If My.Computer.Clipboard.ContainsText() Then
            VytocitCislo = RozhraniServer.Test_TeleNumber(My.Computer.Clipboard.GetText())

            ' Selects the second tab, at index 1.
            frmClientDORMETOR.TabControl1.SelectTab(1)
        End If

    End Sub


    ''' <summary>
    ''' Ticks only while Povolit is True, since the setter ties Timer_Cas.Enabled to it.
    ''' </summary>
    Private Sub Timer_Cas_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_Cas.Tick
        RefreshDisplay()
    End Sub

#End Region

    Private Sub StartAnimace()
        StartAnimation("d:\vs2008\Repro pokus 2.gif")

    End Sub

    Private Sub StartAnimation(ByVal path As String)

        ' load image
        Me.mImage = System.Drawing.Image.FromFile(path)

        If System.Drawing.ImageAnimator.CanAnimate(Me.mImage) Then
            System.Drawing.ImageAnimator.Animate(Me.mImage, New EventHandler(AddressOf Me.img_FrameChangeHandler))
        Else
            MessageBox.Show("Tento obrázek nelze animovat")
        End If
    End Sub

    Private Sub StopAnimation()
        ' Passes a handler for the same method on this instance, so it matches the one registered
        ' in StartAnimation.
        System.Drawing.ImageAnimator.StopAnimate(Me.mImage, New EventHandler(AddressOf Me.img_FrameChangeHandler))
        Me.mImage = Nothing
    End Sub

    Private Sub img_FrameChangeHandler(ByVal sender As Object, ByVal e As EventArgs)

        Dim g As Graphics = txtRadek1.CreateGraphics
        ' Advances mImage to its current frame and then draws it on txtRadek1, using x = Width -
        ' 100 measured from the whole control's width.
        System.Drawing.ImageAnimator.UpdateFrames(Me.mImage)
        g.DrawImage(Me.mImage, Me.Width - 100, 0)

    End Sub

End Class
