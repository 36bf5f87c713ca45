''' <summary>
''' Builds a filter expression from six text boxes, sends it to a server, then steps through the
''' returned record IDs one at a time. cmdSearch_Click joins the LIKE clause of each non-empty box
''' with OR or AND and sends it prefixed with "CHLS". GetFind takes a count and a pipe-delimited ID
''' list, fills IDSQL from index 1 and requests the first record with "CDIS". The next and previous
''' buttons move Akt within 1..Max and request that ID, while Akt_caption shows the position and
''' sets which buttons are enabled.
''' </summary>
Public Class frmSearch
    ''' <summary>
    ''' Indexed from 1 to Max, so slot 0 is never read.
    ''' </summary>
    Dim IDSQL() As Integer
    Dim Max As Integer
    ''' <summary>
    ''' Current position in IDSQL; 0 means the last search returned nothing.
    ''' </summary>
    Dim Akt As Integer

    Private Sub cmdNextFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNextFind.Click
        ' The Akt <> 0 test keeps the buttons inert before any results arrive.
        If Akt < Max And Akt <> 0 Then
            Akt = Akt + 1
            Akt_caption()
            RozhraniServer.Send("CDIS" & CStr(IDSQL(Akt)))
        End If
    End Sub
    Private Sub CmdPrevFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPrevFind.Click
        If Akt > 1 And Akt <> 0 Then
            Akt = Akt - 1
            Akt_caption()
            RozhraniServer.Send("CDIS" & CStr(IDSQL(Akt)))
        End If
    End Sub
    Private Sub Akt_caption()
        ' With Akt 2 and Max 5 the caption shows both numbers, and both next and previous are
        ' enabled; with Akt 5 only previous stays enabled.
        Me.Text = My.Resources.Resource1.Find_Record & " " & Akt & " " & My.Resources.Resource1.Find_Record_Z & " " & Max
        If Max = 0 Then
            CmdPrevFind.Enabled = False
            cmdNextFind.Enabled = False
            ' With no results, searching stays disabled until Test or an option change enables it
            ' again.
            cmdSearch.Enabled = False
        Else
            If Akt < Max And Akt <> 0 Then cmdNextFind.Enabled = True Else cmdNextFind.Enabled = False
            If Akt > 1 And Akt <> 0 Then CmdPrevFind.Enabled = True Else CmdPrevFind.Enabled = False
        End If
    End Sub
    Public Sub GetFind(ByVal PocetID As String, ByVal AllID As String)
        Dim Find As Integer
        Dim Start As Integer
        Dim i As Integer
        ' Val reads only the leading number, so a non-numeric count gives 0 and takes the
        ' no-results branch.
        Max = Val(PocetID)
        If Max <> 0 Then
            ' Max + 1 elements, so indexes 1..Max are all valid.
            ReDim IDSQL(Max)
            Find = 0
            Start = 1

            For i = 1 To Max
                ' For AllID "12|7|" and Max 2, the first pass finds "|" at 3 and stores Mid(1, 2)
                ' = 12, and the second finds it at 5 and stores Mid(4, 1) = 7. Each ID needs a
                ' trailing "|" to be stored.
                Find = InStr(Find + 1, AllID, "|", vbTextCompare)
                If Find <> 0 Then
                    IDSQL(i) = Val(Mid(AllID, Start, Find - Start))
                End If
                Start = Find + 1
            Next i
            ' Requests the first record at once, so the first result is shown without a button
            ' press.
            RozhraniServer.Send("CDIS" & IDSQL(1))
            Akt = 1
        Else
            Akt = 0
        End If
        Akt_caption()
    End Sub

    Private Function EscapeFind(ByVal Value As String) As String
        ' Doubles each quote so the typed text cannot close the quoted literal early.
        Return Replace(Value, ControlChars.Quote, ControlChars.Quote & ControlChars.Quote)
    End Function

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        ' Closes the form held by OknoSearch before a new search when its ID is nonzero.
        If OknoSearch.ID <> 0 Then OknoSearch.Frm.Close()
        Dim ConvertSQL As String = ""
        If Len(TxtFind0.Text) <> 0 Then
            ' A separator is added only once a clause exists. With "Nov" here, "11" in TxtFind5
            ' and Opt0 unchecked, the result is Jmeno LIKE "*Nov*" AND PSC LIKE "*11*".
            ConvertSQL = ConvertSQL & IIf(Len(ConvertSQL) <> 0, IIf(Opt0.Checked, " OR ", " AND "), "").ToString & "Jmeno LIKE " & ControlChars.Quote & "*" + EscapeFind(TxtFind0.Text) + "*" & ControlChars.Quote
        End If
        If Len(TxtFind1.Text) <> 0 Then
            ' The three columns share one search text and are wrapped in parentheses, so their
            ' inner ORs stay grouped under an outer AND.
            ConvertSQL = ConvertSQL & IIf(Len(ConvertSQL) <> 0, IIf(Opt0.Checked, " OR ", " AND "), "").ToString & "(Tcislo1 LIKE " & ControlChars.Quote & "*" + EscapeFind(TxtFind1.Text) + "*" & ControlChars.Quote & " OR Tcislo2 LIKE " & ControlChars.Quote & "*" + EscapeFind(TxtFind1.Text) + "*" & ControlChars.Quote & " OR Tcislo3 LIKE " & ControlChars.Quote & "*" + EscapeFind(TxtFind1.Text) + "*" & ControlChars.Quote & ")"
        End If
        If Len(TxtFind2.Text) <> 0 Then
            ConvertSQL = ConvertSQL & IIf(Len(ConvertSQL) <> 0, IIf(Opt0.Checked, " OR ", " AND "), "").ToString & "Firma LIKE " & ControlChars.Quote & "*" + EscapeFind(TxtFind2.Text) + "*" & ControlChars.Quote
        End If
        If Len(TxtFind3.Text) <> 0 Then
            ConvertSQL = ConvertSQL & IIf(Len(ConvertSQL) <> 0, IIf(Opt0.Checked, " OR ", " AND "), "").ToString & "Ulice LIKE " & ControlChars.Quote & "*" + EscapeFind(TxtFind3.Text) + "*" & ControlChars.Quote
        End If
        If Len(TxtFind4.Text) <> 0 Then
            ConvertSQL = ConvertSQL & IIf(Len(ConvertSQL) <> 0, IIf(Opt0.Checked, " OR ", " AND "), "").ToString & "Mesto LIKE " & ControlChars.Quote & "*" + EscapeFind(TxtFind4.Text) + "*" & ControlChars.Quote
        End If
        If Len(TxtFind5.Text) <> 0 Then
            ConvertSQL = ConvertSQL & IIf(Len(ConvertSQL) <> 0, IIf(Opt0.Checked, " OR ", " AND "), "").ToString & "PSC LIKE " & ControlChars.Quote & "*" + EscapeFind(TxtFind5.Text) + "*" & ControlChars.Quote
        End If
        ' If every box is empty, nothing is sent.
        If Len(ConvertSQL) <> 0 Then
            RozhraniServer.Send("CHLS" & ConvertSQL)
        End If
    End Sub

    Private Sub frmSearch_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If OknoSearch.ID <> 0 Then OknoSearch.Frm.Close()
    End Sub

    Private Sub TxtFind0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtFind0.TextChanged
        Test()
    End Sub

    Private Sub TxtFind3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtFind3.TextChanged
        Test()
    End Sub

    Private Sub TxtFind1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtFind1.TextChanged
        Test()
    End Sub

    Private Sub TxtFind4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtFind4.TextChanged
        Test()
    End Sub

    Private Sub TxtFind2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtFind2.TextChanged
        Test()
    End Sub

    Private Sub TxtFind5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtFind5.TextChanged
        Test()
    End Sub
    ''' <summary>
    ''' Any edit enables search only when some box has text. It also disables navigation, since the
    ''' loaded results no longer match the typed criteria.
    ''' </summary>
    Private Sub Test()
        If Len(TxtFind0.Text) <> 0 Or Len(TxtFind1.Text) <> 0 Or Len(TxtFind2.Text) <> 0 Or Len(TxtFind3.Text) <> 0 Or Len(TxtFind4.Text) <> 0 Or Len(TxtFind5.Text) <> 0 Then
            cmdSearch.Enabled = True
        Else
            cmdSearch.Enabled = False
        End If
        cmdNextFind.Enabled = False
        CmdPrevFind.Enabled = False
    End Sub

    Private Sub Opt1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Opt1.CheckedChanged
        ' Switching between OR and AND changes the query, so searching is allowed again.
        cmdSearch.Enabled = True
    End Sub

    Private Sub Opt0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Opt0.CheckedChanged
        cmdSearch.Enabled = True
    End Sub

    Private Sub frmSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any stored value other than "0" keeps the form on top; when the setting is absent, the
        ' default "0" leaves it normal.
        Me.TopMost = IIf(RegGet("VzdyNaVrchu", "0", "Konstanty") = "0", False, True)
    End Sub
End Class
