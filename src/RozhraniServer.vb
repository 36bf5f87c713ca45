Option Strict Off
Option Explicit On
''' <summary>
''' Sends the client's call and login commands to the server and normalizes the phone numbers those
''' commands carry. Every command goes through Send, which writes a four-letter code and its
''' arguments to frmClientDORMETOR.ClientSock, ending each message with a tab and a carriage return.
''' Dial numbers pass through Test_TeleNumber. It may stop to ask the user for input through
''' Nahrad_TeleNumber whenever the number holds a % or ? placeholder. Answer, hold and blind
''' transfer depend on the shared AktStavPobocky state. The conference, hold and alternation values
''' are stored by SetInConference… and read back by the IsIn… functions.
''' </summary>
Module RozhraniServer
    Dim InConference As String
    Dim InPridrzeni As String
    Dim InStridani As String
    Dim InAktKonference As Boolean

    ''' <summary>
    ''' Each message is terminated the same way, so Send("CLRS") writes "CLRS", a tab and a carriage
    ''' return.
    ''' </summary>
    Friend Sub Send(ByVal Co As String)

        'Send To Server Pobocka Volani
        frmClientDORMETOR.ClientSock.SendData(Co & vbTab & vbCr)

    End Sub
    Friend Function Pob_Dial(ByVal Na_Pobocku As String) As Long

        Dim Number As String

        Number = Test_TeleNumber(Na_Pobocku)

        'Vytoc Pobocku Telefoni Cislo
        If Len(Number) Then Send("DIAS" & Number)
        ' The display is updated even when normalization yields an empty string and nothing was
        ' sent.
        frmClientDORMETOR.UserDisplay.VytocitCislo = Number
    End Function
    Friend Sub Pob_ClearConnection()

        'Send To Server Pobocka Volani ClearConnection
        Send("CLRS")
        frmClientDORMETOR.UserDisplay.VytocitCislo = ""
        frmClientDORMETOR.UserDisplay.DisplayText = ""
    End Sub
    Friend Sub Pob_Answer()

        ' The answer command is sent only while the extension is ringing; in any other state the
        ' call does nothing.
        If AktStavPobocky = S01_ringState Then Send("ANSS")

    End Sub
    Friend Sub Pob_Pridrzeni(ByVal Pobocka As String)

        'Send To Server Pobocka Volani SetPridrzeni

        If AktStavPobocky <> S03_idleState Then
            ' The number is normalized first, so if it reduces to empty the bare "CON1" is sent.
            Send("CON1" & Test_TeleNumber(Pobocka))
        End If

    End Sub
    Friend Sub Pob_Zpet()

        'Send To Server Pobocka Volani ZpetPridrzeni
        Send("RECS")

    End Sub
    Friend Sub Pob_Stridani()

        'Send To Server Pobocka Volani Stridani
        Send("ALTS")

    End Sub
    Friend Sub Pob_Predani()

        Send("TRA1")
        ' After the transfer, clearing the connection also blanks the dialed number and display
        ' text.
        Pob_ClearConnection()

    End Sub
    Friend Sub Pob_BPredani(ByVal Komu As String)

        'Predani Hovoru Pobocka Polozi Soucastne hovor do Pridrzeni
        'Cekame na Pobc. v Pridrzeni = Zazvoneni Pobc.v Pridrze.( Prij. BpobStav(PobcV_Pridrzeni)=BsTelRingBack)
        'Pak Provedeme Predani hovorupobr.v Pridrz. Pobc. ktere hovor prenecha

        'Pridrzeni
        Pob_Pridrzeni(Test_TeleNumber(Komu))

        ' DoEvents lets socket and UI events run, so AktStavPobocky can change while this loop
        ' waits for it to leave the idle state.
        While AktStavPobocky = S03_idleState

            System.Windows.Forms.Application.DoEvents()

        End While

        'Predani 
        Pob_Predani()

    End Sub
    Friend Sub Pob_Konference()

        'Send To Server Pobocka Volani Konference
        Send("KON1")

    End Sub
    Friend Sub Pob_CallBack()

        'Send To Server Pobocka Volani CallBack
        Send("CAB1")

    End Sub
    Friend Sub Pob_PredatPrichoziHovor(ByVal Na_Tel_Cislo As String)

        'Send To Server Pobocka Volani Predani Prichoziho hovoru Neobsazene Pobocce
        Send("PRES" & Na_Tel_Cislo)

    End Sub
    Friend Sub Pob_ClientOdhlasit()

        'Send To Server Pobocka Volani Odhlaseni Z Provozni Skupiny
        Send("STOS")

    End Sub
    Friend Sub Pob_ClientPobockaStav(ByVal Stav As Integer)

        'Send To Server ZmenaStavu Pobocky S:Online D:OnBreak NO:Pridani Pobocky Do ProvozniSkupiny AFTWRK, NI: NO Ready, DND, 
        Send("STBS" & Stav)

    End Sub
    Friend Sub Pob_ClientPrihlásit()

        ' Windows login applies when the registry value is not "0" or CMD_Domain is set. The
        ' Windows user name fills both the name and the password fields, with the password wrapped
        ' in "#$" markers.
        If RegGet("AsWindows", "0", "PBXServer") <> "0" Or CMD_Domain Then
            If My.User.IsAuthenticated Then
                LogonName = My.User.Name
                Send("LOGS" & My.User.Name & vbTab & "#$" & My.User.Name & "#$" & vbTab & Lang)
                Exit Sub
            Else
                ' In this branch the code falls through after the dialog, so the credential check
                ' below decides what is sent.
                frmLoginForm1.ShowDialog()
            End If
        Else
            'log on name
            If Not CMD_Logon Then
                ' Stored credentials are read only when none came from the command line
                ' (CMD_Logon).
                LogonName = RegGet("Logon", "", "PBXServer")
                Password = RegGet("Passwd", "", "PBXServer")
            End If

            If Len(LogonName) = 0 Or Len(Password) = 0 Then
                frmLoginForm1.ShowDialog()
            End If
        End If

        If Len(LogonName) <> 0 And Len(Password) <> 0 Then
            'Send To Server Pobocka Prihlaseni Do Provozni Skupiny
            Send("LOGS" & LogonName & vbTab & Password & vbTab & Lang)
        Else
            ' With credentials still missing, nothing is sent and the login menu item is enabled
            ' again so the user can retry.
            frmClientDORMETOR.ToolStripMenuItem_Prihlasitse.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Keeps only digits, #, *, %, ? and the first +, then fills placeholders. A number longer than
    ''' Max_IntPobocky is treated as external and gets the Statni prefix. Finally + becomes 00. For
    ''' example, "12-34" becomes "1234", and with Max_IntPobocky at 4 or more no prefix is added.
    ''' </summary>
    Friend Function Test_TeleNumber(ByVal Number As String) As String
        Dim i As Integer
        Dim DialNumber As String = ""
        Dim PlusOK As Boolean = False
        Test_TeleNumber = ""
        If Len(Number) Then
            For i = 1 To Len(Number)
                If Mid(Number, i, 1) Like "[0-9]" Or Mid(Number, i, 1) = "#" Or Mid(Number, i, 1) = "*" Or Mid(Number, i, 1) = "%" Or Mid(Number, i, 1) = "?" Then DialNumber = DialNumber & Mid(Number, i, 1)
                If Mid(Number, i, 1) = "+" And PlusOK = False Then DialNumber = DialNumber & Mid(Number, i, 1) : PlusOK = True
            Next i


            DialNumber = Nahrad_TeleNumber(DialNumber, DialNumber)

            If Len(DialNumber) > 40 Then DialNumber = DialNumber.Substring(0, 40)
        End If
        If Len(DialNumber) Then

            If Len(DialNumber) > Max_IntPobocky Then
                ' When Statni is shorter than the number, the prefix is added only if the number
                ' does not already start with it; otherwise it is always added.
                If Len(Statni) < Len(DialNumber) Then
                    'Pokud je Treba doplnit Phone Statni predvolbu
                    If Statni <> Mid$(DialNumber, 1, Len(Statni)) Then DialNumber = Statni & DialNumber
                Else
                    DialNumber = Statni & DialNumber
                End If
            End If
            ' Replacing + after prefixing lengthens the number by one, which is why the
            ' 32-character cut comes last.
            DialNumber = DialNumber.Replace("+", "00")
            If Len(DialNumber) > 32 Then DialNumber = DialNumber.Substring(0, 32)
            Test_TeleNumber = DialNumber

        End If

    End Function
    ''' <summary>
    ''' Handles one placeholder per call, taking the first % before any ?, and recurses until none
    ''' remain. The prompt defaults to "111", so "12%4" with input "3" becomes "1234". An empty
    ''' answer removes the placeholder.
    ''' </summary>
    Friend Function Nahrad_TeleNumber(ByVal Number As String, ByVal NumberOrig As String) As String
        Dim NewNumber As String
        Dim j, k As Integer

        Nahrad_TeleNumber = Number
        j = InStr(Number, "%")
        k = InStr(Number, "?")
        If j <> 0 Or k <> 0 Then

            NewNumber = InputBox(My.Resources.Resource1.Dial_1 & " " & Mid$(Number, IIf(j <> 0, j, k), 1) & " " & _
             My.Resources.Resource1.Dial_2 & " " & NumberOrig & " .", My.Resources.Resource1.Dial_MsgTitle, "111")
            ' The position is 1-based, so Substring(0, pos-1) is the text before the placeholder
            ' and Substring(pos) is the text after it.
            NewNumber = Number.Substring(0, CInt(IIf(j <> 0, j, k)) - 1) & NewNumber & Number.Substring(CInt(IIf(j <> 0, j, k)))
            Nahrad_TeleNumber = Nahrad_TeleNumber(NewNumber, NewNumber)
        End If

    End Function
#Region "IS DEF"
    Friend Sub VymazIS()
        InConference = ""
        InPridrzeni = ""
        InStridani = ""
        InAktKonference = False
    End Sub
    Friend Sub SetInConferenceInStridaniSetInPridrzeniInAktKonference(ByVal Conference As String, ByVal Stridani As String, ByVal Pridrzeni As String, ByVal BKonference As Boolean)
        InConference = Conference
        InPridrzeni = Pridrzeni
        InStridani = Stridani
        InAktKonference = BKonference
    End Sub
    Friend Function IsInConference() As String
        ' Every read through these getters re-enables Timer_ISIS.
        frmClientDORMETOR.Timer_ISIS.Enabled = True
        IsInConference = InConference
    End Function
    Friend Function IsInPridrzeni() As String
        frmClientDORMETOR.Timer_ISIS.Enabled = True
        IsInPridrzeni = InPridrzeni
    End Function
    Friend Function IsInStridani() As String
        frmClientDORMETOR.Timer_ISIS.Enabled = True
        IsInStridani = InStridani
    End Function
#End Region
    ''' <summary>
    ''' Packs the first twelve rows of dt_Key into one tab-separated message, which needs at least
    ''' twelve rows. Each row contributes columns 0 and 2 and a bit mask of the boolean columns 3–6
    ''' weighted 1, 2, 4 and 8. True values in columns 3 and 5 give 5.
    ''' </summary>
    Friend Sub UlozZkraceneVolby()
        Dim s As String = ""
        Dim i As Integer
        For i = 0 To 11
            s = s & IIf(Len(s), vbTab, "").ToString & frmClientDORMETOR.dt_Key.Rows(i)(0).ToString & vbTab & frmClientDORMETOR.dt_Key.Rows(i)(2).ToString & vbTab & CStr(CInt(IIf(CBool(frmClientDORMETOR.dt_Key.Rows(i)(3)), 1, 0)) + CInt(IIf(CBool(frmClientDORMETOR.dt_Key.Rows(i)(4)), 2, 0)) + CInt(IIf(CBool(frmClientDORMETOR.dt_Key.Rows(i)(5)), 4, 0)) + CInt(IIf(CBool(frmClientDORMETOR.dt_Key.Rows(i)(6)), 8, 0)))
        Next i
        Send("ZKSS" & s)

    End Sub

End Module
